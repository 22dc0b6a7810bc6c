Imports System.Diagnostics
Imports System.Xml
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Net
''' <summary>
''' A form that sends the user to one of two external simulator programs or to another form, and
''' offers an about box and an update check. Each program launch hides this form, blocks until the
''' program exits, then shows the form again. The update check downloads an XML list through GetFile
''' into netsims.xml beside the application and takes the version and download link of its AplusCBT
''' entry into DwLink. It compares that version with the running assembly's version and, if the user
''' agrees, downloads and runs the new file, then ends the process. Closing this form for any reason
''' other than an Application.Exit call exits the whole application.
''' </summary>
Public Class frmexnetsim
    Private Sub butback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butback.Click
        Dim frm = New frmsingleuser
        frm.Show()
        Hide()
    End Sub

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click
        If rdonetsim.Checked = True Then

            Dim p1 = New Process
            ' The executable is resolved from the application's own directory and receives
            ' "labsim" as its only argument.
            Dim psi1 = New ProcessStartInfo(IO.Path.Combine(My.Application.Info.DirectoryPath, "Valrifen-demo.exe"), "labsim")
            Me.Hide()
            p1.StartInfo = psi1
            p1.Start()
            ' WaitForExit blocks the UI thread until the simulator quits, which is why the form is
            ' hidden first and shown again only afterwards.
            p1.WaitForExit()
            Me.Show()
        ElseIf rdoexsim1.Checked = True Then

            Dim p = New Process
            ' The shared gstrsuser value is passed as the command-line argument.
            Dim psi = New ProcessStartInfo(IO.Path.Combine(My.Application.Info.DirectoryPath, "apluspractapp-Examsim-Demo.exe"), gstrsuser)
            Me.Hide()
            p.StartInfo = psi
            p.Start()
            p.WaitForExit()
            Me.Show()
        ElseIf rdoexsim.Checked = True Then
            Dim frm = New frmmode
            ' The previous-report option is made visible only on this path, before the mode form
            ' is shown.
            frm.rdoprevreport.Visible = True
            frm.Show()
            Hide()
        End If
    End Sub

    Private Sub frmexnetsim_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit raises FormClosing again with ApplicationExitCall, so this test stops
        ' it from recursing; a user close or butexit ends the whole program.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    Private Sub mnuabout_Click(sender As Object, e As EventArgs) Handles mnuabout.Click
        Dim objfrm = New frmabout
        objfrm.ShowDialog()
        objfrm.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub

    Private Sub mnucheckforupdates_Click(sender As Object, e As EventArgs) Handles mnucheckforupdates.Click
        If CheckExamEngineUpdates() = True Then
            If MsgBox("New version of A+ Exams w/Labsim.Do you want to update now?", vbYesNo, "Updates Available") = MsgBoxResult.Yes Then
                frmdownload.url = Trim(DwLink)
                ' ShowDialog blocks until the download form closes, and its DwCancel flag then
                ' decides between showing this form again and installing.
                frmdownload.ShowDialog()
                Hide()
                If frmdownload.DwCancel = True Then
                    MsgBox("Download cancelled by user", vbInformation, "Download Updates Cancelled")
                    Show()
                Else
                    MsgBox("Closing the A+ Exams w/Labsim for updation " & DownloadedFileLink,
                           vbInformation, "Closing Application")
                    ' End stops execution at once without raising form closing events, so the
                    ' downloaded file is left running on its own.
                    Process.Start(Trim(DownloadedFileLink))
                    End
                End If
            End If
        Else
            MsgBox("You have latest A+ Exams w/Labsim", 64, "Check For Updates")
        End If
    End Sub

    Private Function CheckExamEngineUpdates() As Boolean
        ' Any copy left from an earlier run is deleted so that a failed download cannot be parsed
        ' as fresh data.
        Dim localpath As String = App_path() & "\netsims.xml"
        If IO.File.Exists(localpath) = True Then
            IO.File.Delete(localpath)
        End If
        Dim onlinepath As String = System.Configuration.ConfigurationManager.AppSettings("UpdatesUrl")
        Dim vOnVersion As String = ""
        Dim vLocVersion As String = My.Application.Info.Version.ToString
        Try
            If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() = True Then
                ''Download xml file from server
                If GetFile(onlinepath, localpath) = True Then
                    'load the xml file
                    Dim doc As New XmlDocument
                    doc.Load(localpath)

                    'get all the nodes matching the xpath statement
                    Dim productnodes As XmlNodeList = doc.SelectNodes("product/productinfo")
                    'loop through each node
                    For Each pnode As XmlNode In productnodes
                        ' Child nodes are read by position: 0 holds the product name, 1 the
                        ' version, 3 the description and 4 the download link.
                        If pnode.ChildNodes.Item(0).InnerText = "AplusCBT" Then
                            vOnVersion = pnode.ChildNodes.Item(1).InnerText
                            Dim Descr As String = pnode.ChildNodes.Item(3).InnerText
                            DwLink = pnode.ChildNodes.Item(4).InnerText
                            Exit For
                        End If
                    Next
                    If IO.File.Exists(localpath) = True Then
                        IO.File.Delete(localpath)
                    End If
                End If
                Dim arrV1, arrV2 As String()
                arrV1 = Split(Trim(vOnVersion), ".")
                arrV2 = Split(Trim(vLocVersion), ".")
                Dim stOnVersion As New Version(CInt(Trim(arrV1(0))), CInt(Trim(arrV1(1))), CInt(Trim(arrV1(2))))
                Dim stLocVersion As New Version(CInt(Trim(arrV2(0))), CInt(Trim(arrV2(1))), CInt(Trim(arrV2(2))))
                If stOnVersion > stLocVersion Then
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

    Private Function GetFile(filename As String, newFile As String) As Boolean
        ' This sets the allowed protocols for every later request in the process, not just this
        ' one.
        System.Net.ServicePointManager.SecurityProtocol =
            System.Net.SecurityProtocolType.Tls12 Or System.Net.SecurityProtocolType.Tls11 Or System.Net.SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Ssl3
        Dim objWebReq As HttpWebRequest
        objWebReq = HttpWebRequest.Create(filename)
        Dim objResp As HttpWebResponse = Nothing
        Dim oHTTPFile As IO.FileStream = Nothing
        Try
            Dim SourceStrm As IO.Stream
            objResp = objWebReq.GetResponse()
            SourceStrm = objResp.GetResponseStream()
            ' The array holds 1000001 bytes, and the loop fills it at increasing offsets until the
            ' stream ends or the array is full. Any bytes past that size are never read or
            ' written.
            Dim byteReadBuffr(1000000) As Byte
            Dim lngLength As Integer = byteReadBuffr.Length
            Dim lngActualRead As Integer
            Dim lngTotalRead As Integer = 0
            Do While lngLength > 0
                lngActualRead = SourceStrm.Read(byteReadBuffr, lngTotalRead, lngLength)
                If lngActualRead = 0 Then
                    Exit Do
                End If
                lngTotalRead = lngTotalRead + lngActualRead
                lngLength = lngLength - lngActualRead
            Loop
            ' OpenOrCreate does not truncate an existing file, so the caller's earlier delete
            ' keeps old trailing bytes out.
            oHTTPFile = New IO.FileStream(newFile, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
            oHTTPFile.Write(byteReadBuffr, 0, lngTotalRead)
            SourceStrm.Close()
            oHTTPFile.Close()
            Return True
        Finally
            ' The Finally closes the file and the response even when a read or write throws.
            If oHTTPFile IsNot Nothing Then oHTTPFile.Close()
            If objResp IsNot Nothing Then objResp.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs the given path, blocks until it exits, and reports any start failure in a message box
    ''' instead of raising it.
    ''' </summary>
    Private Sub ShellandWait(ByVal ProcessPath As String)
        Try
            Dim oProcess As New Process
            oProcess.StartInfo.FileName = ProcessPath
            oProcess.Start()
            oProcess.WaitForExit()
            oProcess.Close()
        Catch
            MessageBox.Show("Could not start process ", "Error")
        End Try
    End Sub

End Class
