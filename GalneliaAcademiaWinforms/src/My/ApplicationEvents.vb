Namespace My

    ' The following events are available for MyApplication:
    '
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Splash, conexao_db.ini, registration and title; without the connection file Inicia_APP
            ' opens the configurator and ends the process.
            Inicia_APP()
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            ' Records the logout of the user who was in the system.
            If Not DLLSessao Is Nothing Then Finaliza_APP()
        End Sub

    End Class

End Namespace
