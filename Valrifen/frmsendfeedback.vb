' Lets the user send feedback by posting a form-encoded message to a web endpoint. Load prefills
' the recipient and a subject built from lab_ind. The send handler rejects blank fields and then
' runs IsValidEmail, which first calls IsAlphaNum on the whole address. It then posts from, to,
' subject and body to the URL in the FeedbackUrl app setting, shows the server's reply text and
' closes the form.
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Net.NetworkInformation


Public Class frmsendfeedback
    Private Sub frmsendfeedback_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtfromadd.Text = ""
        txtbody.Text = ""
        txttoadd.Text = "question_feedback@feedback.example"
        txtsubject.Text = "SE-A+Labsim : " & lab_ind
    End Sub
    ''' <summary>
    ''' Replaces the subject with column 1 (the second column) of the first labex_expln row whose
    ''' labind equals lab_ind; with no matching row the subject stays unchanged. The shared
    ''' connection con must already be open for ExecuteReader to succeed.
    ''' </summary>
    Private Sub fetch_labname()
        Dim cmd As OleDb.OleDbCommand
        Dim rd As OleDb.OleDbDataReader

        cmd = New OleDb.OleDbCommand("select * from labex_expln where labind=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        rd = cmd.ExecuteReader
        If rd.HasRows Then
            rd.Read()
            txtsubject.Text = rd.Item(1)
        End If
        rd.Close()
    End Sub


    Private Function IsAlphaNum(ByVal sString As String) As Boolean

        ' The Like pattern matches when any single character falls outside digits, letters, dot,
        ' at sign, underscore and hyphen, so an empty string matches nothing and returns True
        ' here.
        If sString Like "*[!0-9A-Za-z.@_-]*" Then

            Return False

        Else

            Return True

        End If

    End Function


    Private Function IsValidEmail(ByVal Email As String) As Boolean

        If IsAlphaNum(Email) Then

            Dim At1 As Integer, End1 As Integer, Dot1 As Integer, Dot2 As Integer, DotAt As Integer, AtDot As Integer
            Dim Start As Integer

            Start = InStr(1, Email, " ", vbTextCompare)

            End1 = InStrRev(Email, "@", , vbTextCompare)

            At1 = InStr(1, Email, "@", vbTextCompare)

            AtDot = InStr(1, Email, "@.", vbTextCompare)

            DotAt = InStr(1, Email, ".@", vbTextCompare)

            Dot1 = InStr(At1 + 2, Email, ".", vbTextCompare)

            Dot2 = InStr(At1 + 2, Email, "..", vbTextCompare)

            If (AtDot > 0) Or (DotAt > 0) Or (End1 <> At1) Or (Start > 0) Or (At1 = 0) Or (Dot1 = 0) Or (Dot2 > 0) Or (Strings.Right(Email, 1) = ".") Then

                IsValidEmail = False

            Else

                IsValidEmail = True

            End If

        Else

            IsValidEmail = False

        End If

    End Function

    Private Sub butsend_Click(sender As Object, e As EventArgs) Handles butsend.Click
        If txtfromadd.Text = "" Then
            MsgBox("From address cannot be blank", MsgBoxStyle.Information, "Feedback")
            txtfromadd.Focus()
            Exit Sub
        ElseIf txtbody.Text = "" Then
            MsgBox("Message content cannot be blank", MsgBoxStyle.Information, "Feedback")
            txtbody.Focus()
            Exit Sub
        End If

        If IsValidEmail(txtfromadd.Text) = False Then
            MsgBox("Please check the email id", MsgBoxStyle.Exclamation, "Invalid Email id")
            txtfromadd.Focus()
            Exit Sub
        End If
        Try

            If NetworkInterface.GetIsNetworkAvailable Then
                ' Set before the request is created, because the protocol setting applies to
                ' connections opened afterwards.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Dim stmcontent As Stream = Nothing
                Dim uri_content As Uri
                Dim request_content As HttpWebRequest
                Dim sparam As String

                uri_content = New Uri(System.Configuration.ConfigurationManager.AppSettings("FeedbackUrl"))

                request_content = HttpWebRequest.Create(uri_content)
                sparam = ""

                ' Each value is percent-escaped so that &, = and spaces typed in the body cannot
                ' split fields; the leading & only adds an empty first pair.
                sparam = "&from=" + Uri.EscapeDataString(txtfromadd.Text) + "&to=" + Uri.EscapeDataString(txttoadd.Text) + "&sub=" + Uri.EscapeDataString(txtsubject.Text) + "&body=" + Uri.EscapeDataString(txtbody.Text)

                Dim sbytesarr As Byte() = System.Text.Encoding.UTF8.GetBytes(sparam)

                request_content.Method = "POST"
                request_content.ContentType = "application/x-www-form-urlencoded"

                ' Closing the request stream in Finally completes the body before GetResponse is
                ' called.
                stmcontent = request_content.GetRequestStream()
                Try
                    stmcontent.Write(sbytesarr, 0, sbytesarr.Length)
                Finally
                    stmcontent.Close()
                End Try

                ' GetResponse throws on HTTP error statuses, which lands in the outer Catch and
                ' shows the same connection message as a network failure.
                Dim response_content As WebResponse = request_content.GetResponse
                Dim Content As String = ""
                Try
                    stmcontent = response_content.GetResponseStream
                    Dim reader_content As StreamReader = New StreamReader(stmcontent)
                    Content = reader_content.ReadToEnd()

                    reader_content.Close()
                    stmcontent.Close()
                Finally
                    response_content.Close()
                End Try
                MsgBox(Content)
                Me.Close()


            Else

                ' GetIsNetworkAvailable only reports that some interface is up, not that the
                ' endpoint is reachable, so send failures can still reach the Catch.
                MsgBox("You need internet connection to use this feature", MsgBoxStyle.Information, "No internet connection")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Unable to send feedback,please check internet connection", MsgBoxStyle.Information, "No internet connection")
            Exit Sub
        End Try
    End Sub
End Class
