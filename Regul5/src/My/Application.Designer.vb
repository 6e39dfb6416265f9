Namespace My

    ' The start: StartBild is the first screen; the application ends when it closes.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            ' Compatible (GDI+) text rendering: under Mono, GDI rendering sizes a bordered AutoSize label too low to draw its text.
            Global.System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(True)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Regul5.StartBild
        End Sub
    End Class
End Namespace
