' Shows the lab catalogue from labs-sim.txt as a tree of sections and labs, beside a PDF manual
' that is decrypted at load into an embedded AxAcroPDF viewer. Each node's colour, font and
' tooltip come from OLE DB queries. These read labex_expln when gstrlabprofile is empty or
' "DefaultProfile", and the profile's lab_conf rows otherwise. Menu handlers act on strnodelabname
' or strparentnode, which the last right-click sets, and they dispatch on menu texts set at the
' same time, so texts and handlers must change together. Loading a lab closes open lab windows and
' opens the one chosen by its labtype; Activated then restyles the loaded and previous labs.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Text
Public Class frmlabs
    Private strFileToEncrypt As String
    ''' <summary>
    ''' Set by decrypt_pdffile to the encrypted manual beside the application; the two stream fields
    ''' below are opened and closed within a single EncryptOrDecryptFile call.
    ''' </summary>
    Private strFileToDecrypt As String
    Private strOutputEncrypt As String
    Private strOutputDecrypt As String
    Private fsInput As FileStream
    Private fsOutput As FileStream
    ''' <summary>
    ''' Trimmed text of the lab node last right-clicked. Bookmark, reset and menu-state checks look
    ''' it up by name in labs-sim.txt, and the full-tree restyling routines copy it into lab_name so
    ''' the tree reopens on that lab.
    ''' </summary>
    Private strnodelabname As String
    ''' <summary>
    ''' Created and docked into Panel2 by procto_load_labmanual during Load. Every jump to a section
    ''' or lab of the manual goes through its setNamedDest, so it must exist before any tree click.
    ''' </summary>
    Public adobereader As AxAcroPDFLib.AxAcroPDF
    ''' <summary>
    ''' Activated fires whenever the form regains focus, including after a lab window or a modal
    ''' dialog closes. It drops the bookmark name view_labmanual stored, then restyles the loaded
    ''' and previous lab nodes from the database.
    ''' </summary>
    Private Sub frmlabs_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If modroutsim.strlabbookmark <> "" Then
            modroutsim.strlabbookmark = ""
        End If
        proctochange_forecolorof_particularnode()
    End Sub
    ''' <summary>
    ''' Window bounds are saved for every close reason, but the lab session is torn down only on a
    ''' user close. For other reasons, such as Windows shutdown or Application.Exit, the globals and
    ''' the temporary folder are left as they are.
    ''' </summary>
    Private Sub frmlabs_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        save_formsettingstoregistry()
        Select Case e.CloseReason
            Case System.Windows.Forms.CloseReason.UserClosing
                ' Lab windows go first, while lab_ind and lab_name still hold the loaded lab. The
                ' resets that follow leave no lab loaded, no previous lab and no profile selected.
                close_allopenedforms()
                modroutsim.strlabbookmark = ""
                modroutsim.lab_ind = 0
                gintprevlabind = 0
                gstrprevlabname = ""
                modroutsim.lab_name = ""
                modroutsim.blnlabmanual = False
                gstrlabprofile = ""
                ' Removes the folder that procto_create_directory made at load, together with
                ' everything in it.
                procto_deleteafile()
                frmlabsimmain.Show()
        End Select
    End Sub
    ''' <summary>
    ''' Closes and disposes each lab window it recognises by Name, then disposes the default
    ''' frmlabsimulator instance. Any exception ends the sweep silently, so windows later in the
    ''' list may stay open.
    ''' </summary>
    Private Sub close_allopenedforms()
        Try
            ' Application.OpenForms shrinks as forms close, so it is copied into an ArrayList
            ' first; enumerating the live collection while closing would raise an
            ' InvalidOperationException. OpenForm is typed Object here, so name, close and dispose
            ' are bound late, at run time.
            For Each OpenForm In New ArrayList(Application.OpenForms)
                If OpenForm.name = "frmlabsimulator" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                ' frmconsole is closed but not disposed, unlike the others; Close on a form shown
                ' with Show disposes it anyway.
                If OpenForm.name = "frmconsole" Then
                    OpenForm.close()
                End If
                If OpenForm.name = "frmconsole1" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmaccesspoint" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmwindows7features" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmwindowsupdates" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmuseraccountsettings" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmaccountlockoutpolicy" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmpasswordpolicy" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmlockoutthreshold" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmremotedesktop" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmntfs1" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmntfs2" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmntfs3" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmntfs4" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmwindows10labs" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
                If OpenForm.name = "frmlabsimulator1" Or OpenForm.name = "Frmcmdprompt" Or OpenForm.name = "frmmobiledevicelab" Then
                    OpenForm.close()
                    OpenForm.dispose()
                End If
            Next
            ' This is the form's default instance, not one of the instances procto_loadform
            ' creates with New. Disposing it makes the next reference to the default instance
            ' build a fresh form.
            If frmlabsimulator.IsDisposed = False Then
                frmlabsimulator.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Deletes the per-machine folder under CommonApplicationData recursively. If the folder is
    ''' already gone, the call does nothing.
    ''' </summary>
    Private Sub procto_deleteafile()
        Dim delfilename As String
        delfilename$ = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & "labsimulatorforA+"
        If Directory.Exists(delfilename$) Then
            Directory.Delete(delfilename$, True)
        End If

    End Sub
    ''' <summary>
    ''' Creates the same folder at load. CreateDirectory would also succeed on an existing folder;
    ''' the Exists test only skips the call.
    ''' </summary>
    Private Sub procto_create_directory()
        If Not Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & "labsimulatorforA+") Then
            Directory.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & "labsimulatorforA+")
        End If
    End Sub
    ''' <summary>
    ''' Marks lab_ind as the single last-attempted lab. The first update clears the flag on every
    ''' labex_expln row, and the second sets it on rows whose labind matches. Run in the other
    ''' order, the clearing update would wipe the flag just set. check_lastattemptedlab reads the
    ''' flagged row back.
    ''' </summary>
    Private Sub save_lastattemptedlab()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("update labex_expln set last_attempted = No", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("update labex_expln set last_attempted=yes where labind=" & lab_ind, con)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' The order matters. Saved bounds are applied before the form is shown, the manual is
    ''' decrypted before the viewer loads it, and the tree is filled before it is styled.
    ''' </summary>
    Private Sub frmlabs_Load(sender As Object, e As EventArgs) Handles Me.Load
        restore_formsettings()
        procto_create_directory()
        decrypt_pdffile()
        proctoadd_labnametotreeviewcontrol()
        procto_load_labmanual()
        ' No section is current yet; the section-wide menu actions match section nodes against
        ' strparentnode.
        strparentnode = ""
        procto_changeforecolor_oftreenode()
        delete_wirelesstabledet()
        ' procto_changeforecolor_oftreenode reopens the section of lab_name at its end; collapsing
        ' again here leaves every section closed.
        trlabexercise.CollapseAll()
        ' Cleared only after styling, so the pass above used whatever profile was current before
        ' load. Later queries go to labex_expln until a profile is chosen.
        gstrlabprofile = ""
    End Sub
    ''' <summary>
    ''' Decrypts the encrypted manual from App_path() into "A+ Manual.pdf" under app_path1(), the
    ''' path procto_load_labmanual loads. Key and IV both come from one password, so the encrypted
    ''' file must have been written with the same password, salt and derivation, or decryption
    ''' fails.
    ''' </summary>
    Private Sub decrypt_pdffile()
        Dim Key(), IV() As Byte
        Dim tmppdfpath As String
        tmppdfpath$ = modroutsim.app_path1() & "\A+ Manual.pdf"
        Key = CreateKey("lanmelio")
        IV = CreateIV("lanmelio")
        strFileToDecrypt = modroutsim.App_path() & "\A+ Manual_pdf.encrypt"
        EncryptOrDecryptFile(strFileToDecrypt, tmppdfpath$, Key, IV, CryptoAction.ActionDecrypt)
    End Sub
    ''' <summary>
    ''' Derives key bytes with PBKDF2 through Rfc2898DeriveBytes, which uses HMAC-SHA1 and 1000
    ''' iterations by default, from the password and a fixed ASCII salt. The same password always
    ''' yields the same 32 bytes.
    ''' </summary>
    Private Function CreateKey(ByVal strPassword As String) As Byte()
        Dim bytSalt() As Byte
        Dim objDeriveBytes As Rfc2898DeriveBytes
        Dim bytReturnValue() As Byte
        ' Create an array to hold the salt value.
        bytSalt = System.Text.Encoding.ASCII.GetBytes("salt1234")
        ' Create a new DeriveBytes object to create the key from a password
        objDeriveBytes = New Rfc2898DeriveBytes(strPassword, bytSalt)
        ' The key is 256 bits for Rijndael.
        bytReturnValue = objDeriveBytes.GetBytes(32)
        Return bytReturnValue
    End Function
    ''' <summary>
    ''' Repeats CreateKey's derivation on a fresh Rfc2898DeriveBytes with the same password and
    ''' salt. The 16 bytes returned are therefore the first 16 bytes of CreateKey's output, and both
    ''' must stay in step with whatever produced the encrypted file.
    ''' </summary>
    Private Function CreateIV(ByVal strPassword As String) As Byte()
        Dim bytSalt() As Byte
        Dim objDeriveBytes As Rfc2898DeriveBytes
        Dim bytReturnValue() As Byte
        ' Create an array to hold the salt value.
        bytSalt = System.Text.Encoding.ASCII.GetBytes("salt1234")
        ' Create a new DeriveBytes object to create the IV from a password
        objDeriveBytes = New Rfc2898DeriveBytes(strPassword, bytSalt)
        ' The IV is 128 bits (16 bytes) for Rijndael.
        bytReturnValue = objDeriveBytes.GetBytes(16)
        Return bytReturnValue
    End Function
    ''' <summary>
    ''' Streams the input through a RijndaelManaged encryptor or decryptor, in 4096-byte chunks,
    ''' into the output file. RijndaelManaged defaults to a 128-bit block, CBC mode and PKCS7
    ''' padding. That fixes the IV at 16 bytes, and the output is 1 to 16 bytes longer than the
    ''' input when encrypting, or shorter by the same amount when decrypting.
    ''' </summary>
    Private Sub EncryptOrDecryptFile(ByVal strInputFile As String, ByVal strOutputFile As String, ByVal bytKey() As Byte, ByVal bytIV() As Byte, ByVal Direction As CryptoAction)
        fsInput = New FileStream(strInputFile, FileMode.Open, FileAccess.Read)
        ' OpenOrCreate keeps an existing file's bytes, so SetLength(0) truncates it; without this,
        ' a shorter result would leave the tail of an older manual behind.
        fsOutput = New FileStream(strOutputFile, FileMode.OpenOrCreate, FileAccess.Write)
        fsOutput.SetLength(0)
        ' Declared with upper bound 4096, so the array has 4097 elements; only the first 4096 are
        ' ever filled.
        Dim bytBuffer(4096) As Byte
        ' total bytes of the data processed so far
        Dim lngBytesProcessed As Long = 0
        ' the file length (total number)
        Dim lngFileLength As Long = fsInput.Length
        Dim intBytesInCurrentBlock As Integer
        ' Stays Nothing unless Direction is one of the two CryptoAction values.
        Dim csCryptoStream As CryptoStream = Nothing
        Dim cspRijndael As New System.Security.Cryptography.RijndaelManaged
        Select Case Direction
            Case CryptoAction.ActionEncrypt
                csCryptoStream = New CryptoStream(fsOutput, _
                cspRijndael.CreateEncryptor(bytKey, bytIV), _
                CryptoStreamMode.Write)
            Case CryptoAction.ActionDecrypt
                ' Both directions wrap the output stream in Write mode: the input bytes are
                ' written into the CryptoStream, and the transformed bytes reach fsOutput.
                csCryptoStream = New CryptoStream(fsOutput, _
                cspRijndael.CreateDecryptor(bytKey, bytIV), _
                CryptoStreamMode.Write)
        End Select
        ' Adds up the counts Read reports until the input length is reached. Example: a 10000-byte
        ' file is read as 4096, 4096 and 1808 bytes, leaving lngBytesProcessed at 10000.
        While lngBytesProcessed < lngFileLength
            intBytesInCurrentBlock = fsInput.Read(bytBuffer, 0, 4096)
            csCryptoStream.Write(bytBuffer, 0, intBytesInCurrentBlock)
            lngBytesProcessed = lngBytesProcessed + intBytesInCurrentBlock
        End While
        ' Closing the CryptoStream flushes the final padded block; when decrypting, it checks and
        ' strips the padding. It also closes fsOutput, so the later Close on fsOutput has nothing
        ' left to do.
        csCryptoStream.Close()
        fsInput.Close()
        fsOutput.Close()
    End Sub
    ''' <summary>
    ''' SaveSetting stores under the VB program-settings key for Valrifen\frmlabs. When maximized
    ''' only Max=2 is written, so the last normal bounds survive; when minimized nothing is written.
    ''' </summary>
    Public Sub save_formsettingstoregistry()
        If Me.WindowState = FormWindowState.Maximized Then
            SaveSetting("Valrifen", "frmlabs", "Max", CInt(2))
        ElseIf Me.WindowState = FormWindowState.Normal Then
            SaveSetting("Valrifen", "frmlabs", "Left", CStr(Me.Left))
            SaveSetting("Valrifen", "frmlabs", "Top", CStr(Me.Top))
            SaveSetting("Valrifen", "frmlabs", "Width", CStr(Me.Width))
            SaveSetting("Valrifen", "frmlabs", "Height", CStr(Me.Height))
            SaveSetting("Valrifen", "frmlabs", "Max", CInt(0))
        End If

    End Sub
    ''' <summary>
    ''' Reads back what save_formsettingstoregistry wrote. With no saved Max, the form keeps its
    ''' designer bounds. Max 2 maximizes, Max 1 changes nothing, and any other value applies Left,
    ''' Top, Width and Height unless all four are empty. Example: a normal close at Left 100, Top
    ''' 50, 800 by 600 saves Max 0, and the next load restores those bounds.
    ''' </summary>
    Private Sub restore_formsettings()
        Dim strleft As String
        Dim strtop As String
        Dim strwidth As String
        Dim strheight As String
        Dim maxi As String
        strleft = GetSetting("Valrifen", "frmlabs", "Left", "")
        strtop = GetSetting("Valrifen", "frmlabs", "Top", "")
        strwidth = GetSetting("Valrifen", "frmlabs", "Width", "")
        strheight = GetSetting("Valrifen", "frmlabs", "Height", "")
        maxi$ = GetSetting("Valrifen", "frmlabs", "Max", "")
        If maxi$ = "" Then Exit Sub
        ' CDbl accepts both the "2" stored from CInt(2) and the "0" stored for a normal window.
        If CDbl(maxi$) = 2 Then
            WindowState = FormWindowState.Maximized
        ElseIf CDbl(maxi$) = 1 Then
        Else
            If strleft = "" And strtop = "" And strwidth = "" And strheight = "" Then
            Else
                Me.Left = CInt(strleft)
                Me.Top = CInt(strtop)
                Me.Width = CInt(strwidth)
                Me.Height = CInt(strheight)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the tree from labs-sim.txt, read as key=value lines. A sectionname line adds a
    ''' top-level node, and NumberOfLabs sets how many following labname lines are accepted. Each
    ''' accepted labname becomes a child of the latest section. Other keys, such as labindex and
    ''' labpath, are ignored here.
    ''' </summary>
    Private Sub proctoadd_labnametotreeviewcontrol()
        Dim fname As String = ""
        Dim intnumberoflabs, intcountfornumlabs As Integer
        Dim tmpsectionname As String
        intnumberoflabs = 0
        intcountfornumlabs = 0
        tmpsectionname$ = ""
        fname$ = "labs-sim.txt"
        Dim linebuffer$
        Dim field(), newfield() As String
        Dim lab_path As String = ""
        Dim labcount As Integer = 0
        linebuffer$ = ""
        fname$ = App_path() & "\" & fname$
        Dim intsectionnumber As Integer
        Dim tmpnode As TreeNode
        intsectionnumber = 0
        If File.Exists(fname$) Then
            Dim fs As FileStream = New FileStream(fname$, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            Do While sr.Peek <> -1
                linebuffer$ = sr.ReadLine
                linebuffer$ = Trim(linebuffer$)
                ' Split cuts at every "=", so only the text between the first and second "=" is
                ' taken as the value; a line without "=" gives a one-element array.
                field = Split(linebuffer$, "=")
                field(0) = Trim(field(0))
                If field(0) = "sectionname" Then
                    intcountfornumlabs = 0
                    ' Sections are numbered in file order and are the only top-level nodes, so
                    ' Nodes(intsectionnumber - 1) below is the section just added. A labname
                    ' before any sectionname line would index -1.
                    intsectionnumber = intsectionnumber + 1
                    trlabexercise.Nodes.Add(field(1))
                    trlabexercise.Font = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                ElseIf field(0) = "NumberOfLabs" Then
                    ' The cap is not reset per section, so a section without its own NumberOfLabs
                    ' line keeps the previous section's value.
                    intnumberoflabs = CInt(field(1))
                ElseIf field(0) = "labname" Then
                    ' Labs beyond the cap are skipped. Example: NumberOfLabs=2 followed by three
                    ' labname lines adds the first two and drops the third.
                    If intcountfornumlabs < intnumberoflabs Then
                        tmpnode = trlabexercise.Nodes(intsectionnumber - 1)
                        tmpnode.Nodes.Add(field(1))
                        tmpnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                        intcountfornumlabs = intcountfornumlabs + 1
                    End If
                End If
            Loop
            sr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Creates the PDF viewer control in code and docks it to fill Panel2. CreateControl forces the
    ''' ActiveX control into existence before LoadFile, which calls into it.
    ''' </summary>
    Private Sub procto_load_labmanual()
        Try
            adobereader = New AxAcroPDFLib.AxAcroPDF
            Panel2.Controls.Add(adobereader)
            adobereader.Visible = True
            adobereader.Dock = DockStyle.Fill
            adobereader.CreateControl()
            adobereader.LoadFile(app_path1() & "\" & "A+ Manual.pdf")
            adobereader.gotoFirstPage()
            adobereader.Refresh()
        Catch ept As System.Runtime.InteropServices.COMException
            MsgBox(ept.Message)
        End Try
    End Sub
    '--------------------------------------------------------------------------------
    Private Sub check_lastattemptedlab()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim blnislablocked = False
        Dim intindno As Integer
        Dim idmc_infuno As Integer
        Dim tmpbookmarkname As String
        tmpbookmarkname$ = ""
        ' Looks for a labex_expln row flagged last_attempted, as save_lastattemptedlab leaves it;
        ' only the first row returned is used. Column 0 is taken as the lab index and column 5 as
        ' the bookmark name, both by position, so the table's column order must not change.
        cmd = New OleDbCommand("select * from labex_expln where last_attempted=yes", con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            blnislablocked = True
            intindno = CInt(dr(0))
            tmpbookmarkname$ = CStr(dr(5))
        End If
        dr.Close()
        ' When such a lab exists, the user can resume it. Yes loads it and moves the manual to its
        ' named destination. No forgets it: lab_ind is zeroed and last_attempted is cleared on
        ' every row.
        If (blnislablocked = True) Then
            Me.Cursor = Cursors.WaitCursor
            Dim result = MessageBox.Show("Do you want to continue with the previous Lab Exercise?", "A+ LabSim", System.Windows.Forms.MessageBoxButtons.YesNo)
            If result = System.Windows.Forms.DialogResult.Yes Then
                lab_ind = intindno
                procto_loadlab()
                ' The jump happens only after procto_loadlab has opened the lab window.
                adobereader.setNamedDest(tmpbookmarkname$)
                Me.Cursor = Cursors.Default
            Else
                lab_ind = 0
                cmd = New OleDbCommand("update labex_expln set last_attempted=No", con)
                cmd.ExecuteNonQuery()
                Me.Cursor = Cursors.Default
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Resolves lab_type for the current lab_ind before opening its window. The message box comes
    ''' first, so the wait cursor shows only while the form is created.
    ''' </summary>
    Private Sub procto_loadlab()
        Dim strseclabtype As String
        lab_type = functoret_labtype()
        MsgBox("Previous Lab has been loaded to the simulator")
        Me.Cursor = Cursors.WaitCursor
        procto_loadform()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the lab window that matches lab_type, which callers read from labex_expln. Six codes
    ''' share frmlabsimulator, the others each map to one form, and "CP" defers to the labsubtype in
    ''' labex_subtype. Every opened window sets frm_load_labs, which mnuresetlabs_Click checks
    ''' before reopening a reset lab. A code or subtype with no case opens nothing and leaves the
    ''' flag unchanged.
    ''' </summary>
    Private Sub procto_loadform()
        Dim slabtype As String
        slabtype$ = ""
        Select Case lab_type
            Case "DTM"
                ' A new instance each time, not the default instance; callers close earlier lab
                ' windows by Name before getting here.
                Dim frme As New frmlabsimulator
                frme.Show()
                frm_load_labs = True
            Case "DTM1"
                Dim frme As New frmlabsimulator
                frme.Show()
                frm_load_labs = True
            Case "DTI"
                Dim frme As New frmlabsimulator
                frme.Show()
                frm_load_labs = True
            Case "DTI1"
                Dim frme As New frmlabsimulator
                frme.Show()
                frm_load_labs = True
            Case "HS"
                Dim frme As New frmlabsimulator
                frme.Show()
                frm_load_labs = True
            Case "DTMI"
                Dim frme As New frmlabsimulator
                frme.Show()
                frm_load_labs = True
            Case "DTI2"
                Dim frmd As New frmlabsimulator1
                frmd.Show()
                frm_load_labs = True
            Case "w7"
                Dim frmwf As New frmwindows7features
                frmwf.Show()
                frm_load_labs = True
            Case "WAP"
                deviceused = ""
                Dim frmap As New frmaccesspoint
                frmap.Show()
                frm_load_labs = True
            Case "WAP1"
                Dim frmC As New frmconsole1
                frmC.Show()
                frm_load_labs = True
            Case "WAP2"
                Dim frc As New Frmcmdprompt
                frc.Show()
                frm_load_labs = True
            Case "CP"
                ' MiveMex's sim forms (alc, wu1, w10 and its sub-labs) key on gintqid.
                gintqid = lab_ind
                slabtype = functoret_labsubtype()
                Select Case slabtype
                    Case "RD"
                        Dim frmrd As New frmremotedesktop
                        frmrd.Show()
                        frm_load_labs = True
                    Case "ntfs"
                        Dim frmnt As New frmntfs1
                        frmnt.Show()
                        frm_load_labs = True
                    Case "uac"
                        Dim frmuacs As New frmuseraccountsettings
                        ' Only this window is made TopMost, so it stays above this form and the
                        ' manual.
                        frmuacs.TopMost = True
                        frmuacs.Show()
                        frm_load_labs = True
                    Case "wu"
                        Dim frmwu As New frmwindowsupdates
                        frmwu.Show()
                        frm_load_labs = True
                    Case "alc"
                        Dim frmalc As New frmaccountlockoutpolicy
                        frmalc.Show()
                        frm_load_labs = True
                    Case "wu1"
                        Dim frmw As New frmmobiledevicelab
                        frmw.Show()
                        frm_load_labs = True
                    Case "w10"
                        Dim frmw10 As New frmwindows10labs
                        frmw10.Show()
                        frm_load_labs = True
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Returns the labtype column of lab_ind's labex_expln row, or Nothing when there is no row. In
    ''' procto_loadform, Nothing matches none of the cases, so no window opens.
    ''' </summary>
    Private Function functoret_labtype() As String
        Dim tmplabtype As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cmd = New OleDbCommand("select labtype from labex_expln where labind=" & lab_ind, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            tmplabtype$ = CStr(dr(0))
        End If
        dr.Close()
        Return tmplabtype$
    End Function
    ''' <summary>
    ''' Same lookup against labex_subtype for the "CP" labs. With no row it returns Nothing, and the
    ''' inner Select opens nothing.
    ''' </summary>
    Private Function functoret_labsubtype() As String
        Dim tmplabsubtype As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cmd = New OleDbCommand("select labsubtype from labex_subtype where labind=" & lab_ind, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            tmplabsubtype$ = CStr(dr(0))
        End If
        dr.Close()
        Return tmplabsubtype$
    End Function
    ''' <summary>
    ''' Goes through the same FormClosing path as the title-bar close, with CloseReason UserClosing,
    ''' so settings are saved and the lab session is torn down.
    ''' </summary>
    Private Sub mnuexit_Click(sender As Object, e As EventArgs) Handles mnuexit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens labsimhelp.chm beside the executable at its table of contents. ParentForm is Nothing
    ''' for a top-level form, so the help window gets no owner.
    ''' </summary>
    Private Sub mnucont_Click(sender As Object, e As EventArgs) Handles mnucont.Click
        Dim helppathname As String
        helppathname = My.Application.Info.DirectoryPath & "\labsimhelp.chm"
        Help.ShowHelp(ParentForm, helppathname, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnureg_Click(sender As Object, e As EventArgs) Handles mnureg.Click
        Dim frmreg As New frmhelpregister
        frmreg.ShowDialog()
        frmreg.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub

    ''' <summary>
    ''' Opens the same help file directly at its license agreement topic.
    ''' </summary>
    Private Sub mnudiscl_Click(sender As Object, e As EventArgs) Handles mnudiscl.Click
        Dim helppathname As String
        helppathname = My.Application.Info.DirectoryPath & "\labsimhelp.chm"
        Help.ShowHelp(ParentForm, helppathname, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    ''' <summary>
    ''' Shown modeless and not disposed here; closing a form shown with Show disposes it.
    ''' </summary>
    Private Sub mnuabout_Click(sender As Object, e As EventArgs) Handles mnuabout.Click
        Dim frmab As New frmabout
        frmab.Show()
    End Sub
    ''' <summary>
    ''' Maps a section node's trimmed text to the named destination used in the manual; the texts
    ''' must equal the sectionname values in labs-sim.txt exactly. Example: "Operating Systems"
    ''' gives "operatingsystem". An unknown section returns Nothing, and the left-click handler
    ''' passes that straight to setNamedDest.
    ''' </summary>
    Private Function functoretbookmarkname(ByVal labname As String) As String
        Dim tmpbookmarkname As String
        labname = Trim(labname)
        If labname = "PC Hardware" Then
            tmpbookmarkname = "pchardware"
        ElseIf labname = "Networking" Then
            tmpbookmarkname = "networking"
        ElseIf labname = "Laptops" Then
            tmpbookmarkname = "laptops"
        ElseIf labname = "Printers" Then
            tmpbookmarkname = "printers"
        ElseIf labname = "Operating Systems" Then
            tmpbookmarkname = "operatingsystem"
        ElseIf labname = "Security" Then
            tmpbookmarkname = "security"
        ElseIf labname = "Mobile Devices" Then
            tmpbookmarkname = "mobiledevices"
        ElseIf labname = "Troubleshooting" Then
            tmpbookmarkname = "troubleshooting"
        ElseIf labname = "Windows 10 labs" Then
            tmpbookmarkname = "win10labs"
        End If
        Return tmpbookmarkname
    End Function
    ''' <summary>
    ''' Finds lab_name in labs-sim.txt and moves the manual to the named destination on that lab's
    ''' labpath line. The value is split on spaces, its second word is taken, and that word's first
    ''' character is dropped: a labpath of "file.pdf #dest" yields "dest". The name stays in
    ''' modroutsim.strlabbookmark until the next Activated clears it.
    ''' </summary>
    Sub view_labmanual()
        Dim fname As String = ""
        Dim linebuffer$
        Dim field(), tmpfield() As String
        Dim blnisrightlab As Boolean = False
        Dim tmpname As String
        Dim tmppath As String
        Dim tmplabname As String
        Dim tmpbookmarkname As String
        Dim labcount As Integer = 0
        linebuffer$ = ""
        tmpbookmarkname = ""
        fname$ = modroutsim.App_path() & "\" & "labs-sim.txt"
        tmpname$ = ""
        tmppath$ = ""
        tmplabname$ = ""
        tmpbookmarkname$ = ""
        Dim intpagenum As Integer
        intpagenum = 0
        If File.Exists(fname$) Then
            Dim fs As FileStream = New FileStream(fname$, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            Do While sr.Peek <> -1
                linebuffer$ = sr.ReadLine
                linebuffer$ = Trim(linebuffer$)
                field = Split(linebuffer$, "=")
                field(0) = Trim(field(0))
                If field(0) = "labindex" Then
                    labcount = CInt(field(1))
                ElseIf field(0) = "labname" Then
                    tmplabname$ = field(1)
                    tmplabname$ = Trim(tmplabname$)
                    ' Once the name matches, the flag stays set, so the first labpath line after
                    ' the match is used; each lab's labpath must therefore follow its labname.
                    If tmplabname$ = lab_name Then
                        blnisrightlab = True
                    End If
                ElseIf field(0) = "labpath" Then
                    If blnisrightlab = True Then
                        tmppath$ = Trim(field(1))
                        ' Split with no delimiter cuts at each single space, so two spaces in a
                        ' row produce an empty second word, and the bookmark name becomes empty.
                        tmpfield = Split(tmppath$)
                        tmpname$ = Trim(tmpfield(1))
                        tmpbookmarkname$ = Mid(tmpname$, 2)
                        Exit Do
                    End If
                End If
            Loop
            sr.Close()
        End If
        ' With no match, the name stays empty, and the empty name is what is stored and passed to
        ' setNamedDest.
        modroutsim.strlabbookmark = tmpbookmarkname$
        adobereader.setNamedDest(tmpbookmarkname$)
    End Sub

    ''' <summary>
    ''' A section tagged "disabled" by check_labenabled_foreachsection cannot be expanded. Untagged
    ''' nodes have Tag Nothing, which VB's late-bound string comparison treats as equal to "", so
    ''' they expand normally.
    ''' </summary>
    Private Sub trlabexercise_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles trlabexercise.BeforeExpand
        If e.Node.Tag <> "" Then
            e.Cancel = True
        Else
        End If
    End Sub
    ''' <summary>
    ''' Any mouse button first selects the clicked node, because a right-click does not select in a
    ''' TreeView by default. A right-click prepares and shows the context menu. A left-click on a
    ''' lab opens the view-or-load dialog, and a left-click on a section moves the manual to that
    ''' section.
    ''' </summary>
    Private Sub trlabexercise_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trlabexercise.NodeMouseClick
        Dim intindno As Integer = 0
        Dim tmplabname As String = ""
        Dim tmpbookmarkname As String = ""
        trlabexercise.SelectedNode = e.Node
        trlabexercise.Select()
        If e.Button = MouseButtons.Right Then
            Dim ptlocation As New Point(e.X, e.Y)
            ' Lab node: the lab is remembered in strnodelabname and lab_name, the former lab_name
            ' moves to gstrprevlabname, and the menu is set up for single-lab actions.
            If Not e.Node.Parent Is Nothing Then
                trlabexercise.SelectedNode = e.Node
                strparentnode = e.Node.Parent.Text
                strnodelabname = e.Node.Text
                gstrprevlabname = lab_name
                strnodelabname = Trim(strnodelabname)
                lab_name = strnodelabname
                lab_name = Trim(lab_name)
                strnodelabname = Trim(strnodelabname)
                mnuviewlab.Enabled = True
                mnuloadlab.Enabled = True
                mnuresetlabs.Enabled = True
                mnubookmarklab.Enabled = True
                ' Reset is offered only for nodes the styling routines painted LightGreen
                ' (completed) or Orange (attempted). Black, gray or uncoloured nodes cannot be
                ' reset from here. Both branches set the text that mnuresetlabs_Click tests.
                If e.Node.ForeColor = Color.LightGreen Or e.Node.ForeColor = Color.Orange Then
                    mnuresetlabs.Enabled = True
                    mnuresetlabs.Text = "Reset the lab to default values"
                Else
                    mnuresetlabs.Enabled = False
                    mnuresetlabs.Text = "Reset the lab to default values"
                End If
                ' The bookmark item's text selects the action in mnubookmarklab_Click: "Clear
                ' bookmark" for a bookmarked lab, "Bookmark lab" otherwise.
                If check_labisbookmarked() = True Then
                    mnubookmarklab.Text = "Clear bookmark"
                Else
                    mnubookmarklab.Text = "Bookmark lab"
                End If
                ' Under a profile with no lab_conf row for this lab, load, view and bookmark are
                ' all disabled. Otherwise, view also depends on the profile's viewlab setting.
                If checkloadlabenabled() = True Then
                    mnuloadlab.Enabled = True
                    mnuviewlab.Enabled = True
                    mnubookmarklab.Enabled = True
                    If checkviewlabenabled() = True Then
                        mnuviewlab.Enabled = True
                    Else
                        mnuviewlab.Enabled = False
                    End If
                Else
                    mnuloadlab.Enabled = False
                    mnuviewlab.Enabled = False
                    mnubookmarklab.Enabled = False
                End If
            ElseIf e.Node.Parent Is Nothing Then
                ' Section node: view and load are turned off, and the reset and bookmark items
                ' switch to their whole-section texts, which route their handlers to the
                ' section-wide routines. strparentnode names the section those routines act on.
                mnuviewlab.Enabled = False
                mnuloadlab.Enabled = False
                mnuresetlabs.Text = "Reset all labs"
                mnubookmarklab.Text = "Bookmark all labs"
                strparentnode = e.Node.Text
                If parentnode_checkforbookmark() = True Then
                    mnubookmarklab.Text = "Clear all bookmarks"
                Else
                    mnubookmarklab.Text = "Bookmark all labs"
                End If
                If parentnode_checkforreset() = True Then
                    mnuresetlabs.Enabled = True
                Else
                    mnuresetlabs.Enabled = False
                End If
            End If
            ' Shown at the click point, in tree coordinates.
            popupmenu.Show(trlabexercise, ptlocation)
        ElseIf e.Button = MouseButtons.Left Then
            ' Left-click on a lab: lab_name and strparentnode are set before the modal dialog
            ' opens, so they already name this lab while it is shown.
            If Not e.Node.Parent Is Nothing Then
                gstrprevlabname = lab_name
                lab_name = e.Node.Text
                lab_name = Trim(lab_name)
                strparentnode = e.Node.Parent.Text
                Dim frmvw As New frmviewandloadlab
                frmvw.ShowDialog()
                frmvw.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
                ' Under Mono a form disabled by the dialog drops the deactivation that reaches it, so with a lab
                ' window opened from the dialog this form still counts as active and raises no Activated when the
                ' lab closes: hand it the deactivation (WM_ACTIVATE, WA_INACTIVE) now that it is enabled again.
                If Form.ActiveForm IsNot Me Then WndProc(Message.Create(Handle, &H6, IntPtr.Zero, IntPtr.Zero))
                ' After the dialog, the node is reselected, the manual moves to the lab, and the
                ' previously loaded lab, if any, is restyled.
                trlabexercise.SelectedNode = e.Node
                trlabexercise.Select()
                view_labmanual()
                proctochange_forcolorof_previousnode()
            ElseIf e.Node.Parent Is Nothing Then
                ' Left-click on a section: the manual moves to the section's named destination
                ' unless the section is tagged disabled.
                tmplabname = e.Node.Text
                If e.Node.Tag = "" Then
                    tmpbookmarkname = functoretbookmarkname(tmplabname)
                    adobereader.setNamedDest(tmpbookmarkname$)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Points the viewer at the manual with a #Page= fragment so it opens at that page. Example:
    ''' 182, which functtoret_pagenumber returns for "Security", gives "...\A+ Manual.pdf#Page=182".
    ''' </summary>
    Private Sub display_bookmarkedpage(ByVal intpgnum As Integer)
        adobereader.Refresh()
        adobereader.src = app_path1() & "\" & "A+ Manual.pdf#Page=" & intpgnum
    End Sub
    ''' <summary>
    ''' Matches the trimmed section text against the same names as functoretbookmarkname; an unknown
    ''' section leaves the result at 0.
    ''' </summary>
    Private Function functtoret_pagenumber(ByVal labname As String) As Integer
        Dim tmppagenumber As Integer
        labname = Trim(labname)
        If labname = "PC Hardware" Then
            tmppagenumber = 6
        ElseIf labname = "Networking" Then
            tmppagenumber = 30
        ElseIf labname = "Laptops" Then
            tmppagenumber = 47
        ElseIf labname = "Printers" Then
            tmppagenumber = 50
        ElseIf labname = "Operating Systems" Then
            tmppagenumber = 58
        ElseIf labname = "Security" Then
            tmppagenumber = 182
        ElseIf labname = "Mobile Devices" Then
            tmppagenumber = 193
        ElseIf labname = "Troubleshooting" Then
            tmppagenumber = 209
        ElseIf labname = "Windows 10 labs" Then
            tmppagenumber = 134
        End If
        Return tmppagenumber
    End Function
    ''' <summary>
    ''' Applies the same steps to the node of gintprevlabind as
    ''' proctochange_forcolorof_previousnode: status colour first, then bold for a bookmark, then
    ''' gray when a named profile disables the lab. Each later step overrides the font and tooltip
    ''' set before it.
    ''' </summary>
    Private Sub proctochange_forecolorof_previousnode()
        Dim tmplabind As Integer
        Dim gstrprevlabname1 As String = ""
        Dim tmptreenode As TreeNode
        Dim tmpsectionname As String = ""
        Dim tmplabname As String = ""
        Dim tmplastattempted As String
        Dim nodeitem As TreeNode
        ' Zero means there is no previous lab; loading after a reset sets it to 0, so the reset
        ' lab is not restyled.
        If gintprevlabind <> 0 Then
            tmplabind = gintprevlabind
            If tmplabind > 0 And tmplabind <> 0 Then
                ' The name comes from labs-sim.txt by index, and the node is then found by its
                ' trimmed text.
                gstrprevlabname1 = fetch_labname_forlabindex(tmplabind)
                gstrprevlabname1 = Trim(gstrprevlabname1)
                For Each tmptreenode In trlabexercise.Nodes
                    For Each nodeitem In tmptreenode.Nodes
                        tmplabname$ = nodeitem.Text
                        tmplabname$ = Trim(tmplabname$)
                        If tmplabname = gstrprevlabname1 Then
                            tmplastattempted = check_lab_attempted(tmplabind)
                            If tmplastattempted = "lc" Then
                                nodeitem.ForeColor = Color.LightGreen
                                nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                nodeitem.ToolTipText = "Lab has been completed"
                            ElseIf tmplastattempted = "la" Then
                                nodeitem.ToolTipText = "Lab attempted but not completed"
                                nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                nodeitem.ForeColor = Color.Orange
                            ElseIf tmplastattempted = "lna" Then
                                nodeitem.ForeColor = Color.Black
                                nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                nodeitem.ToolTipText = "Lab not attempted"
                            End If
                            If check_lab_bookmarked(tmplabind) = True Then
                                trlabexercise.BeginUpdate()
                                nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold)
                                nodeitem.ToolTipText = "Lab bookmarked"
                                trlabexercise.EndUpdate()
                            End If
                            If gstrlabprofile <> "" Then
                                If gstrlabprofile <> "DefaultProfile" Then
                                    If check_labenabled(tmplabind) = False Then
                                        ''labs are disabled
                                        trlabexercise.BeginUpdate()
                                        nodeitem.ForeColor = Color.DarkGray
                                        nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                        nodeitem.ToolTipText = "Lab has been disabled"
                                        trlabexercise.EndUpdate()
                                    End If
                                End If
                            End If
                            ' Exit For leaves only the inner loop, so a lab with the same name in
                            ' a later section is styled too.
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the labqus column for a lab index from labex_expln and returns Nothing when there is
    ''' no row. Tree lookups use fetch_labname_forlabindex instead, which reads labs-sim.txt.
    ''' </summary>
    Private Function fetchlabnameforlabind(ByVal intlabind As Integer) As String
        Dim tmplabname As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cmd = New OleDbCommand("select labqus from labex_expln where labind=" & intlabind, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            tmplabname$ = CStr(dr(0))
        End If
        dr.Close()
        Return tmplabname$
    End Function
    ''' <summary>
    ''' Chooses the section menu text: True when any lab under the section named by strparentnode is
    ''' bookmarked in the current profile's table. The inner Exit For stops at the first bookmarked
    ''' lab. Each lab checked costs a scan of labs-sim.txt and a query.
    ''' </summary>
    Private Function parentnode_checkforbookmark() As Boolean
        Dim blnisbookmarked As Boolean
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim strlabname As String = ""
        Dim intlabind As Integer = 0
        blnisbookmarked = False
        Dim nnode As TreeNode
        For Each ntreenode1 In trlabexercise.Nodes
            If Trim(ntreenode1.Text) = Trim(strparentnode) Then
                strsectioname = ntreenode1.Text
                strsectioname = Trim(strsectioname)
                For Each nnode In ntreenode1.Nodes
                    strlabname = nnode.Text
                    strlabname = Trim(strlabname)
                    intlabind = fetch_labindexfor_labname(strlabname)
                    If check_lab_bookmarked(intlabind) = True Then
                        blnisbookmarked = True
                        Exit For
                    End If
                Next
            End If
        Next
        Return blnisbookmarked
    End Function
    ''' <summary>
    ''' True when any lab in the strparentnode section is completed ("lc") or attempted ("la"),
    ''' which enables "Reset all labs"; labs whose status is "lna" or "" do not count.
    ''' </summary>
    Private Function parentnode_checkforreset() As Boolean
        Dim blnisattempted As Boolean
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim strlabname As String = ""
        Dim intlabind As Integer = 0
        blnisattempted = False
        Dim tmplastattempted As String
        Dim nnode As TreeNode
        For Each ntreenode1 In trlabexercise.Nodes
            If Trim(ntreenode1.Text) = Trim(strparentnode) Then
                strsectioname = ntreenode1.Text
                strsectioname = Trim(strsectioname)
                For Each nnode In ntreenode1.Nodes
                    strlabname = nnode.Text
                    strlabname = Trim(strlabname)
                    intlabind = fetch_labindexfor_labname(strlabname)
                    tmplastattempted = check_lab_attempted(intlabind)
                    If tmplastattempted = "lc" Or tmplastattempted = "la" Then
                        blnisattempted = True
                        Exit For
                    End If
                Next
            End If
        Next
        Return blnisattempted
    End Function
    ''' <summary>
    ''' Same query as check_lab_bookmarked, for the lab in strnodelabname; with no row the flag
    ''' stays False. The third branch catches every profile other than "" and "DefaultProfile",
    ''' whose rows live in lab_conf keyed by labind and profind.
    ''' </summary>
    Private Function check_labisbookmarked() As Boolean
        Dim intlabind As Integer = fetch_labindexfor_labname(strnodelabname)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim blnislabbookmarked As Boolean
        Dim strtmpcmd As String = ""
        If gstrlabprofile = "" Then
            strtmpcmd$ = "select * from labex_expln where labind=" & intlabind
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strtmpcmd$ = "select * from labex_expln where labind=" & intlabind
        ElseIf gstrlabprofile <> "" Then
            Dim tmpprof As Integer
            tmpprof = fetch_profindex()
            strtmpcmd$ = "select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprof
        End If
        cmd = New OleDbCommand(strtmpcmd$, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            blnislabbookmarked = CBool(dr("lab_bookmarked"))
        End If
        dr.Close()
        If blnislabbookmarked = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Under a named profile, a lab is usable only if lab_conf holds a row for it and the profile,
    ''' the same rule check_labenabled applies. With no profile or "DefaultProfile", every lab is
    ''' usable.
    ''' </summary>
    Private Function checkloadlabenabled() As Boolean
        Dim blnloadenabled As Boolean
        Dim intlabind As Integer = fetch_labindexfor_labname(strnodelabname)
        If gstrlabprofile <> "" Then
            If gstrlabprofile <> "DefaultProfile" Then
                Dim cmd As OleDbCommand
                Dim dr As OleDbDataReader
                Dim tmpprofindex As Integer = fetch_profindex()
                cmd = New OleDbCommand("select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprofindex, con)
                dr = cmd.ExecuteReader
                If dr.HasRows Then
                    blnloadenabled = True
                Else
                    blnloadenabled = False
                End If
                dr.Close()
            Else
                blnloadenabled = True
            End If
        Else
            blnloadenabled = True
        End If
        Return blnloadenabled
    End Function
    ''' <summary>
    ''' Reads the profile's viewlab column from lab_profconfig. No profile, "DefaultProfile", or a
    ''' profile without a row all allow viewing. The answer depends only on the profile, not on the
    ''' lab.
    ''' </summary>
    Private Function checkviewlabenabled() As Boolean
        Dim intlabind As Integer = fetch_labindexfor_labname(strnodelabname)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim blnviewenabled As Boolean
        If gstrlabprofile <> "" Then
            If gstrlabprofile <> "DefaultProfile" Then
                cmd = New OleDbCommand("select * from lab_profconfig where profname=?", con)
                ' OleDb binds ? placeholders by position, so the parameter's name is only a label;
                ' If() turns a Nothing profile into "" before binding.
                cmd.Parameters.AddWithValue("@profname", If(gstrlabprofile, ""))
                dr = cmd.ExecuteReader
                If dr.HasRows Then
                    dr.Read()
                    blnviewenabled = CBool(dr("viewlab"))
                Else
                    blnviewenabled = True
                End If
                dr.Close()
            Else
                blnviewenabled = True
            End If
        Else
            blnviewenabled = True
        End If
        If blnviewenabled = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Scans labs-sim.txt, remembering the latest labindex value, and stops at the first labname
    ''' equal to the argument, so each lab's labindex line must come before its labname. Example:
    ''' labindex=12 followed by labname=Foo returns 12 for "Foo". An unknown name runs the scan to
    ''' the end and returns the file's last labindex; a missing file returns 0. It uses no instance
    ''' state, hence Shared.
    ''' </summary>
    Friend Shared Function fetch_labindexfor_labname(ByVal strlabname As String) As Integer
        Dim tmplabind As Integer
        Dim fname As String = ""
        Dim linebuffer$
        Dim field() As String
        Dim tmplanme As String = ""
        Dim labcount As Integer = 0
        Dim labindex As Integer
        linebuffer$ = ""
        tmplanme = ""
        fname$ = App_path() & "\" & "labs-sim.txt"
        If File.Exists(fname$) Then
            Dim fs As FileStream = New FileStream(fname$, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            Do While sr.Peek <> -1
                linebuffer$ = sr.ReadLine
                linebuffer$ = Trim(linebuffer$)
                field = Split(linebuffer$, "=")
                field(0) = Trim(field(0))
                If field(0) = "labindex" Then
                    labindex = CInt(field(1))
                ElseIf field(0) = "labname" Then
                    tmplanme = field(1)
                    tmplanme = Trim(tmplanme)
                    If tmplanme = strlabname Then
                        Exit Do
                    End If
                End If
            Loop
            sr.Close()
            tmplabind = labindex
        End If
        Return tmplabind
    End Function
    ''' <summary>
    ''' Reverse lookup: each labname line is paired with the labindex read before it, and the scan
    ''' stops at the first labname whose labindex matches. An unknown index returns the last labname
    ''' in the file; a missing file returns Nothing.
    ''' </summary>
    Private Function fetch_labname_forlabindex(ByVal intlabind As Integer) As String
        Dim tmplabname As String
        Dim fname As String = ""
        Dim linebuffer$
        Dim field() As String
        Dim tmplanme As String = ""
        Dim labcount As Integer = 0
        Dim labindex As Integer
        linebuffer$ = ""
        tmplanme = ""
        fname$ = App_path() & "\" & "labs-sim.txt"
        If File.Exists(fname$) Then
            Dim fs As FileStream = New FileStream(fname$, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            Do While sr.Peek <> -1
                linebuffer$ = sr.ReadLine
                linebuffer$ = Trim(linebuffer$)
                field = Split(linebuffer$, "=")
                field(0) = Trim(field(0))
                If field(0) = "labindex" Then
                    labindex = CInt(field(1))
                ElseIf field(0) = "labname" Then
                    tmplanme = field(1)
                    tmplanme = Trim(tmplanme)
                    If labindex = intlabind Then
                        Exit Do
                    End If
                End If
            Loop
            sr.Close()
            tmplabname = tmplanme
        End If
        Return tmplabname
    End Function
    ''' <summary>
    ''' Blocked while the lab configuration window is open (blnconfiglabopen). Otherwise it acts on
    ''' the text NodeMouseClick gave the item. Either one lab is bookmarked or cleared in the
    ''' profile's table and its node font updated, or every lab in the strparentnode section is.
    ''' </summary>
    Private Sub mnubookmarklab_Click(sender As Object, e As EventArgs) Handles mnubookmarklab.Click
        Dim cmd As OleDbCommand
        Dim intlabindno As Integer
        Dim tmpprofindex As Integer
        If blnconfiglabopen = False Then
            ' lab_ind is zeroed on every bookmark action, so afterwards no lab counts as loaded.
            ' Activated then stops restyling it, and loading another lab skips saving its answers.
            lab_ind = 0
            intlabindno = fetch_labindexfor_labname(strnodelabname)

            If mnubookmarklab.Text = "Clear bookmark" Then
                ' Only clearing asks for confirmation; bookmarking takes effect at once.
                If MsgBox("Do you want to clear the bookmark ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If gstrlabprofile = "" Then
                    cmd = New OleDbCommand("update labex_expln set lab_bookmarked=no where labind=" & intlabindno, con)
                    cmd.ExecuteNonQuery()
                ElseIf gstrlabprofile = "DefaultProfile" Then
                    cmd = New OleDbCommand("update labex_expln set lab_bookmarked=no where labind=" & intlabindno, con)
                    cmd.ExecuteNonQuery()
                ElseIf gstrlabprofile <> "" Then
                    tmpprofindex = fetch_profindex()
                    cmd = New OleDbCommand("update lab_conf set lab_bookmarked=no where labind=" & intlabindno & " and profind=" & tmpprofindex, con)
                    cmd.ExecuteNonQuery()
                End If
                update_nodefont_afterbookmark("cl")
            ElseIf mnubookmarklab.Text = "Bookmark lab" Then
                If gstrlabprofile = "" Then
                    cmd = New OleDbCommand("update labex_expln set lab_bookmarked=yes where labind=" & intlabindno, con)
                    cmd.ExecuteNonQuery()
                ElseIf gstrlabprofile = "DefaultProfile" Then
                    cmd = New OleDbCommand("update labex_expln set lab_bookmarked=yes where labind=" & intlabindno, con)
                    cmd.ExecuteNonQuery()
                ElseIf gstrlabprofile <> "" Then
                    tmpprofindex = fetch_profindex()
                    cmd = New OleDbCommand("update lab_conf set lab_bookmarked=yes where labind=" & intlabindno & " and profind=" & tmpprofindex, con)
                    cmd.ExecuteNonQuery()
                End If
                update_nodefont_afterbookmark("bk")
            ElseIf mnubookmarklab.Text = "Bookmark all labs" Then
                update_tablefor_bookmarked_section()
            ElseIf mnubookmarklab.Text = "Clear all bookmarks" Then
                update_tablefor_clearedbookmarked_section()
            End If
        Else
            MsgBox("Please close Lab Configuration window")
        End If
    End Sub
    ''' <summary>
    ''' Updates the node named strnodelabname after a single-lab action. "cl" gives it a regular
    ''' font, "bk" a bold one, and "re" black text with the not-attempted tooltip. Colour is
    ''' untouched for "cl" and "bk", and the font is untouched for "re".
    ''' </summary>
    Private Sub update_nodefont_afterbookmark(ByVal strtmpstat As String)
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim tmp$ = ""
        Dim intlabind As Integer = 0
        Dim nnode As TreeNode
        For Each ntreenode1 In trlabexercise.Nodes
            For Each nnode In ntreenode1.Nodes
                tmp$ = nnode.Text
                tmp$ = Trim(tmp$)
                If tmp$ = strnodelabname Then
                    If strtmpstat = "cl" Then
                        nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    ElseIf strtmpstat = "bk" Then
                        trlabexercise.BeginUpdate()
                        nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold)
                        trlabexercise.EndUpdate()
                    ElseIf strtmpstat = "re" Then
                        nnode.ForeColor = Color.Black
                        nnode.ToolTipText = "Lab not attempted"
                    End If
                    nnode.Expand()
                    ' Clearing the selection leaves no lab highlighted, as the full restyling
                    ' routines do.
                    If nnode.IsSelected = True Then
                        trlabexercise.SelectedNode = Nothing
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Clears the bookmark of every lab under the section named by strparentnode, in labex_expln or
    ''' in the profile's lab_conf rows, and gives each node a regular font. fetch_profindex runs a
    ''' query again for each lab.
    ''' </summary>
    Private Sub update_tablefor_clearedbookmarked_section()
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim strlabname As String = ""
        Dim intlabind As Integer = 0
        Dim cmd As OleDbCommand
        Dim tmpprofindex As Integer
        Dim nnode As TreeNode
        For Each ntreenode1 In trlabexercise.Nodes
            If Trim(ntreenode1.Text) = Trim(strparentnode) Then
                strsectioname = ntreenode1.Text
                strsectioname = Trim(strsectioname)
                For Each nnode In ntreenode1.Nodes
                    strlabname = nnode.Text
                    strlabname = Trim(strlabname)
                    intlabind = fetch_labindexfor_labname(strlabname)
                    If gstrlabprofile = "" Then
                        cmd = New OleDbCommand("update labex_expln set lab_bookmarked=no where labind=" & intlabind, con)
                        cmd.ExecuteNonQuery()
                    ElseIf gstrlabprofile = "DefaultProfile" Then
                        cmd = New OleDbCommand("update labex_expln set lab_bookmarked=no where labind=" & intlabind, con)
                        cmd.ExecuteNonQuery()
                    ElseIf gstrlabprofile <> "" Then
                        tmpprofindex = fetch_profindex()
                        cmd = New OleDbCommand("update lab_conf set lab_bookmarked=no where labind=" & intlabind & " and profind=" & tmpprofindex, con)
                        cmd.ExecuteNonQuery()
                    End If
                    nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    ' The section is expanded so the changed labs are visible.
                    ntreenode1.Expand()
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs on every activation. It restyles the loaded lab's node, then the previous lab's node,
    ''' and, once after a profile was loaded (gblnloadprof), the whole tree for that profile. The
    ''' flag is cleared after the full pass, so later activations restyle only the two labs.
    ''' </summary>
    Private Sub proctochange_forecolorof_particularnode()
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim tmp$ = ""
        Dim tmplastattemp As String
        Dim nnode As TreeNode
        ' Skipped when no lab is loaded (lab_ind 0) or lab_name is empty.
        If lab_ind <> 0 And lab_name <> "" Then
            ' The node is found by lab_ind, as its state is read: a right-click moves lab_name to
            ' the clicked lab while lab_ind stays on the loaded one.
            Dim strlabname As String = Trim(fetch_labname_forlabindex(lab_ind))
            For Each ntreenode1 In trlabexercise.Nodes
                tmp$ = ntreenode1.Text
                tmp$ = Trim(tmp$)
                For Each nnode In ntreenode1.Nodes
                    strsectioname = nnode.Text
                    strsectioname = Trim(strsectioname)
                    If strsectioname = strlabname Then
                        tmplastattemp = check_lab_attempted(lab_ind)
                        If tmplastattemp = "lc" Then
                            nnode.ForeColor = Color.LightGreen
                            nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                            nnode.ToolTipText = "Lab has been completed"
                        ElseIf tmplastattemp = "la" Then
                            nnode.ToolTipText = "Lab attempted but not completed"
                            nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                            nnode.ForeColor = Color.Orange
                        ElseIf tmplastattemp = "lna" Then
                            nnode.ForeColor = Color.Black
                            nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                            nnode.ToolTipText = "Lab not attempted"
                        End If
                        If check_lab_bookmarked(lab_ind) = True Then
                            trlabexercise.BeginUpdate()
                            nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold)
                            nnode.ToolTipText = "Lab bookmarked"
                            trlabexercise.EndUpdate()
                        End If
                        If gstrlabprofile <> "" Then
                            If gstrlabprofile <> "DefaultProfile" Then
                                If check_labenabled(lab_ind) = False Then
                                    ''labs are disabled
                                    trlabexercise.BeginUpdate()
                                    nnode.ForeColor = Color.DarkGray
                                    nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                    nnode.ToolTipText = "Lab has been disabled"
                                    trlabexercise.EndUpdate()
                                End If
                            End If
                        End If
                        nnode.Expand()
                        If nnode.IsSelected = True Then
                            trlabexercise.SelectedNode = Nothing
                        End If
                        Exit For
                    End If
                Next
            Next
        End If
        proctochange_forcolorof_previousnode()
        ' With no profile, neither full pass runs even if gblnloadprof is set. "DefaultProfile"
        ' takes the pass that skips the disabled-lab checks.
        If gstrlabprofile <> "" Then
            If gstrlabprofile <> "DefaultProfile" Then
                If gblnloadprof = True Then
                    proctochecklabenabled_foralllabs()
                    gblnloadprof = False
                End If
            Else
                If gblnloadprof = True Then
                    proctochecklabenabled_fordefprofile()
                    gblnloadprof = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Full restyle for a named profile. Each lab node gets its status colour, bold if bookmarked,
    ''' and gray if the profile has no lab_conf row for it; sections whose labs are all disabled are
    ''' then grayed and tagged. Each node is reached through SelectedNode, so afterwards the tree is
    ''' collapsed and the lab in strnodelabname, or else lab_name, is brought back into view.
    ''' </summary>
    Private Sub proctochecklabenabled_foralllabs()
        Me.Cursor = Cursors.WaitCursor
        Dim tmpntrcoll As TreeNodeCollection
        Dim ntreenode1 As TreeNode
        Dim tmp$ = ""
        Dim intlabind As Integer
        Dim tmplastattempt As String
        Dim nnode As TreeNode
        tmpntrcoll = trlabexercise.Nodes
        For Each ntreenode1 In trlabexercise.Nodes
            For Each nnode In ntreenode1.Nodes
                tmp$ = nnode.Text
                tmp$ = Trim(tmp$)
                ' Selecting the node makes it the target of the SelectedNode writes below;
                ' ShowNodeToolTips is turned on so the tooltips set here appear.
                trlabexercise.SelectedNode = nnode
                trlabexercise.ShowNodeToolTips = True
                intlabind = fetch_labindexfor_labname(tmp)
                tmplastattempt = check_lab_attempted(intlabind)

                If tmplastattempt = "lc" Then
                    trlabexercise.SelectedNode.ForeColor = Color.LightGreen
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab has been completed"
                ElseIf tmplastattempt = "la" Then
                    trlabexercise.SelectedNode.ToolTipText = "Lab attempted but not completed"
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ForeColor = Color.Orange
                ElseIf tmplastattempt = "lna" Then
                    trlabexercise.SelectedNode.ForeColor = Color.Black
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab not attempted"
                End If
                If check_lab_bookmarked(intlabind) = True Then
                    trlabexercise.BeginUpdate()
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold)
                    trlabexercise.SelectedNode.ToolTipText = "Lab bookmarked"
                    trlabexercise.EndUpdate()
                End If
                ' Runs for every lab whatever its status, so a disabled lab ends DarkGray with a
                ' regular font even if it is completed or bookmarked.
                If check_labenabled(intlabind) = False Then
                    ''labs are disabled
                    trlabexercise.BeginUpdate()
                    trlabexercise.SelectedNode.ForeColor = Color.DarkGray
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab has been disabled"
                    trlabexercise.EndUpdate()
                End If

            Next
        Next
        ' Sections are checked after all labs, by re-reading labs-sim.txt and querying lab_conf
        ' again for each lab.
        proctocheck_labsenabledinsection()
        Me.Cursor = Cursors.Default
        trlabexercise.CollapseAll()
        Dim strlabname As String = ""
        For Each ntreenode1 In tmpntrcoll
            For Each node1 As TreeNode In ntreenode1.Nodes
                ' lab_name is overwritten with the right-clicked lab whenever there is one, so the
                ' lab brought back into view is the last one right-clicked.
                If strnodelabname <> "" Then
                    lab_name = strnodelabname
                End If
                strlabname = node1.Text
                strlabname = Trim(strlabname)
                If (Trim(strlabname) = Trim(lab_name)) Then
                    ' Selecting the lab scrolls and expands its section into view; the selection
                    ' is then cleared so no lab stays highlighted, leaving just that section open.
                    trlabexercise.SelectedNode = node1
                    trlabexercise.SelectedNode.Expand()
                    If trlabexercise.SelectedNode.IsSelected = True Then
                        trlabexercise.SelectedNode = Nothing
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Full restyle for "DefaultProfile": each lab gets its status colour and bookmark font from
    ''' labex_expln, with no disabled check. Every section then loses its disabled mark, since the
    ''' default profile disables nothing.
    ''' </summary>
    Private Sub proctochecklabenabled_fordefprofile()
        Dim tmpntrcoll As TreeNodeCollection
        Dim ntreenode1 As TreeNode
        Dim tmp$ = ""
        Dim intlabind As Integer
        Dim tmplastattempt As String
        Dim nnode As TreeNode
        tmpntrcoll = trlabexercise.Nodes
        For Each ntreenode1 In tmpntrcoll
            For Each nnode In ntreenode1.Nodes
                tmp$ = nnode.Text
                tmp$ = Trim(tmp$)
                trlabexercise.SelectedNode = nnode
                trlabexercise.ShowNodeToolTips = True
                intlabind = fetch_labindexfor_labname(tmp)
                tmplastattempt = check_lab_attempted(intlabind)

                If tmplastattempt = "lc" Then
                    trlabexercise.SelectedNode.ForeColor = Color.LightGreen
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab has been completed"
                ElseIf tmplastattempt = "la" Then
                    trlabexercise.SelectedNode.ToolTipText = "Lab attempted but not completed"
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ForeColor = Color.Orange
                ElseIf tmplastattempt = "lna" Then
                    trlabexercise.SelectedNode.ForeColor = Color.Black
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab not attempted"
                End If

                If check_lab_bookmarked(intlabind) = True Then
                    trlabexercise.BeginUpdate()
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold)
                    trlabexercise.SelectedNode.ToolTipText = "Lab bookmarked"
                    trlabexercise.EndUpdate()
                End If
            Next
        Next
        proctocheck_labsenabledinsection_defprofile()
        trlabexercise.CollapseAll()
        Dim strlabname As String = ""
        For Each ntreenode1 In tmpntrcoll
            For Each node1 As TreeNode In ntreenode1.Nodes
                If strnodelabname <> "" Then
                    lab_name = strnodelabname
                End If
                strlabname = node1.Text
                strlabname = Trim(strlabname)
                If (Trim(strlabname) = Trim(lab_name)) Then
                    trlabexercise.SelectedNode = node1
                    trlabexercise.SelectedNode.Expand()
                    If trlabexercise.SelectedNode.IsSelected = True Then
                        trlabexercise.SelectedNode = Nothing
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Restyles the node of gintprevlabind, the lab loaded before the current one, from its
    ''' database state; it runs after a load and on each activation. Later steps override earlier
    ''' ones: a completed, bookmarked lab ends LightGreen and bold with tooltip "Lab bookmarked". If
    ''' a named profile also disables it, it ends DarkGray and regular with "Lab has been disabled".
    ''' A status of "" leaves colour and tooltip unchanged.
    ''' </summary>
    Private Sub proctochange_forcolorof_previousnode()
        Dim tmplabind As Integer
        Dim gstrprevlabname1 As String = ""
        Dim tmptreenode As TreeNode
        Dim tmpsectionname As String = ""
        Dim tmplabname As String = ""
        Dim tmplastattempted As String
        Dim nodeitem As TreeNode
        If gintprevlabind <> 0 Then
            tmplabind = gintprevlabind
            If tmplabind > 0 And tmplabind <> 0 Then
                gstrprevlabname1 = fetch_labname_forlabindex(tmplabind)
                gstrprevlabname1 = Trim(gstrprevlabname1)
                For Each tmptreenode In trlabexercise.Nodes
                    For Each nodeitem In tmptreenode.Nodes
                        tmplabname$ = nodeitem.Text
                        tmplabname$ = Trim(tmplabname$)
                        If tmplabname = gstrprevlabname1 Then
                            tmplastattempted = check_lab_attempted(tmplabind)
                            If tmplastattempted = "lc" Then
                                nodeitem.ForeColor = Color.LightGreen
                                nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                nodeitem.ToolTipText = "Lab has been completed"
                            ElseIf tmplastattempted = "la" Then
                                nodeitem.ToolTipText = "Lab attempted but not completed"
                                nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                nodeitem.ForeColor = Color.Orange
                            ElseIf tmplastattempted = "lna" Then
                                nodeitem.ForeColor = Color.Black
                                nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                nodeitem.ToolTipText = "Lab not attempted"
                            End If
                            If check_lab_bookmarked(tmplabind) = True Then
                                trlabexercise.BeginUpdate()
                                nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold)
                                nodeitem.ToolTipText = "Lab bookmarked"
                                trlabexercise.EndUpdate()
                            End If
                            If gstrlabprofile <> "" Then
                                If gstrlabprofile <> "DefaultProfile" Then
                                    If check_labenabled(tmplabind) = False Then
                                        ''labs are disabled
                                        trlabexercise.BeginUpdate()
                                        nodeitem.ForeColor = Color.DarkGray
                                        nodeitem.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                                        nodeitem.ToolTipText = "Lab has been disabled"
                                        trlabexercise.EndUpdate()
                                    End If
                                End If
                            End If
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of update_tablefor_clearedbookmarked_section: sets the bookmark for every lab of the
    ''' strparentnode section and makes each node bold.
    ''' </summary>
    Private Sub update_tablefor_bookmarked_section()
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim strlabname As String = ""
        Dim intlabind As Integer = 0
        Dim cmd As OleDbCommand
        Dim tmpprofindex As Integer
        Dim nnode As TreeNode
        For Each ntreenode1 In trlabexercise.Nodes
            If Trim(ntreenode1.Text) = Trim(strparentnode) Then
                strsectioname = ntreenode1.Text
                strsectioname = Trim(strsectioname)
                For Each nnode In ntreenode1.Nodes
                    strlabname = nnode.Text
                    strlabname = Trim(strlabname)
                    intlabind = fetch_labindexfor_labname(strlabname)
                    If gstrlabprofile = "" Then
                        cmd = New OleDbCommand("update labex_expln set lab_bookmarked=yes where labind=" & intlabind, con)
                        cmd.ExecuteNonQuery()
                    ElseIf gstrlabprofile = "DefaultProfile" Then
                        cmd = New OleDbCommand("update labex_expln set lab_bookmarked=yes where labind=" & intlabind, con)
                        cmd.ExecuteNonQuery()
                    ElseIf gstrlabprofile <> "" Then
                        tmpprofindex = fetch_profindex()
                        cmd = New OleDbCommand("update lab_conf set lab_bookmarked=yes where labind=" & intlabind & " and profind=" & tmpprofindex, con)
                        cmd.ExecuteNonQuery()
                    End If

                    trlabexercise.BeginUpdate()
                    nnode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold)
                    trlabexercise.EndUpdate()
                    ntreenode1.Expand()
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Full restyle used at load and after bookmarks are cleared or all labs reset. Unlike the
    ''' per-profile passes, it does not touch section nodes, so each section's disabled tag stays as
    ''' the last profile pass left it.
    ''' </summary>
    Private Sub procto_changeforecolor_oftreenode()
        Dim tmpntrcoll As TreeNodeCollection
        Dim ntreenode1 As TreeNode
        Dim tmp$ = ""
        Dim intlabind As Integer
        Dim tmplastattempted As String
        Dim nnode As TreeNode
        tmpntrcoll = trlabexercise.Nodes
        For Each ntreenode1 In tmpntrcoll
            For Each nnode In ntreenode1.Nodes
                tmp$ = nnode.Text
                tmp$ = Trim(tmp$)
                trlabexercise.SelectedNode = nnode
                trlabexercise.ShowNodeToolTips = True
                intlabind = fetch_labindexfor_labname(tmp)
                tmplastattempted = check_lab_attempted(intlabind)
                If tmplastattempted = "lc" Then
                    trlabexercise.SelectedNode.ForeColor = Color.LightGreen
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab has been completed"
                ElseIf tmplastattempted = "la" Then
                    trlabexercise.SelectedNode.ToolTipText = "Lab attempted but not completed"
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ForeColor = Color.Orange
                ElseIf tmplastattempted = "lna" Then
                    trlabexercise.SelectedNode.ForeColor = Color.Black
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab not attempted"
                End If
                If check_lab_bookmarked(intlabind) = True Then
                    trlabexercise.BeginUpdate()
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Bold)
                    trlabexercise.SelectedNode.ToolTipText = "Lab bookmarked"
                    trlabexercise.EndUpdate()
                End If
                If gstrlabprofile <> "" Then
                    If gstrlabprofile <> "DefaultProfile" Then
                        If check_labenabled(intlabind) = False Then
                            ''labs are disabled
                            trlabexercise.BeginUpdate()
                            trlabexercise.SelectedNode.ForeColor = Color.DarkGray
                            trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10.0, FontStyle.Regular)
                            trlabexercise.SelectedNode.ToolTipText = "Lab has been disabled"
                            trlabexercise.EndUpdate()
                        End If
                    End If
                End If
            Next
        Next
        ' Collapses what the per-node selections opened, then reopens only the section of the
        ' right-clicked or current lab.
        trlabexercise.CollapseAll()
        Dim strlabname As String = ""
        For Each ntreenode1 In tmpntrcoll
            For Each node1 As TreeNode In ntreenode1.Nodes
                If strnodelabname <> "" Then
                    lab_name = strnodelabname
                End If
                strlabname = node1.Text
                strlabname = Trim(strlabname)
                If (Trim(strlabname) = Trim(lab_name)) Then
                    trlabexercise.SelectedNode = node1
                    trlabexercise.SelectedNode.Expand()
                    If trlabexercise.SelectedNode.IsSelected = True Then
                        trlabexercise.SelectedNode = Nothing
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Reads lab_bookmarked for a lab index from labex_expln, or from the current profile's
    ''' lab_conf row; no row means not bookmarked.
    ''' </summary>
    Private Function check_lab_bookmarked(ByVal intlabind As Integer) As Boolean
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim blnislabbookmarked As Boolean
        Dim strtmpcmd As String = ""
        If gstrlabprofile = "" Then
            strtmpcmd$ = "select * from labex_expln where labind=" & intlabind
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strtmpcmd$ = "select * from labex_expln where labind=" & intlabind
        ElseIf gstrlabprofile <> "" Then
            Dim tmpprof As Integer
            tmpprof = fetch_profindex()
            strtmpcmd$ = "select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprof
        End If
        cmd = New OleDbCommand(strtmpcmd$, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            blnislabbookmarked = CBool(dr("lab_bookmarked"))
        End If
        dr.Close()
        If blnislabbookmarked = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' A lab is enabled for the current profile exactly when lab_conf has a row for it and the
    ''' profile's profind; the row's contents are not read. It does not test gstrlabprofile itself,
    ''' so callers check for a named profile first.
    ''' </summary>
    Private Function check_labenabled(ByVal intlabind As Integer) As Boolean
        Dim blnlabenabled As Boolean
        Dim tmpprofindex As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        tmpprofindex = fetch_profindex()
        cmd = New OleDbCommand("select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprofindex, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            blnlabenabled = True
        Else
            blnlabenabled = False
        End If
        dr.Close()
        Return blnlabenabled
    End Function
    ''' <summary>
    ''' Looks up the profind of the profile named in gstrlabprofile in lab_profconfig; an unknown
    ''' name leaves 0. Declared without a return type, it returns Object, and callers convert it
    ''' implicitly. Every lab_conf query calls it, adding one query each time.
    ''' </summary>
    Private Function fetch_profindex()
        Dim tmpprofindex As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cmd = New OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmd.Parameters.AddWithValue("@profname", If(gstrlabprofile, ""))
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            tmpprofindex = CInt(dr("profind"))
        End If
        dr.Close()
        Return tmpprofindex
    End Function
    ''' <summary>
    ''' Per-lab view flag from the lab_config table, defaulting to True when the lab has no row;
    ''' checkviewlabenabled reads the per-profile flag instead.
    ''' </summary>
    Private Function check_viewlabenabled(ByVal intlabind As Integer) As Boolean
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim blnequaltoexactverdef As Boolean
        cmd = New OleDbCommand("select * from lab_config where labind=" & intlabind, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            blnequaltoexactverdef = CBool(dr("viewlab"))
        Else
            blnequaltoexactverdef = True
        End If
        dr.Close()
        Return blnequaltoexactverdef
    End Function
    ''' <summary>
    ''' Turns the two flags into a status code. Both set gives "lc" (LightGreen), last_attempted
    ''' alone gives "la" (Orange), and neither gives "lna" (Black). Completed without last_attempted
    ''' returns "", and callers then leave the node's colour alone. A missing row reads as neither
    ''' flag and returns "lna".
    ''' </summary>
    Private Function check_lab_attempted(ByVal intlabind As Integer) As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim blnislastattempted, blnislabcompleted As Boolean
        Dim tmplabcompstat$
        Dim strtmpcmd As String = ""
        tmplabcompstat$ = ""
        If gstrlabprofile = "" Then
            strtmpcmd$ = "select * from labex_expln where labind=" & intlabind
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strtmpcmd$ = "select * from labex_expln where labind=" & intlabind
        ElseIf gstrlabprofile <> "" Then
            Dim tmpprof As Integer
            tmpprof = fetch_profindex()
            strtmpcmd$ = "select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprof
        End If
        cmd = New OleDbCommand(strtmpcmd$, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            blnislastattempted = CBool(dr("last_attempted"))
            blnislabcompleted = CBool(dr("lab_completed"))
        End If
        dr.Close()
        If blnislastattempted = True And blnislabcompleted = True Then
            tmplabcompstat = "lc"
        ElseIf blnislastattempted = True And blnislabcompleted = False Then
            tmplabcompstat = "la"
        ElseIf blnislastattempted = False And blnislabcompleted = False Then
            tmplabcompstat = "lna"
        End If
        Return tmplabcompstat
    End Function
    ''' <summary>
    ''' Runs when the File menu is clicked and enables its items. "Reset all" needs at least one lab
    ''' with last_attempted, and viewing or clearing all bookmarks needs at least one bookmark, both
    ''' in the current profile's table.
    ''' </summary>
    Private Sub mnufile_Click(sender As Object, e As EventArgs) Handles mnufile.Click
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim blnislablocked As Boolean
        Dim blnislabbookmarked As Boolean
        Dim strtmpcmd As String = ""
        Dim tmpprofindex As Integer
        If gstrlabprofile = "" Then
            strtmpcmd$ = "select * from labex_expln"
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strtmpcmd$ = "select * from labex_expln"
        ElseIf gstrlabprofile <> "" Then
            tmpprofindex = fetch_profindex()
            strtmpcmd$ = "select * from lab_conf where profind=" & tmpprofindex
        End If
        cmd = New OleDbCommand(strtmpcmd$, con)
        dr = cmd.ExecuteReader
        ' Stops at the first flagged row; if none is flagged the variable ends False, as it also
        ' does for an empty table.
        Do While dr.Read()
            blnislablocked = CBool(dr("last_attempted"))
            If blnislablocked = True Then
                Exit Do
            End If
        Loop
        dr.Close()
        If gstrlabprofile = "" Then
            strtmpcmd$ = "select * from labex_expln"
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strtmpcmd$ = "select * from labex_expln"
        ElseIf gstrlabprofile <> "" Then
            tmpprofindex = fetch_profindex()
            strtmpcmd$ = "select * from lab_conf where profind=" & tmpprofindex
        End If
        cmd = New OleDbCommand(strtmpcmd$, con)
        dr = cmd.ExecuteReader
        Do While dr.Read()
            blnislabbookmarked = CBool(dr("lab_bookmarked"))
            If blnislabbookmarked = True Then
                Exit Do
            End If
        Loop
        dr.Close()
        If blnislablocked = True Then
            mnuresetalllabs.Enabled = True
        Else
            mnuresetalllabs.Enabled = False
        End If
        If blnislabbookmarked = True Then
            mnuviewbookmarklabs.Enabled = True
            mnuclearallbookmarks.Enabled = True
        Else
            mnuviewbookmarklabs.Enabled = False
            mnuclearallbookmarks.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Shows bookmarks by font alone. Every lab node is set bold or regular in the tree's own font,
    ''' and only sections holding a bold lab are expanded. Colours and tooltips are left unchanged.
    ''' </summary>
    Private Sub mnuviewbookmarklabs_Click(sender As Object, e As EventArgs) Handles mnuviewbookmarklabs.Click
        If blnconfiglabopen = False Then
            Dim tmpntrcoll As TreeNodeCollection
            Dim ntreenode1 As TreeNode
            Dim tmp$ = ""
            Dim intlabind As Integer
            Dim nnode As TreeNode
            tmpntrcoll = trlabexercise.Nodes
            trlabexercise.CollapseAll()
            For Each ntreenode1 In tmpntrcoll
                For Each nnode In ntreenode1.Nodes
                    tmp$ = nnode.Text
                    tmp$ = Trim(tmp$)
                    trlabexercise.SelectedNode = nnode
                    trlabexercise.ShowNodeToolTips = True
                    intlabind = fetch_labindexfor_labname(tmp)
                    If check_lab_bookmarked(intlabind) = True Then
                        trlabexercise.SelectedNode.NodeFont = New Font(trlabexercise.Font, FontStyle.Bold)
                    Else
                        trlabexercise.SelectedNode.NodeFont = New Font(trlabexercise.Font, FontStyle.Regular)
                    End If
                Next
            Next
            trlabexercise.CollapseAll()
            For Each ntreenode1 In tmpntrcoll
                For Each tmpnode As TreeNode In ntreenode1.Nodes
                    ' The first pass assigned NodeFont to every lab node, so it is never Nothing
                    ' here; the comparison is against plain Bold, the only non-regular style that
                    ' pass sets.
                    If tmpnode.NodeFont.Style = FontStyle.Bold Then
                        ntreenode1.Expand()
                        Exit For
                    End If
                Next
            Next
        Else
            MsgBox("Please close Lab Configuration window")
        End If
    End Sub
    ''' <summary>
    ''' Clears all bookmarks with one update, in labex_expln or in the profile's lab_conf rows, then
    ''' repaints the whole tree from the database.
    ''' </summary>
    Private Sub mnuclearallbookmarks_Click(sender As Object, e As EventArgs) Handles mnuclearallbookmarks.Click
        If blnconfiglabopen = False Then
            Dim cmd As OleDbCommand
            Dim tmpprofindex As Integer
            If gstrlabprofile = "" Then
                cmd = New OleDbCommand("update labex_expln set lab_bookmarked=no", con)
                cmd.ExecuteNonQuery()
            ElseIf gstrlabprofile = "DefaultProfile" Then
                cmd = New OleDbCommand("update labex_expln set lab_bookmarked=no", con)
                cmd.ExecuteNonQuery()
            ElseIf gstrlabprofile <> "" Then
                tmpprofindex = fetch_profindex()
                cmd = New OleDbCommand("update lab_conf set lab_bookmarked=no where profind=" & tmpprofindex, con)
                cmd.ExecuteNonQuery()
            End If
            procto_changeforecolor_oftreenode()
        Else
            MsgBox("Please close Lab Configuration window")
        End If
    End Sub
    ''' <summary>
    ''' Resets every lab after confirmation and repaints the tree; it is blocked while the
    ''' configuration window is open.
    ''' </summary>
    Private Sub mnuresetalllabs_Click(sender As Object, e As EventArgs) Handles mnuresetalllabs.Click
        If blnconfiglabopen = False Then
            If MsgBox("Do you want to reset all the labs?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Config files are deleted before the rows are reset, because deletion reads
            ' lab_conf_filename and the labex_expln reset overwrites it with 'UA'.
            proctodelete_configfiles()
            proctoresetall_labsforprofile()
            ' After a full reset no lab counts as loaded, so the next load saves no answers and
            ' Activated restyles nothing until a lab is loaded.
            lab_ind = 0
            procto_changeforecolor_oftreenode()
            delete_tableentry()
            del_cptable_entry()
            delete_wirelesstabledet()
        Else
            MsgBox("Please close Lab Configuration window")
        End If
    End Sub
    ''' <summary>
    ''' Clears last_attempted and lab_completed for all labs, which makes check_lab_attempted report
    ''' "lna". labex_expln also gets lab_conf_filename 'UA'; the lab_conf update leaves the file
    ''' name as it is.
    ''' </summary>
    Private Sub proctoresetall_labsforprofile()
        Dim cmd As OleDbCommand
        Dim tmpprofindex As Integer
        If gstrlabprofile = "" Then
            cmd = New OleDbCommand("update labex_expln set last_attempted=no ,lab_completed=no,lab_conf_filename='UA'", con)
            cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmd = New OleDbCommand("update labex_expln set last_attempted=no ,lab_completed=no,lab_conf_filename='UA'", con)
            cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" Then
            tmpprofindex = fetch_profindex()
            cmd = New OleDbCommand("update lab_conf set last_attempted=no ,lab_completed = no where profind=" & tmpprofindex, con)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Deletes, from the lab_conf folder, the file named by each row of the current table. A null
    ''' name is read as "UA", and a name whose file is absent is skipped.
    ''' </summary>
    Private Sub proctodelete_configfiles()
        Dim labconfile As String
        Dim tmpfield As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim strtmpcmd As String = ""
        Dim tmpprofindex As Integer
        If gstrlabprofile = "" Then
            strtmpcmd$ = "select * from labex_expln"
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strtmpcmd$ = "select * from labex_expln"
        ElseIf gstrlabprofile <> "" Then
            tmpprofindex = fetch_profindex()
            strtmpcmd$ = "select * from lab_conf where profind=" & tmpprofindex
        End If
        cmd = New OleDbCommand(strtmpcmd$, con)
        dr = cmd.ExecuteReader
        Do While dr.Read()
            ' IIf evaluates both arguments before choosing; neither has side effects here.
            tmpfield$ = CStr(IIf(IsDBNull(dr("lab_conf_filename")), "UA", dr("lab_conf_filename")))
            labconfile = App_path() & "\lab_conf\" & tmpfield$
            If File.Exists(labconfile) Then
                File.Delete(labconfile)
            End If
        Loop
        dr.Close()
    End Sub
    ''' <summary>
    ''' Single-lab reset: after confirmation, it deletes the lab's config file while the name is
    ''' still stored, resets its row, and removes its entries through delete_labtype_entries. If
    ''' this is the loaded lab and a window was opened, it reopens the window. The section text
    ''' instead resets every lab of strparentnode.
    ''' </summary>
    Private Sub mnuresetlabs_Click(sender As Object, e As EventArgs) Handles mnuresetlabs.Click
        If blnconfiglabopen = False Then
            If mnuresetlabs.Text = "Reset the lab to default values" Then
                Dim tmplabind As Integer
                tmplabind = fetch_labindexfor_labname(strnodelabname)
                If MsgBox("Do you want to reset this lab?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Me.Cursor = Cursors.Default
                Else
                    fetchconfig_filename_delete(tmplabind)
                    update_tablefor_resetlabs(tmplabind)
                    delete_labtype_entries(tmplabind)
                    ' Only the loaded lab's window is rebuilt; resetting any other lab leaves open
                    ' windows alone.
                    If tmplabind = lab_ind And frm_load_labs = True Then
                        procto_resetlabtodefvalues()
                    End If
                    update_nodefont_afterbookmark("re")
                End If
            ElseIf mnuresetlabs.Text = "Reset all labs" Then
                If MsgBox("Do you want to reset all labs in this section ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                proctoreset_labsinsection()
            End If
        Else
            MsgBox("Please close the Lab Configuration window ")
        End If
    End Sub
    ''' <summary>
    ''' Besides clearing the status flags and pointing the file name at 'UA', it sets lab_reset.
    ''' mnuloadlab_Click later clears lab_reset on every labex_expln row.
    ''' </summary>
    Private Sub update_tablefor_resetlabs(ByVal intlabind As Integer)
        Dim cmd As OleDbCommand
        Dim tmpprofindex As Integer
        If gstrlabprofile = "" Then
            cmd = New OleDbCommand("update labex_expln set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='UA' where labind=" & intlabind, con)
            cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmd = New OleDbCommand("update labex_expln set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='UA' where labind=" & intlabind, con)
            cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" Then
            tmpprofindex = fetch_profindex()
            cmd = New OleDbCommand("update lab_conf set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='UA' where labind=" & intlabind & " and profind=" & tmpprofindex, con)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the file in the lab_conf folder named by the lab's row; a null name is read as "UA".
    ''' With no row, the name stays empty and the path ends in the folder itself. File.Exists
    ''' returns False for a folder, so nothing is deleted.
    ''' </summary>
    Private Sub fetchconfig_filename_delete(ByVal intlabind As Integer)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim labconffilename$ = ""
        Dim strcmd As String = ""
        Dim labfile As String
        Dim tmpprofindex As Integer
        If gstrlabprofile = "" Then
            strcmd$ = "select * from labex_expln where labind=" & intlabind
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strcmd$ = "select * from labex_expln where labind=" & intlabind
        ElseIf gstrlabprofile <> "" Then
            tmpprofindex = fetch_profindex()
            strcmd$ = "select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprofindex
        End If
        cmd = New OleDbCommand(strcmd$, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            labconffilename$ = CStr(IIf(IsDBNull(dr("lab_conf_filename")), "UA", dr("lab_conf_filename")))
        End If
        dr.Close()
        labfile$ = App_path() & "\lab_conf\" & labconffilename$
        If File.Exists(labfile) Then
            File.Delete(labfile)
        End If

    End Sub
    ''' <summary>
    ''' Disposes every open lab window, then opens the loaded lab again through procto_loadform on
    ''' the reset database state. Dispose without Close raises no FormClosing on those windows; only
    ''' frmwindows10labs is closed first.
    ''' </summary>
    Private Sub procto_resetlabtodefvalues()
        Try
            For Each openfrm In New ArrayList(Application.OpenForms)
                If openfrm.name = "frmlabsimulator" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmaccesspoint" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmwindows7features" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmconsole" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmntfs1" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmntfs2" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmntfs3" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmntfs4" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmwindowsupdates" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmremotedesktop" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmuseraccountsettings" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmaccountlockoutpolicy" Then
                    openfrm.dispose()
                End If
                If openfrm.name = "frmwindows10labs" Then
                    openfrm.close()
                    openfrm.dispose()
                End If
                If openfrm.name = "frmlabsimulator1" Or openfrm.name = "frmconsole1" Or openfrm.name = "Frmcmdprompt" Or openfrm.name = "frmmobiledevicelab" Then
                    openfrm.dispose()
                End If
            Next
        Catch ex As Exception
        End Try
        ' lab_ind is the reset lab here, as mnuresetlabs_Click checked before calling.
        lab_type = functoret_labtype()
        procto_loadform()
        MsgBox("Lab has been reset to default values")
    End Sub
    ''' <summary>
    ''' Resets each lab of the strparentnode section in the same order as a single reset: config
    ''' file, then row, then labtype entries. Nodes turn black, but their tooltips and fonts stay,
    ''' and open lab windows are not reopened.
    ''' </summary>
    Private Sub proctoreset_labsinsection()
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim strlabname As String = ""
        Dim intlabindexno As Integer = 0
        Dim nnode As TreeNode
        For Each ntreenode1 In trlabexercise.Nodes
            If Trim(ntreenode1.Text) = Trim(strparentnode) Then
                strsectioname = ntreenode1.Text
                strsectioname = Trim(strsectioname)
                For Each nnode In ntreenode1.Nodes
                    strlabname = nnode.Text
                    strlabname = Trim(strlabname)
                    intlabindexno = fetch_labindexfor_labname(strlabname)
                    fetchconfig_filename_delete(intlabindexno)
                    proctoreset_labsinsection_forprofile(intlabindexno)
                    delete_labtype_entries(intlabindexno)
                    nnode.ForeColor = Color.Black
                    ntreenode1.Expand()
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same update as update_tablefor_resetlabs, applied to one lab of a section at a time.
    ''' </summary>
    Private Sub proctoreset_labsinsection_forprofile(ByVal intlabind As Integer)
        Dim cmd As OleDbCommand
        Dim tmpprofindex As Integer
        If gstrlabprofile = "" Then
            cmd = New OleDbCommand("update labex_expln set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='UA' where labind=" & intlabind, con)
            cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmd = New OleDbCommand("update labex_expln set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='UA' where labind=" & intlabind, con)
            cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" Then
            tmpprofindex = fetch_profindex()
            cmd = New OleDbCommand("update lab_conf set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='UA' where labind=" & intlabind & " and profind=" & tmpprofindex, con)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Saves the loaded lab's answers before moving the manual to the right-clicked lab.
    ''' </summary>
    Private Sub mnuviewlab_Click(sender As Object, e As EventArgs) Handles mnuviewlab.Click
        save_labanswers()
        view_labmanual()
    End Sub
    ''' <summary>
    ''' Opens the right-clicked lab. If a lab is already loaded and was not reset since, its answers
    ''' are saved and it becomes the previous lab to recolour. A reset lab is neither saved nor
    ''' recoloured; lab_reset is then cleared on every labex_expln row, as frmviewandloadlab does.
    ''' </summary>
    Private Sub mnuloadlab_Click(sender As Object, e As EventArgs) Handles mnuloadlab.Click
        Dim cmd As OleDbCommand
        If (blnconfiglabopen = False) Then
            Me.Cursor = Cursors.Default
            ' With no lab loaded (lab_ind 0), nothing is saved and gintprevlabind keeps its old
            ' value.
            If lab_ind <> 0 Then
                Dim blnisreset As Boolean
                blnisreset = checkfor_labreset()
                If blnisreset = False Then
                    save_labanswers()
                    gintprevlabind = lab_ind
                Else
                    gintprevlabind = 0
                    gstrprevlabname = ""
                    cmd = New OleDbCommand("update labex_expln set lab_reset=no", con)
                    cmd.ExecuteNonQuery()
                End If
            End If
            Try
                ' Same copy-then-close sweep as close_allopenedforms, over the lab window names;
                ' procto_loadform then opens a fresh window.
                For Each opnfrm In New ArrayList(Application.OpenForms)
                    If opnfrm.name = "frmlabsimulator" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmlabsimulator1" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmconsole1" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmaccesspoint" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmwindows7features" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmconsole" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmconsole1" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmntfs1" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmntfs2" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmntfs3" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmntfs4" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmwindowsupdates" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmremotedesktop" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmuseraccountsettings" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmaccountlockoutpolicy" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "Frmcmdprompt" Then

                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmmobiledevicelab" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                    If opnfrm.name = "frmwindows10labs" Then
                        opnfrm.close()
                        opnfrm.dispose()
                    End If
                Next
            Catch ex As Exception

            End Try
            ' view_labmanual uses lab_name, which the right-click set, so the manual moves to the
            ' lab being loaded.
            view_labmanual()
            proctochange_forecolorof_previousnode()
            ' functoret_labtype and procto_loadform use whatever lab_ind holds once
            ' fetchlabindexfromfile has run.
            fetchlabindexfromfile()
            lab_type = functoret_labtype()
            MsgBox("Lab has been loaded to the simulator")
            procto_loadform()
        Else
            MsgBox("Please close the Lab Configuration window")
        End If
    End Sub
    ''' <summary>
    ''' Reads column 9 of lab_ind's labex_expln row by position, so the column order must stay
    ''' fixed; with no row it returns False. It ignores gstrlabprofile and always reads labex_expln.
    ''' </summary>
    Private Function checkfor_labreset() As Boolean
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim result As Boolean
        cmd = New OleDbCommand("select * from labex_expln where labind=" & lab_ind, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            result = CBool(dr(9))
        End If
        dr.Close()
        If result = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Saves the loaded lab's answers and closes lab windows before the modal frmuserlogin opens;
    ''' "a" here and "e" in mnueditlabprof_Click are passed to its constructor.
    ''' </summary>
    Private Sub mnuaddlabprof_Click(sender As Object, e As EventArgs) Handles mnuaddlabprof.Click
        If blnconfiglabopen = False Then
            If lab_ind <> 0 Then
                save_labanswers()
            End If
            procto_closeforms()
            Dim frmuslogins As New frmuserlogin("a")
            frmuslogins.ShowDialog()
            frmuslogins.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
        Else
            MsgBox("Lab configuration module is already opened")
        End If
    End Sub
    Private Sub mnueditlabprof_Click(sender As Object, e As EventArgs) Handles mnueditlabprof.Click
        If blnconfiglabopen = False Then
            If lab_ind <> 0 Then
                save_labanswers()
            End If
            procto_closeforms()
            Dim frmuslogins As New frmuserlogin("e")
            frmuslogins.ShowDialog()
            frmuslogins.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
        Else
            MsgBox("Lab configuration module is already opened")
        End If
    End Sub
    ''' <summary>
    ''' Unlike the two handlers above, it does not check blnconfiglabopen.
    ''' </summary>
    Private Sub mnuselectprofiles_Click(sender As Object, e As EventArgs) Handles mnuselectprofiles.Click
        If lab_ind <> 0 Then
            save_labanswers()
        End If
        procto_closeforms()
        Dim frmselp As New frmselectprofiles
        frmselp.ShowDialog()
        frmselp.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub
    ''' <summary>
    ''' Re-reads labs-sim.txt to pair each section with its NumberOfLabs, then checks the current
    ''' section at every labname line, so a section of n labs is checked n times with the same
    ''' result.
    ''' </summary>
    Private Sub proctocheck_labsenabledinsection()
        Dim fname As String = ""
        Dim intlabind As Integer
        Dim linebuffer$
        Dim field(), newfield() As String
        Dim field1() As String
        Dim strsectionname As String = ""
        Dim labname As String = ""
        Dim intnumlabs, intindexnumber As Integer
        Dim tmpsectionname As String = ""
        Dim tmpintnumlabs As String = ""
        Dim intnumlabstocheck As Integer = 0
        linebuffer$ = ""
        fname$ = App_path() & "\" & "labs-sim.txt"
        If File.Exists(fname$) Then
            Dim fs As FileStream = New FileStream(fname$, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            Do While sr.Peek <> -1
                linebuffer$ = sr.ReadLine
                linebuffer$ = Trim(linebuffer$)
                field = Split(linebuffer$, "=")
                field(0) = Trim(field(0))
                If field(0) = "sectionname" Then
                    tmpsectionname$ = field(1)
                    tmpsectionname$ = Trim(tmpsectionname$)
                ElseIf field(0) = "NumberOfLabs" Then
                    tmpintnumlabs$ = field(1)
                    tmpintnumlabs$ = Trim(tmpintnumlabs$)
                    intnumlabstocheck = CInt(tmpintnumlabs$)
                ElseIf field(0) = "labindex" Then
                    intindexnumber = CInt(field(1))
                ElseIf field(0) = "labname" Then
                    ' Example: with NumberOfLabs=3 and all three labs disabled, the section turns
                    ' gray. With NumberOfLabs=2 but three labs listed, the tree holds two; both
                    ' disabled gives 2 = 2, and the section turns gray. If NumberOfLabs exceeds
                    ' the labs present, the count never matches and the section stays black.
                    check_labenabled_foreachsection(tmpsectionname$, intnumlabstocheck)
                End If
            Loop
            sr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Counts the lab nodes under the named section that the current profile disables and compares
    ''' the count with the expected number. If they are equal, the section turns DarkGray with Tag
    ''' "disabled", which blocks expanding it and jumping to it; otherwise the mark is removed.
    ''' </summary>
    Private Sub check_labenabled_foreachsection(ByVal tmpsecname As String, ByVal intnumlabs As Integer)
        Dim intlabind As Integer = 0
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim strlabname As String = ""
        Dim intlabindexnumber As Integer = 0
        Dim intdisabledlabs As Integer = 0
        Dim nnode As TreeNode
        For Each ntreenode1 In trlabexercise.Nodes
            If Trim(ntreenode1.Text) = Trim(tmpsecname) Then
                strsectioname = ntreenode1.Text
                strsectioname = Trim(strsectioname)
                For Each nnode In ntreenode1.Nodes
                    strlabname = nnode.Text
                    strlabname = Trim(strlabname)
                    intlabindexnumber = fetch_labindexfor_labname(strlabname)
                    If check_labenabled(intlabindexnumber) = False Then
                        intdisabledlabs = intdisabledlabs + 1
                    End If
                Next
                If intnumlabs = intdisabledlabs Then
                    ntreenode1.ForeColor = Color.DarkGray
                    ntreenode1.Tag = "disabled"
                    ntreenode1.ToolTipText = "This section labs are disabled"
                Else
                    ntreenode1.ForeColor = Color.Black
                    ntreenode1.Tag = ""
                    ntreenode1.ToolTipText = ""
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes the disabled mark from every section node.
    ''' </summary>
    Private Sub proctocheck_labsenabledinsection_defprofile()
        Dim ntreenode1 As TreeNode
        Dim strsectioname As String = ""
        Dim strlabname As String = ""
        Dim intlabindexnumber As Integer = 0
        Dim intdisabledlabs As Integer = 0
        For Each ntreenode1 In trlabexercise.Nodes
            ntreenode1.ForeColor = Color.Black
            ntreenode1.Tag = ""
            ntreenode1.ToolTipText = ""
        Next
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler; the wait cursor covers
    ''' procto_backuplabconf.
    ''' </summary>
    Private Sub mnubackuplabs_Click(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        procto_backuplabconf()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Has no Handles clause either; the wait cursor covers procto_restorebackup.
    ''' </summary>
    Private Sub mnurestorelabconf_Click(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        procto_restorebackup()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The two directions EncryptOrDecryptFile accepts; decrypt_pdffile passes ActionDecrypt.
    ''' </summary>
    Private Enum CryptoAction
        ActionEncrypt = 1
        ActionDecrypt = 2
    End Enum
End Class
