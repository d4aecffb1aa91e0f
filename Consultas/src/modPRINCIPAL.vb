' Holds the one shared session object for the application, plus small WPF helpers. IniciarPrograma
' must run first: it fills _sessao with the app folder, language, database type and connection
' string, and ends the process when the setup cannot run. DoEvents and ExitFrame work as a pair so
' that pending dispatcher work runs before the caller continues.
Imports Galnelia.Comum
Imports System.Windows
Imports System.Windows.Threading

Module modPRINCIPAL
    Public _sessao As Sessao

    ''' <summary>
    ''' DoEvents queues this callback; setting Continue to False makes the nested PushFrame return.
    ''' </summary>
    Public Function ExitFrame(ByVal f As Object) As Object
        CType(f, DispatcherFrame).Continue = False
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a pack URI into the Resources folder of the Consultas assembly, so NomeImagem must
    ''' match the resource's file name, including its extension.
    ''' </summary>
    Public Function GetImageSourceFromResource(ByVal NomeImagem As String) As System.Windows.Media.ImageSource
        Dim uri As New Uri("pack://application:,,,/Consultas;component/Resources/" & NomeImagem, UriKind.Absolute)
        Return Windows.Media.Imaging.BitmapFrame.Create(uri)
    End Function

    ''' <summary>
    ''' Background priority ranks below input and render work, so ExitFrame runs only after those
    ''' pending messages have been processed.
    ''' </summary>
    Public Sub DoEvents()
        ' Cria novo DispatcherFrame 
        Dim frame As New DispatcherFrame()

        ' Faz com que o frame seja executado após todos os eventos pendentes 
        Dispatcher.CurrentDispatcher.BeginInvoke( _
          DispatcherPriority.Background, _
          New DispatcherOperationCallback(AddressOf ExitFrame), _
          frame)

        ' Executa as mensagens pendentes até a pilha de execução estar vazia 
        Dispatcher.PushFrame(frame)
    End Sub

    Public Sub IniciarPrograma()
        _sessao = New Sessao

        _sessao.TipoSistema = TiposSistema.ModuloConsultasAcademiaNet
        _sessao.CaminhoApp = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        _sessao.LerArquivoIdioma()
        _sessao.NomeSistema = "Consultas Academia"

        ' If the connection file is missing, End stops the process at once without any message.
        If System.IO.File.Exists(_sessao.CaminhoApp & "conexao_db.ini") = False Then
            End
        Else
            Dim conexao As New Galnelia.Comum.ConexaoBancoDeDados(_sessao)
            Dim pConfigBanco As ConexaoBancoDeDados.stuCONFIG_BANCO = conexao.CarregaArquivo(_sessao.CaminhoApp & "conexao_db.ini")
            _sessao.TipoBancoDeDados = pConfigBanco.TipoBancoDados
            _sessao.ConexaoBancoDeDados = conexao.RetornaStringConexao(pConfigBanco, False)

            ' An app folder starting with "\\" is a UNC share path, which marks the session as
            ' running over the network.
            If _sessao.CaminhoApp.StartsWith("\\") = True Then
                _sessao.ExecutandoViaRede = True
            End If

            If _sessao.ExecutandoViaRede = True And _sessao.TipoBancoDeDados = TiposBancoDeDados.SQLServerCE Then
                MsgBox("Não é possível executar o sistema através de um computador remoto utilizando SQL Server Compact Edition", MsgBoxStyle.Exclamation)
                End
            End If

            _sessao.IniciaEspeciais()
            ' Tested only after IniciaEspeciais has run.
            If UsaMiniAcesso = True Then
                MsgBox("Esta funcionalidade não está disponível para o sistema Galnelia Mini Academia.Net", MsgBoxStyle.Exclamation)
                End
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a multi-line list of the SQL words and characters the user is told to check, with one
    ''' entry on each line.
    ''' </summary>
    Function MsgCaracteresInvalidos() As String
        Dim msgTxt As New System.Text.StringBuilder

        msgTxt.AppendLine("Verifique a existência destas palavras/letras: ")
        msgTxt.AppendLine("FROM, ")
        msgTxt.AppendLine("SELECT, ")
        msgTxt.AppendLine("INSERT, ")
        msgTxt.AppendLine("DELETE, ")
        msgTxt.AppendLine("DROP, ")
        msgTxt.AppendLine("; (ponto-vírgula), ")
        msgTxt.AppendLine("' (aspas simples), ")
        msgTxt.AppendLine("* (asterisco), ")
        msgTxt.AppendLine("-- (hífens)")

        Return msgTxt.ToString
    End Function

End Module
