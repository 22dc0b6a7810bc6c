Imports System.IO
Imports System.Net
Imports System.Data.OleDb
Imports Microsoft.Win32
Public Class frmlabsimmain
    Private Sub checkforadobereader_toopenthemanual()
        Dim regkey, regkey1, kn As RegistryKey
        Dim counter As Integer = 0
        Dim RegSubKey As String = ""
        Dim gotit = False
        kn = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Adobe")
        If kn IsNot Nothing Then
            regkey1 = kn.OpenSubKey("Acrobat Reader")
            If regkey1 IsNot Nothing Then
                Dim tiles As String() = regkey1.GetSubKeyNames()
                For Each foldername As String In tiles
                    RegSubKey = foldername
                    regkey = regkey1.OpenSubKey(foldername & "\InstallPath", False)
                    Dim value As String
                    If regkey IsNot Nothing Then
                        value = regkey.GetValue("")
                        gotit = True
                        regkey.Close()
                    End If
                Next
                regkey1.Close()
                kn.Close()
            Else
                gotit = False
            End If
        Else
            gotit = False
        End If

        If gotit Then
            blnlabmanual = True
            Dim ob As New frmlabs
            ob.Show()
            Me.Hide()
        Else
            If checkforadobereader() = False Then
                MsgBox("Acrobat Reader is not installed")
                If MsgBox("Do you want to install?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    counter = Shell("explorer.exe http://get.adobe.com/reader/", AppWinStyle.NormalFocus, False)
                Else
                End If
            Else
                blnlabmanual = True
                Dim ob As New frmlabs
                ob.Show()
                Me.Hide()
            End If
        End If

    End Sub

    Private Function checkforadobereader() As Boolean
        Dim regkey, regkey1, kn As RegistryKey
        Dim counter As Integer = 0
        Dim RegSubKey As String = ""
        Dim gotit = False
        checkforadobereader = False
        kn = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Adobe")
        If kn IsNot Nothing Then
            regkey1 = kn.OpenSubKey("Adobe Acrobat")
            If regkey1 IsNot Nothing Then
                Dim tiles As String() = regkey1.GetSubKeyNames()
                For Each foldername As String In tiles
                    RegSubKey = foldername
                    regkey = regkey1.OpenSubKey(foldername & "\InstallPath", False)
                    Dim value As String
                    If regkey IsNot Nothing Then
                        value = regkey.GetValue("")
                        gotit = True
                        regkey.Close()
                    End If
                Next
                regkey1.Close()
                kn.Close()
            Else
                gotit = False
            End If
        Else
            gotit = False
        End If

        If gotit Then
            checkforadobereader = True

        Else

            checkforadobereader = False

        End If
    End Function

    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        Me.Close()
    End Sub

    Private Sub frmlabsimmain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        blnlabmanual = False

        gstrlabprofile = ""
        btnForceGarbageCollection()
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub
    Private Sub btnForceGarbageCollection()

        GC.Collect()


    End Sub

    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabout.Click

        Dim ob As New frmabout
        ob.Show()
        Return
    End Sub

    Private Sub mnudisclaimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudisclaimer.Click
        Dim helpfile As String = My.Application.Info.DirectoryPath & "\labsimhelp.chm"

        Help.ShowHelp(Me.ParentForm, helpfile, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnucont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucont.Click
        Dim helpfile As String = My.Application.Info.DirectoryPath & "\labsimhelp.chm"

        Help.ShowHelp(Me.ParentForm, helpfile, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnureg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnureg.Click
        Dim frm As New frmhelpregister
        frm.ShowDialog()
        frm.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    Private Sub mnulabexercises_Click(sender As Object, e As EventArgs) Handles mnulabexercises.Click
        checkforadobereader_toopenthemanual()
    End Sub
    Private Sub butlabmanual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butlabmanual.Click
        If blnlabmanual = False Then
            checkforadobereader_toopenthemanual()
        End If

    End Sub
    Private Sub change_adobe_registrysettings()
        Dim regkey, regkey1, kn As RegistryKey
        Dim counter As Integer = 0
        Dim RegSubKey As String = ""
        Dim gotit = False
        kn = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Adobe")
        If kn IsNot Nothing Then
            regkey1 = kn.OpenSubKey("Acrobat Reader")
            If regkey1 IsNot Nothing Then
                Dim tiles As String() = regkey1.GetSubKeyNames()
                For Each foldername As String In tiles
                    RegSubKey = foldername
                    regkey = regkey1.OpenSubKey(foldername & "\InstallPath", False)
                    Dim value As String = regkey.GetValue("")

                    gotit = True
                    regkey.Close()

                Next
                regkey1.Close()
                kn.Close()
            Else
                gotit = False
            End If
        Else
            gotit = False
        End If

        If gotit Then
            Dim reg As RegistryKey
            reg = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Adobe\Acrobat Reader\" & RegSubKey & "\Privileged", True)
            reg.SetValue("bProtectedMode", 0)
            reg.Close()

        End If


    End Sub
    Private Sub frmlabsimmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("update labex_expln set lab_reset=no ", con)
        cmd.ExecuteNonQuery()
        lbldate.Text = DateTime.Now.ToString("dddd, MMMM dd, yyyy")
        Timer1.Enabled = True

        TextBox1.SelectionStart = 0
        Timer1.Interval = 1000

        procto_deleteafile()
        gstrlabprofile = ""

    End Sub

    Private Sub RoundButton1_Click(sender As Object, e As EventArgs) Handles RoundButton1.Click

    End Sub
    Private Sub procto_deleteafile()
        Dim savedfolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\labsimulatorforA+"
        Dim InfFoldername As String

        InfFoldername = savedfolder

        If Directory.Exists(InfFoldername) Then
            Directory.Delete(InfFoldername, True)
        End If
    End Sub
    Private Sub mnucheckforupdates_Click(sender As Object, e As EventArgs) Handles mnucheckforupdates.Click
        Dim blnupdates As Boolean = False
        blnupdates = CheckExamEngineUpdates()

        If blnupdates = True Then
            Dim iresult As MsgBoxResult
            iresult = MsgBox("New version of A+ Labsimulator is available.Do you want to update now?", MsgBoxStyle.YesNo, "Updates Available")
            If iresult = MsgBoxResult.Yes Then
                Dim frmDownload As New frmdownload
                frmDownload.url = Trim(DwLink)
                frmDownload.ShowDialog()
                Dim blncancel As Boolean = frmDownload.DwCancel
                frmDownload.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
                Me.Hide()
                If blncancel = True Then
                    MsgBox("Download cancelled by user", MsgBoxStyle.Information, "Download Updates Cancelled")
                    Me.Show()
                    Exit Sub

                End If
                MsgBox("Closing the A+ Labsimulator for updation " & modroutsim.DownloadedFileLink, MsgBoxStyle.Information, "Closing Application")
                System.Diagnostics.Process.Start(Trim(modroutsim.DownloadedFileLink))
                End
            End If
        Else
            MsgBox("You have latest A+ Labsimulator", MsgBoxStyle.Information, "Check For Updates")
        End If
    End Sub
    Private Sub ShellandWait(ByVal ProcessPath As String)
        Try
            Dim P As New Process()
            P.StartInfo.FileName = ProcessPath
            P.Start()
            P.Close()
        Catch
            MessageBox.Show("Could not start process ", "Error")
        End Try
    End Sub

    Private Function CheckExamEngineUpdates() As Boolean

        Dim server_version As String
        Dim server_release As String
        Dim client_version As String

        Dim server_exname As String = ""
        Dim c As String = App_path() & "\netsims.xml"
        If File.Exists(c) Then
            File.Delete(c)
        End If
        Dim sourceUrl As String = System.Configuration.ConfigurationManager.AppSettings("UpdatesUrl")

        server_version = "" : server_release = "" : client_version = ""


        client_version = My.Application.Info.Version.ToString

        Try
            If (System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()) Then
                'here your code to execute when there is network connection such as using  webrequest
                If GetFile(sourceUrl, c) Then
                    Dim xml As New Xml.XmlDocument
                    xml.Load(c)

                    Dim nodes As Xml.XmlNodeList = xml.SelectNodes("product/productinfo")

                    For Each nd As Xml.XmlNode In nodes
                        server_exname = nd.ChildNodes.Item(0).InnerText
                        If server_exname = "ValriFen" Then
                            server_version = nd.ChildNodes.Item(1).InnerText
                            server_release = nd.ChildNodes.Item(3).InnerText
                            DwLink = nd.ChildNodes.Item(4).InnerText
                            Exit For
                        End If
                    Next
                    If File.Exists(c) Then
                        File.Delete(c)
                    End If
                Else
                    Return False
                End If

                Dim tpserver_version As String = ""
                Dim tpclient_version As String = ""

                Dim server_app() As String, client_app() As String
                server_app = Split(Trim(server_version), ".")
                client_app = Split(Trim(client_version), ".")

                tpserver_version = Trim(server_app(0)) & "." & Trim(server_app(1)) & "." & Trim(server_app(2))
                tpclient_version = Trim(client_app(0)) & "." & Trim(client_app(1)) & "." & Trim(client_app(2))


                ''next release

                If New Version(tpserver_version) > New Version(tpclient_version) Then
                    Return True
                Else
                    Return False
                End If

            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    Private Function GetFile(ByVal filename As String, ByVal newFile As String) As Boolean

        ' save the file to a local file

        ServicePointManager.SecurityProtocol = SecurityProtocolType.Ssl3 Or SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
        ' create an http request for the URL
        Dim httpReq As HttpWebRequest =
            CType(WebRequest.Create(filename), HttpWebRequest)

        Try
            ' put the http response stream into an System.IO.Stream
            Using httpRes As HttpWebResponse = CType(httpReq.GetResponse(), _
                HttpWebResponse)
            Using receiveStream As Stream = httpRes.GetResponseStream

            ' create a byte array to store the information
            ' being sent from the server
            Dim bytes(1000000) As Byte
            Dim Length As Integer

            Length = bytes.Length
            Dim numBytesToRead As Integer = Length

            Dim numBytesRead As Integer = 0
            While numBytesToRead > 0
                ' read may return anything from 0 to numBytesToRead.
                Dim n As Integer = receiveStream.Read(bytes, numBytesRead, numBytesToRead)
                ' the end of the stream is reached.
                If n = 0 Then
                    Exit While
                End If
                numBytesRead += n
                numBytesToRead -= n
            End While

            ' write the file
            Using fs As New FileStream(newFile, FileMode.OpenOrCreate, FileAccess.Write)
            fs.Write(bytes, 0, numBytesRead)

            receiveStream.Close()
            fs.Close()
            End Using
            End Using
            End Using

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    Private Sub mnubackuplabs_Click(sender As Object, e As EventArgs) Handles mnubackuplabs.Click
        procto_backuplabconf()

    End Sub

    Private Sub mnurestorelabs_Click(sender As Object, e As EventArgs) Handles mnurestorelabs.Click
        procto_restorebackup()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lbltime.Text = Now.ToString("HH:mm:ss")

    End Sub
End Class
