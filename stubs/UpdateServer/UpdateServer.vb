' Stand-in for the update server and the feedback server, which can't be had here.
' UpdateServer.exe <port> <version> [<pause ms>] listens on http://127.0.0.1:<port>/ and serves:
' - any path ending in netsims.xml: the product list both programs read (AplusCBT for MiveMex,
'   ValriFen for Valrifen; children by position: name, version, date, release, link), announcing
'   <version> for both, with the link to setup.exe below;
' - setup.exe: a copy of this program, sent with a pause of <pause ms> halfway so a download can
'   be watched and cancelled. Run with no arguments (as the programs run the downloaded file), it
'   is the installer: it writes installer-ran.txt in the current folder and ends;
' - a POST (the feedback form): its fields are added to feedback.txt in the current folder and
'   the answer says what was received.
Imports System.IO
Imports System.Net
Imports System.Text

Module UpdateServer
    Sub Main(ByVal args As String())
        If args.Length = 0 Then
            File.AppendAllText("installer-ran.txt", "installer ran " & DateTime.Now.ToString("s") & vbLf)
            Return
        End If
        Dim port As String = args(0)
        Dim version As String = args(1)
        Dim pause As Integer = If(args.Length > 2, CInt(args(2)), 0)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & port & ", version " & version)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Dim path As String = ctx.Request.Url.AbsolutePath
                Dim body As Byte()
                If ctx.Request.HttpMethod = "POST" Then
                    Dim posted As String = New StreamReader(ctx.Request.InputStream).ReadToEnd()
                    Dim fields = Web.HttpUtility.ParseQueryString(posted)
                    File.AppendAllText("feedback.txt", "from=" & fields("from") & vbLf & "to=" & fields("to") & vbLf &
                                       "sub=" & fields("sub") & vbLf & "body=" & fields("body") & vbLf & vbLf)
                    body = Encoding.UTF8.GetBytes("Thank you for your feedback on """ & fields("sub") & """, " & fields("from"))
                ElseIf path.EndsWith("netsims.xml", StringComparison.OrdinalIgnoreCase) Then
                    body = Encoding.UTF8.GetBytes(Products(version, "http://127.0.0.1:" & port & "/setup.exe"))
                ElseIf path = "/setup.exe" Then
                    body = File.ReadAllBytes(Reflection.Assembly.GetExecutingAssembly().Location)
                    ctx.Response.ContentLength64 = body.Length
                    ctx.Response.OutputStream.Write(body, 0, body.Length \ 2)
                    ctx.Response.OutputStream.Flush()
                    Threading.Thread.Sleep(pause)
                    ctx.Response.OutputStream.Write(body, body.Length \ 2, body.Length - body.Length \ 2)
                    ctx.Response.Close()
                    Continue Do
                Else
                    ctx.Response.StatusCode = 404
                    body = Encoding.UTF8.GetBytes("not found")
                End If
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
                ctx.Response.Close()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    Private Function Products(ByVal version As String, ByVal link As String) As String
        Dim xml As New StringBuilder("<?xml version=""1.0""?>" & vbLf & "<product>" & vbLf)
        For Each name As String In {"AplusCBT", "ValriFen"}
            xml.Append("  <productinfo><name>" & name & "</name><version>" & version & "</version>" &
                       "<date>" & DateTime.Today.ToString("yyyy-MM-dd") & "</date>" &
                       "<release>Release " & version & "</release><link>" & link & "</link></productinfo>" & vbLf)
        Next
        Return xml.Append("</product>" & vbLf).ToString()
    End Function
End Module
