Imports System.ServiceProcess
Imports System.IO


Public Class Online
    Inherits System.ServiceProcess.ServiceBase

#Region " Código gerado pelo Component Designer "

    Public Sub New()
        MyBase.New()

        ' Esta chamada é necessária para o Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent()

    End Sub

    ' O método substitui o Dispose para limpar a lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' O ponto de entrada principal do processo
    <MTAThread()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' Deve ser criado um novo serviço para rodar em seu próprio processo.
        ' Ao invés disto substitua o código a seguir para rodar mais de um serviço
        ' no mesmo processo.
        ' NOTA: Todos os serviços em um processo devem utilizar a mesma
        ' identidade de conta. Se você tiver dois serviços rodando sob 
        ' contas diferentes, não podem ser executados no mesmo processo.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New Online}

        System.ServiceProcess.ServiceBase.Run(ServicesToRun)

    End Sub

    ' Exigido por Component Designer
    Private components As System.ComponentModel.IContainer

    ' OBSERVAÇÃO: o procedimento a seguir é exigido pelo Component Designer
    ' Pode ser modificado utilizando o Component Designer. Não
    ' o modifique utilizando o editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Me.ServiceName = "AcademiaNetSOnline"
    End Sub

#End Region

    Private DLLSessao As Comum.Sessao
    Private WithEvents objCOMU As Galnelia.Academia.ComunicacaoOnline

    Protected Overrides Sub OnStart(ByVal args() As String)
        Try
            Dim s As String = My.Computer.Registry.GetValue("HKEY_USERS\.DEFAULT\Control Panel\International", "sShortDate", Nothing).ToString

            ' Every lowercase m in the default profile's short date pattern becomes M, so
            ' "dd/mm/yyyy" is written back as "dd/MM/yyyy". If the value is absent, GetValue
            ' returns Nothing, ToString throws, and the error is logged and the service stops.
            If s.IndexOf("m"c) <> -1 Then
                s = s.Replace("m"c, "M"c)

                'Grava novamente
                My.Computer.Registry.SetValue("HKEY_USERS\.DEFAULT\Control Panel\International", "sShortDate", s)
            End If

            DLLSessao = New Comum.Sessao
            DLLSessao.TipoSistema = Comum.TiposSistema.AcademiaNet
            ' Ends with a backslash so file names can be appended directly.
            DLLSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"
            DLLSessao.Idioma = Comum.Idiomas.Portugues
            DLLSessao.NomeSistema = "Comunicação online"

            ' Without the settings file the service stops without writing to the error log.
            If Not File.Exists(DLLSessao.CaminhoApp & "conexao_db.ini") Then
                Me.Stop()
                Exit Sub
            End If

            Dim ConexaoBanco As New Comum.ConexaoBancoDeDados(DLLSessao)
            Dim ConfigBanco As Comum.ConexaoBancoDeDados.stuCONFIG_BANCO = ConexaoBanco.CarregaArquivo(DLLSessao.CaminhoApp & "conexao_db.ini")

            DLLSessao.TipoBancoDeDados = ConfigBanco.TipoBancoDados
            DLLSessao.ConexaoBancoDeDados = ConexaoBanco.RetornaStringConexao(ConfigBanco, False)
            'FAZ UM TESTE DE CONEXÃO COM O BANCO ANTES DE PROSSEGUIR
            TestaConexaoBanco()

            Dim objUsuario As New Comum.Usuarios(DLLSessao)
            Dim stuUsuario As Comum.Usuarios.stuUSUARIOS
            ' User 1 becomes the session user; OnStop logs out only when this record's ID is
            ' non-zero.
            objUsuario.LocalizarUsuario(1, stuUsuario)
            DLLSessao.DadosUsuario = stuUsuario
            objUsuario.RegistraLogin(stuUsuario.ID)

            DLLSessao.TestaRegistroSistema()
            DLLSessao.IniciaEspeciais()

            objCOMU = New Galnelia.Academia.ComunicacaoOnline(DLLSessao, False)
            objCOMU.ExibirDadosOnline = False
            objCOMU.Iniciar(0)

        Catch ex As Exception
            ' Any start failure stops the service instead of leaving it running half initialised.
            GravaErro(ex)
            Me.Stop()
        End Try
    End Sub

    Protected Overrides Sub OnStop()
        Try
            Dim i As Integer
            Dim TRD As New System.Threading.Thread(AddressOf FinalizarDLL)
            TRD.Start()

            'FAZ 15 TENTATIVAS DE FINALIZAR OS PROCESSOS OU FORCA A FINALIZACAO, PARA IMPEDIR TRAVAMENTO NA FINALIZACAO DO SERVICO
            While Not IsNothing(objCOMU)
                System.Threading.Thread.Sleep(1000)
                i = i + 1

                If i >= 15 Then
                    TRD.Abort()
                    TRD = Nothing
                    Exit While
                End If
            End While

            If Not IsNothing(DLLSessao) Then
                'verifica se está logado. se sim, faz o logout
                If DLLSessao.DadosUsuario.ID <> 0 Then
                    DLLSessao.FazerLogout()
                End If
                DLLSessao = Nothing
            End If

            System.GC.Collect()
        Catch ex As Exception
            GravaErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Errors from the communication object are only logged; the service keeps running.
    ''' </summary>
    Private Sub objCOMU_GerouException(ByVal ex As System.Exception) Handles objCOMU.GerouException
        GravaErro(ex)
    End Sub

    Private Sub GravaErro(ByVal ex As Exception)
        Dim texto As New System.Text.StringBuilder()

        texto.Append("-"c, 30)
        texto.AppendLine()
        texto.AppendLine(Date.Now.ToString)
        texto.AppendLine(ex.Message)
        If IsNothing(ex.InnerException) Then
            texto.AppendLine("")
        Else
            texto.AppendLine(ex.InnerException.ToString)
        End If
        texto.AppendLine(ex.Source)
        texto.AppendLine(ex.StackTrace)

        ' Gives up after about 4.5 seconds (10 tries, 500 ms apart), and the entry is then lost
        ' without notice.
        For i As Integer = 1 To 10 'tentar gravar 10 vezes, caso o arquivo esteja sendo acessado por outro processo
            Dim SW As StreamWriter

            Try
                SW = New StreamWriter(My.Application.Info.DirectoryPath & "\Log-Erros.txt", True)
                SW.WriteLine(texto)
                SW.Close()
                SW.Dispose()
            Catch ex2 As Exception
                'espera e tenta novamente em 500 milisegundos
                System.Threading.Thread.Sleep(500)
                Continue For
            End Try

            Exit For
        Next
    End Sub

    Private Sub GravaLog(ByVal texto As String)
        Dim SW As New StreamWriter(My.Application.Info.DirectoryPath & "\Log-diversos.txt", True)

        SW.WriteLine(texto)
        SW.Close()
        SW.Dispose()
    End Sub

    Private Sub FinalizarDLL()
        Try
            If Not IsNothing(objCOMU) Then
                objCOMU.Finalizar(0)
                objCOMU = Nothing
            End If
        Catch ex As Exception
            GravaErro(ex)
        End Try
    End Sub

    Private Sub TestaConexaoBanco()
        Dim Classificacoes As New Comum.Classificacoes(DLLSessao)

        For i As Integer = 1 To 10
            Try
                Classificacoes.RetornaDescricao(1)
                Exit For
            Catch ex As Exception
                ' Only the tenth failure propagates, so the original exception reaches GravaErro.
                If i < 10 Then
                    System.Threading.Thread.Sleep(5000)
                    Continue For
                Else
                    Throw
                End If
            End Try
        Next
    End Sub

End Class
