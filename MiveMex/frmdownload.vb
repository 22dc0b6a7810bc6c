Imports System.Net

''' <summary>
''' Downloads url with a progress bar and sets DownloadedFileLink to the saved file;
''' Cancel (or a failed download) sets DwCancel. Serves both programs.
''' </summary>
Public Class frmdownload
    ''' <summary>
    ''' Must be set to an absolute address before the form is shown, since the Shown handler builds
    ''' a Uri from it and the empty default fails there.
    ''' </summary>
    Public url As String = ""
    Public DwCancel As Boolean
    Dim WithEvents client As WebClient
    Dim strfile As String

    Private Sub frmdownload_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        DwCancel = False
        ' The file keeps the last segment of the URL path and goes to the temp folder, so a path
        ' ending in /files/setup.exe is saved there as setup.exe.
        strfile = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetFileName(New Uri(url).LocalPath))
        lblstatus.Text = "Downloading " & url
        client = New WebClient
        client.DownloadFileAsync(New Uri(url), strfile)
    End Sub

    Private Sub client_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        prgdownload.Value = e.ProgressPercentage
    End Sub

    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        ' On cancel or error DownloadedFileLink keeps whatever it held before, so callers must
        ' check DwCancel first.
        If e.Cancelled Or e.Error IsNot Nothing Then
            DwCancel = True
        Else
            DownloadedFileLink = strfile
        End If
        Me.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butcancel.Click
        DwCancel = True
        ' A running download closes the form later, from the completed handler.
        If client IsNot Nothing AndAlso client.IsBusy Then
            client.CancelAsync()
        Else
            Me.Close()
        End If
    End Sub
End Class
