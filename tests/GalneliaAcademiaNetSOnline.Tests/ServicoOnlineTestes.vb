Imports System.ServiceModel
Imports Galnelia.Comum
Imports Xunit

''' <summary>
''' The Online service running under mono-service: OnStart (registry, database, login, system registration,
''' ComunicacaoOnline.Iniciar) hosts IWCFServicoOnline at IPServidorOnline, which answers as the main program's
''' "Status da Comunicação" calls it; the TERM runs OnStop, which does the logout.
''' </summary>
Public Class ServicoOnlineTestes

    <Fact>
    Public Sub OnStartHospedaOServicoQueRespondeOStatusEOnStopFazLogout()
        Dim conexao As String = BancoTeste.CriaBanco("online")
        Try
            Dim sessao As New Sessao()
            sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
            sessao.ConexaoBancoDeDados = conexao
            Dim porta As Integer = PortaLivre()
            sessao.SalvarConfig("IPServidorOnline", "127.0.0.1:" & porta.ToString)
            ServicoMono.GaranteFormatoData()

            Using servico As New ServicoMono("GalneliaAcademiaNetSOnline.exe", conexao)
                servico.Inicia()

                Dim binding As New NetTcpBinding()
                binding.Security.Mode = SecurityMode.None
                Dim fabrica As New ChannelFactory(Of IWCFServicoOnline)(binding, "net.tcp://127.0.0.1:" & porta.ToString)
                Dim status As Boolean? = Nothing
                For i As Integer = 1 To 120
                    Try
                        Dim canal As IWCFServicoOnline = fabrica.CreateChannel()
                        status = canal.VerificaStatusEquipamentoServidor(1)
                        CType(canal, ICommunicationObject).Close()
                        Exit For
                    Catch ex As Exception When TypeOf ex Is CommunicationException OrElse TypeOf ex Is Net.Sockets.SocketException
                        ' Until the host opens: under Mono, CreateChannel already connects and refuses with SocketException.
                        Threading.Thread.Sleep(500)
                    End Try
                Next

                Assert.True(status.HasValue, "sem resposta do serviço. " & servico.Log("Log-Erros.txt"))
                ' No online equipment registered: equipment 1 is not connected.
                Assert.False(status.Value)

                Assert.True(servico.Para(30), "OnStop não terminou")
                Assert.Equal("", servico.Log("Log-Erros.txt"))
            End Using

            Using logs As DataTable = New Consultas(sessao).RetornaTabela("select acao_id from logs where obs = 'SISTEMA: Comunicação online' order by id", 0, False)
                Assert.Equal(New Integer() {CInt(TiposLog.Login), 2}, logs.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
            End Using
        Finally
            BancoTeste.ApagaBanco(conexao)
        End Try
    End Sub

    Private Function PortaLivre() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return p
    End Function

End Class
