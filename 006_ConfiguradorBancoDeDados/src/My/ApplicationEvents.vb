Namespace My

    ' Os seguintes eventos estão disponíveis para MyApplication:
    '
    ' Startup: Gerado quando o aplicativo é iniciado, antes que o formulário de inicialização seja criado.
    ' Shutdown: Gerado depois que todos os formulários do aplicativo são fechados.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' "-s" (atualização silenciosa) é tratado no Load do frmCONFIG, que então é o primeiro
            ' formulário. Os demais parâmetros (-forcasqlce, -criacao) são lidos pelo assistente.
            If e.CommandLine.Count > 0 Then
                If e.CommandLine(0).ToLower = "-s" Then
                    Me.MainForm = Global.ConfiguradorBancoDeDados.frmCONFIG
                End If
            End If
        End Sub

    End Class

End Namespace
