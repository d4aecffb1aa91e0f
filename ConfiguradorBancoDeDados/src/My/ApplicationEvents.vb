Namespace My

    ' The following events are available for MyApplication:
    '
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' "-s" (silent update) is handled in frmCONFIG's Load, which is then the first form.
            ' The other switches (-forcasqlce, -criacao) are read by the wizard.
            If e.CommandLine.Count > 0 Then
                If e.CommandLine(0).ToLower = "-s" Then
                    Me.MainForm = Global.ConfiguradorBancoDeDados.frmCONFIG
                End If
            End If
        End Sub

    End Class

End Namespace
