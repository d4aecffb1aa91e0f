Option Strict On
Option Explicit On


Namespace My

    'The startup form is frmAGENTE. 001 starts this program with the argument "1", which
    'frmAGENTE_Shown reads from My.Application.CommandLineArgs to open the window at once.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AcademiaNetGerTarefas_Agente.frmAGENTE
        End Sub
    End Class
End Namespace
