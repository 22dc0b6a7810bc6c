Imports MiveMex

Public Class SanityTests
    <Fact>
    Public Sub AboutShowsProgramName()
        Ui.Run(Sub()
                   Dim f As New frmabout
                   f.Show()
                   Ui.Pump(100)
                   Assert.Contains("Version", f.Controls("lblversion").Text)
                   Assert.Equal("x", App_path())
                   f.Close()
               End Sub)
    End Sub
    <Fact>
    Public Sub MsgBoxIsAnswered()
        Ui.Run(Sub()
                   Ui.Answers.Enqueue("No")
                   Dim r = MsgBox("hello?", MsgBoxStyle.YesNo)
                   Assert.Equal(MsgBoxResult.No, r)
                   Assert.Equal("hello?", Ui.Messages.Last())
               End Sub)
    End Sub
End Class
