Namespace My
    ' The application framework's start: frmlabsimmain is the main form, as its default instance.
    Partial Friend Class MyApplication
        ' Main passes this to SetCompatibleTextRenderingDefault. Mono sizes an AutoSize label with a
        ' border to its bare text unless the rendering is the compatible one, and draws no text in it.
        Protected Shared Shadows ReadOnly Property UseCompatibleTextRendering As Boolean = True

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            modroutsim.procto_accdatabase()
            Me.MainForm = Global.Valrifen.frmlabsimmain
        End Sub
    End Class
End Namespace
