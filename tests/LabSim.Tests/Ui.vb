Imports System.Threading

''' <summary>
''' Runs test code on one UI thread with a message loop, as the programs run their forms, and
''' answers the message boxes that the code shows (they are modal), keeping their texts.
''' </summary>
Public Module Ui
    Private uithread As Thread
    Private host As Form
    Private WithEvents boxtimer As Windows.Forms.Timer
    ' The texts of the message boxes shown so far, and the answers to give the next ones
    ' (Yes, No, OK …); with none queued a box gets its first button.
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)

    Public Sub Run(ByVal body As Action)
        If uithread Is Nothing Then Start()
        Dim failure As Exception = Nothing
        host.Invoke(Sub()
                        Try
                            body()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Start()
        Dim ready As New ManualResetEvent(False)
        uithread = New Thread(Sub()
                                  ' Under the test host the entry assembly is the host, so My.Application.Info would name
                                  ' the host's folder: point each program's My.Application (one a thread) at its own assembly, in bin/.
                                  For Each program In {"MiveMex.My.MyProject, MiveMex", "Valrifen.My.MyProject, Valrifen-demo"}
                                      Dim myproject As Type = Type.GetType(program, True)
                                      Dim app As Object = myproject.GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
                                      GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(app, New ApplicationServices.AssemblyInfo(myproject.Assembly))
                                  Next
                                  host = New Form
                                  Dim h = host.Handle
                                  boxtimer = New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        uithread.SetApartmentState(ApartmentState.STA)
        uithread.IsBackground = True
        uithread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Lets the forms handle what is queued for them for a while.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 200)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>The open form of the given type, or Nothing.</summary>
    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary>Closes every open form but the host, as a user would.</summary>
    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot host AndAlso Not f.IsDisposed Then f.Close()
        Next
        Pump(50)
    End Sub

    Private Sub boxtimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxtimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim text = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
            Messages.Add(text)
            Dim answer As String = If(Answers.Count > 0, Answers.Dequeue(), "")
            Dim buttons = f.Controls.OfType(Of Button)().ToList()
            Dim chosen = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer)
            If chosen Is Nothing Then chosen = buttons.OrderBy(Function(b) b.Left).First()
            chosen.PerformClick()
        Next
    End Sub
End Module
