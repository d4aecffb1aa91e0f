Class Application

    ''' <summary>
    ''' Startup runs before StartupUri opens MainWindow, so the session and the connection from
    ''' conexao_db.ini exist when the window's Loaded calls AjustaTela.
    ''' </summary>
    Private Sub Application_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
        IniciarPrograma()
    End Sub

End Class
