Imports FirebirdSql.Data.FirebirdClient
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Simuladores
Imports Xunit

''' <summary>
''' Uma catraca Digicon MCA Net online em 127.0.0.1, gravada como o cadastro de equipamentos a grava,
''' com o simulador do terminal escutando na porta da sua configuração; a comunicação online iniciada
''' como o serviço Online e o "Ligar Online" do 001 a iniciam (ComunicacaoOnline.Iniciar(0)).
''' </summary>
Public Class AcessoCatracaTestes

    <Fact>
    Public Sub CatracaMcaNetLiberaQuemPodeENegaOBloqueadoEODesconhecido()
        Dim conexao As String = BancoTeste.CriaBanco("catraca")
        Dim sessao As New Sessao()
        sessao.TipoSistema = TiposSistema.AcademiaNet
        sessao.CaminhoApp = AppDomain.CurrentDomain.BaseDirectory
        sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
        sessao.ConexaoBancoDeDados = conexao
        Dim usuario As Usuarios.stuUSUARIOS = Nothing
        Assert.True(New Usuarios(sessao).LocalizarUsuario(1, usuario))
        sessao.DadosUsuario = usuario
        sessao.SalvarConfig("IPServidorOnline", "127.0.0.1:" & PortaLivre().ToString)

        ' A porta do MCA Net é um Short na configuração: uma livre abaixo de 32768.
        Dim porta As Integer = 3000
        Do Until PortaLivre(porta)
            porta += 1
        Loop
        Dim mca As New DigiconMCANet(sessao)
        Dim cfg As DigiconMCANet.McaNetConfig = mca.RetornaConfigEquipamento("")
        cfg.TipoComunicacao = DigiconMCANet.McaNetTipoCom.Online
        cfg.PortaCom = CShort(porta)
        cfg.SenhaTecnica = "" : cfg.TcpIPSubRede = "" : cfg.TcpIPGateway = ""
        Dim eqp As New Equipamentos.stuEQUIPAMENTO With {.Codigo = "1", .Descricao = "CATRACA MCA", .Tipo = 8, .Online = True,
            .TipoComunicacao = TipoComunicacao.TcpIP, .IP = "127.0.0.1", .Catraca = True, .TempoAcionamento = 5, .TempoMsg = 3,
            .Config = mca.RetornaString(cfg)}
        Dim objEQP As New Equipamentos(sessao)
        Assert.Equal(Equipamentos.ResultadoGravacaoEquipamento.OK, objEQP.IncluirEquipamento(eqp))
        Dim equipamentoID As Integer = objEQP.RetornaID("CATRACA MCA")

        Dim nivel As Integer = Insere(conexao, "insert into niveis (descricao, usar_rota, rota_sem_funcao) values ('LIVRE', 0, 0) returning id")
        Insere(conexao, "insert into niveis_itens (nivel_id, equipamento_id, horario_id) values (" & nivel & ", " & equipamentoID & ", 1) returning id")
        Dim liberado As Integer = Pessoa(conexao, "2001", 0, nivel)
        Dim bloqueado As Integer = Pessoa(conexao, "2002", 1, nivel)

        Dim comunicacao As New ComunicacaoOnline(sessao, False)
        Using terminal As New SimuladorMcaNet(porta)
            terminal.Escutar()
            Try
                Assert.True(comunicacao.Iniciar(0))
                Assert.True(terminal.AguardaComputador(30), "o online não conectou ao terminal")

                Dim r As SimuladorMcaNet.Resposta = terminal.PassaCartao("2001")
                Assert.NotNull(r)
                Assert.Equal(CByte(TiposRespostaOnline.Entrada), r.Sentido)
                Assert.Contains("LIBERADO", r.Mensagem)
                AssertAcesso(sessao, liberado, equipamentoID, 0)

                r = terminal.PassaCartao("2002")
                Assert.NotNull(r)
                Assert.Equal(CByte(TiposRespostaOnline.Negado), r.Sentido)
                Assert.Contains("Pessoa bloqueada", r.Mensagem, StringComparison.OrdinalIgnoreCase)
                AssertAcesso(sessao, bloqueado, equipamentoID, 1)

                r = terminal.PassaCartao("999999")
                Assert.NotNull(r)
                Assert.False(r.Liberado)
            Finally
                comunicacao.Finalizar(0)
                BancoTeste.ApagaBanco(conexao)
            End Try
        End Using
    End Sub

    Private Sub AssertAcesso(ByVal sessao As Sessao, ByVal PessoaID As Integer, ByVal EquipamentoID As Integer, ByVal Negado As Integer)
        Dim acessos As DataTable = New Consultas(sessao).RetornaTabela("select equipamento_id, negado from eventos_acessos where pessoa_id = " & PessoaID, 0, False)
        Assert.Equal(1, acessos.Rows.Count)
        Assert.Equal(EquipamentoID, CInt(acessos.Rows(0)("equipamento_id")))
        Assert.Equal(Negado, CInt(acessos.Rows(0)("negado")))
    End Sub

    Private Function Pessoa(ByVal conexao As String, ByVal Cartao As String, ByVal Estado As Integer, ByVal NivelID As Integer) As Integer
        Return Insere(conexao, "insert into pessoas (estado, n_identificador, nome, classificacao_id, horario_id, nivel_id, master, ultimo_acesso_entrada, liberacao_imediata) " &
                      "values (" & Estado & ", '" & Cartao & "', 'PESSOA " & Cartao & "', 1, 1, " & NivelID & ", 0, 0, 0) returning id")
    End Function

    Private Function Insere(ByVal conexao As String, ByVal sql As String) As Integer
        Using c As New FbConnection(conexao)
            c.Open()
            Using cmd As New FbCommand(sql, c)
                Return CInt(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    Private Function PortaLivre(ByVal porta As Integer) As Boolean
        Try
            Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, porta)
            l.Start()
            l.Stop()
            Return True
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    Private Function PortaLivre() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return p
    End Function

End Class
