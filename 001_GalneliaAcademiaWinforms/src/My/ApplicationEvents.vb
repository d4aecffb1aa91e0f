Namespace My

    ' Os seguintes eventos estão disponíveis para MyApplication:
    '
    ' Startup: Gerado quando o aplicativo é iniciado, antes que o formulário de inicialização seja criado.
    ' Shutdown: Gerado depois que todos os formulários do aplicativo são fechados.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Splash, conexao_db.ini, registro e título; sem o arquivo de conexão o Inicia_APP
            ' abre o configurador e encerra o processo.
            Inicia_APP()
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            ' Registra o logout do usuário que estava no sistema.
            If Not DLLSessao Is Nothing Then Finaliza_APP()
        End Sub

    End Class

End Namespace
