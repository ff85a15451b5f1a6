Namespace My
    ''' <summary>
    ''' Starts MainApplication as the main window; the program ends when it closes.
    ''' </summary>
    Partial Friend Class MyApplication
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.NorleLor.MainApplication
        End Sub

        ''' <summary>
        ''' A refused licence exits from inside MainApplication_Load, which disposes the main form;
        ''' Mono then still shows it and throws. That run has simply ended.
        ''' </summary>
        Protected Overrides Sub OnRun()
            Try
                MyBase.OnRun()
            Catch ex As ObjectDisposedException When Me.MainForm Is Nothing OrElse Me.MainForm.IsDisposed
            End Try
        End Sub
    End Class
End Namespace
