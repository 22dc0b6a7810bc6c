Imports MiveMex

''' <summary>
''' Send feedback (frmsendfeedback, opened modal from the lab windows) against the feedback
''' server's stand-in (stubs/UpdateServer).
''' </summary>
Public Class FeedbackTests
    ' Opens the feedback window as the lab windows do and, once it is up, fills it and clicks Send.
    Private Shared Sub SendFeedback(ByVal from As String, ByVal body As String)
        ' The timer is created and started before ShowDialog because ShowDialog blocks in its own
        ' modal loop until the form closes. A Windows Forms timer ticks on that loop, so the
        ' handler can reach the open dialog.
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Ui.OpenForm(Of Valrifen.frmsendfeedback)()
                               ' Ticks do nothing until a visible form comes back. The timer is
                               ' then stopped so a later tick cannot fill and send a second time.
                               If f Is Nothing OrElse Not f.Visible Then Exit Sub
                               t.Stop()
                               f.Controls.Find("txtfromadd", True)(0).Text = from
                               f.Controls.Find("txtbody", True)(0).Text = body
                               CType(f.Controls.Find("butsend", True)(0), Button).PerformClick()
                               ' Closes the dialog when the Send click left it open, so ShowDialog
                               ' returns and the test goes on.
                               If f.Visible Then f.Close()
                           End Sub
        t.Start()
        Dim obj As New Valrifen.frmsendfeedback
        obj.ShowDialog()
    End Sub

    <Fact>
    Public Sub SendShowsReply()
        Using server As New StandInServer("1.0.0")
            Ui.Run(Sub()
                       ' The expected reply carries this lab index, 7, after the colon, followed
                       ' by the From text.
                       lab_ind = 7
                       SendFeedback("student@example.com", "The cable lab & its picture")
                       Assert.Equal("Thank you for your feedback on ""SE-A+Labsim : 7"", student@example.com", Ui.Messages.Last())
                   End Sub)
            ' What was sent is kept in feedback.txt in the server's folder, and the body check
            ' shows the ampersand stored as typed.
            Dim kept = IO.File.ReadAllText(IO.Path.Combine(server.Folder, "feedback.txt"))
            Assert.Contains("to=question_feedback@feedback.example", kept)
            Assert.Contains("body=The cable lab & its picture", kept)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyFieldIsRefused()
        Using server As New StandInServer("1.0.0")
            Ui.Run(Sub()
                       SendFeedback("student@example.com", "")
                       Assert.Equal("Message content cannot be blank", Ui.Messages.Last())
                   End Sub)
            ' A blank body is refused before anything is sent, so no feedback.txt is written.
            Assert.False(IO.File.Exists(IO.Path.Combine(server.Folder, "feedback.txt")))
        End Using
    End Sub
End Class
