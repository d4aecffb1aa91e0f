Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Simuladores
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' A Digicon MCA Net turnstile online at 127.0.0.1, saved as the equipment register saves it, with the
''' terminal stand-in listening on the port of its configuration; online communication started as the
''' Online service starts it (ComunicacaoOnline.Iniciar(0)) and through the main program's "Ligar Online".
''' </summary>
Public Class AcessoCatracaTestes

    ''' <summary>Each test's database: the turnstile on a free port and people 2001 (allowed), 2002 (blocked) and 2003 (no schedule).</summary>
    Private Function Prepara(ByRef conexao As String, ByRef porta As Integer, ByRef equipamentoID As Integer, ByRef pessoas() As Integer) As Sessao
        ' Every test calls this for its own new database file, so the rows and the single access
        ' event that AssertAcesso expects never carry over between tests.
        conexao = BancoTeste.CriaBanco("catraca")
        Dim sessao As New Sessao()
        sessao.TipoSistema = TiposSistema.AcademiaNet
        sessao.CaminhoApp = AppDomain.CurrentDomain.BaseDirectory
        sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
        sessao.ConexaoBancoDeDados = conexao
        Dim usuario As Usuarios.stuUSUARIOS = Nothing
        ' User 1 must already exist in the database the scripts create; LocalizarUsuario fills
        ' usuario through its ByRef argument and returns False if the user is not found.
        Assert.True(New Usuarios(sessao).LocalizarUsuario(1, usuario))
        sessao.DadosUsuario = usuario
        ' PortaLivre() lets the system pick an unused loopback port and frees it again, so
        ' IPServidorOnline is saved with a port that nothing was listening on.
        sessao.SalvarConfig("IPServidorOnline", "127.0.0.1:" & PortaLivre().ToString)

        ' The MCA Net port is a Short in the configuration: a free one below 32768.
        porta = 3000
        ' Tries ports from 3000 upward until one can be bound on loopback: if 3000 and 3001 are
        ' taken, porta ends as 3002. That stays far below the 32767 limit of CShort.
        Do Until PortaLivre(porta)
            porta += 1
        Loop
        Dim mca As New DigiconMCANet(sessao)
        ' Starts from the config that RetornaConfigEquipamento gives for an empty string. Only the
        ' fields set below are changed before it is serialized.
        Dim cfg As DigiconMCANet.McaNetConfig = mca.RetornaConfigEquipamento("")
        cfg.TipoComunicacao = DigiconMCANet.McaNetTipoCom.Online
        ' The online communication has to connect to the terminal on this port. AguardaComputador
        ' fails if it connects anywhere else.
        cfg.PortaCom = CShort(porta)
        cfg.SenhaTecnica = "" : cfg.TcpIPSubRede = "" : cfg.TcpIPGateway = ""
        ' Config holds the serialized MCA Net settings, so the equipment row carries the Online
        ' mode and port set above.
        Dim eqp As New Equipamentos.stuEQUIPAMENTO With {.Codigo = "1", .Descricao = "CATRACA MCA", .Tipo = 8, .Online = True,
            .TipoComunicacao = TipoComunicacao.TcpIP, .IP = "127.0.0.1", .Catraca = True, .TempoAcionamento = 5, .TempoMsg = 3,
            .Config = mca.RetornaString(cfg)}
        Dim objEQP As New Equipamentos(sessao)
        Assert.Equal(Equipamentos.ResultadoGravacaoEquipamento.OK, objEQP.IncluirEquipamento(eqp))
        ' Looks the turnstile up again by its description. That works because this is the only
        ' equipment with that description in the new database.
        equipamentoID = objEQP.RetornaID("CATRACA MCA")

        Dim nivel As Integer = BancoTeste.Insere(conexao, "insert into niveis (descricao, usar_rota, rota_sem_funcao) values ('LIVRE', 0, 0) returning id")
        ' Gives level LIVRE access to the turnstile under schedule 1, which the creation scripts
        ' must provide. People with that schedule are let in.
        BancoTeste.Insere(conexao, "insert into niveis_itens (nivel_id, equipamento_id, horario_id) values (" & nivel & ", " & equipamentoID & ", 1) returning id")
        ' This schedule gets no periods, so no time falls inside it. Person 2003 is refused with
        ' "Fora do horário".
        Dim semHorario As Integer = BancoTeste.Insere(conexao, "insert into horarios (nome) values ('NENHUM PERIODO') returning id")
        ' The arguments are card, estado, schedule and level. Only 2002 has estado 1, which the
        ' first test expects to be refused as blocked. The array index follows the card order: 0
        ' is 2001, 1 is 2002, 2 is 2003.
        pessoas = {Pessoa(conexao, "2001", 0, 1, nivel), Pessoa(conexao, "2002", 1, 1, nivel), Pessoa(conexao, "2003", 0, semHorario, nivel)}
        Return sessao
    End Function

    <Fact>
    Public Sub CatracaMcaNetLiberaQuemPodeENegaOBloqueadoEODesconhecido()
        Dim conexao As String = Nothing, porta, equipamentoID As Integer, pessoas() As Integer = Nothing
        Dim sessao As Sessao = Prepara(conexao, porta, equipamentoID, pessoas)

        ' A Topdata Inner online beside it, without EasyInner.dll here: the communication reports the error and the turnstile goes on.
        Assert.Equal(Equipamentos.ResultadoGravacaoEquipamento.OK, New Equipamentos(sessao).IncluirEquipamento(New Equipamentos.stuEQUIPAMENTO With {
            .Codigo = "2", .Descricao = "TOPDATA PORTARIA", .Tipo = 5, .Online = True, .TipoComunicacao = TipoComunicacao.TcpIP, .IP = "127.0.0.2", .Config = ""}))
        ' The communication is built on the session that holds the two equipment rows, so Iniciar
        ' opens both the turnstile and the Topdata equipment.
        Dim comunicacao As New ComunicacaoOnline(sessao, False)
        ' A ConcurrentQueue lets the handler add messages from whichever thread raises
        ' GerouException while the test reads them later.
        Dim erros As New Concurrent.ConcurrentQueue(Of String)
        AddHandler comunicacao.GerouException, Sub(ex As Exception) erros.Enqueue(ex.Message)
        Using terminal As New SimuladorMcaNet(porta)
            ' The terminal must be listening before Iniciar, otherwise the communication would
            ' have nothing to connect to.
            terminal.Escutar()
            Try
                Assert.True(comunicacao.Iniciar(0))
                ' Waits, with a limit of 30, until the communication has connected to the
                ' terminal. A card passed earlier would get no answer.
                Assert.True(terminal.AguardaComputador(30), "o online não conectou ao terminal")

                Dim r As SimuladorMcaNet.Resposta = terminal.PassaCartao("2001")
                Assert.NotNull(r)
                ' Sentido is a byte on the terminal's side, so the enum value is converted before
                ' the comparison.
                Assert.Equal(CByte(TiposRespostaOnline.Entrada), r.Sentido)
                Assert.Contains("LIBERADO", r.Mensagem)
                ' Checks that exactly one event was written for person 2001, on this turnstile,
                ' with negado 0.
                AssertAcesso(sessao, pessoas(0), equipamentoID, 0)

                r = terminal.PassaCartao("2002")
                Assert.NotNull(r)
                Assert.Equal(CByte(TiposRespostaOnline.Negado), r.Sentido)
                Assert.Contains("Pessoa bloqueada", r.Mensagem, StringComparison.OrdinalIgnoreCase)
                AssertAcesso(sessao, pessoas(1), equipamentoID, 1)

                ' This card belongs to no person in the database. Only a refusal is required, with
                ' no message text checked.
                r = terminal.PassaCartao("999999")
                Assert.NotNull(r)
                Assert.False(r.Liberado)
                ' The Topdata equipment's error was reported through GerouException, and the
                ' turnstile still answered all three cards.
                Assert.Contains(erros, Function(m) m.Contains("EasyInner.dll"))
            Finally
                ' The communication is stopped before the database is dropped, because Firebird
                ' does not drop a database that still has connections.
                comunicacao.Finalizar(0)
                BancoTeste.ApagaBanco(conexao)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' the main program's Movimentações > Controle de Acesso > Ligar Online: without the Online service's agent beside the
    ''' program, frmONLINE starts the communication and shows each passage.
    ''' </summary>
    <Fact>
    Public Sub LigarOnlineDoProgramaPrincipalAbreAComunicacaoEMostraOAcesso()
        Dim conexao As String = Nothing, porta, equipamentoID As Integer, pessoas() As Integer = Nothing
        Dim sessao As Sessao = Prepara(conexao, porta, equipamentoID, pessoas)
        ' Without the main window open, the form cannot be its MDI child: Abre_Form opens it on its own, as outside SistemaPrincipal.
        Dim programa As Reflection.Assembly = GetType(Galnelia.AcademiaWinforms.frmPRINCIPAL).Assembly
        ' The main program reads its session from this shared field, so the form code works on the
        ' test's database without the program's login.
        programa.GetType("Galnelia.AcademiaWinforms.modPRINCIPAL").GetField("DLLSessao").SetValue(Nothing, sessao)

        Using terminal As New SimuladorMcaNet(porta)
            terminal.Escutar()
            Try
                Dim principal As New Galnelia.AcademiaWinforms.frmPRINCIPAL
                ' Calls the private handler of the Ligar Online menu item, just as a click would,
                ' on a main window that is never shown.
                GetType(Galnelia.AcademiaWinforms.frmPRINCIPAL).GetMethod("mnu2ONLINE_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Invoke(principal, {Nothing, EventArgs.Empty})
                ' OpenForms is looked up by form name and gives Nothing if the handler did not
                ' open frmONLINE.
                Dim monitor As Form = Application.OpenForms("frmONLINE")
                Assert.NotNull(monitor)
                Assert.True(terminal.AguardaComputador(30), "o Ligar Online não conectou ao terminal")

                ' Searches every nested container for the text box. Index 0 throws if it does not
                ' exist.
                Dim liberacao As Control = monitor.Controls.Find("txtLIBERACAO", True)(0)
                ' Passa keeps this thread processing window messages while the terminal waits.
                ' Without that, frmONLINE could not update txtLIBERACAO.
                Dim r As SimuladorMcaNet.Resposta = Passa(terminal, "2001")
                Assert.True(r.Liberado)
                Assert.Equal("Entrada", liberacao.Text)
                AssertAcesso(sessao, pessoas(0), equipamentoID, 0)

                ' Person 2003 is active and on the allowed level, but the schedule has no periods,
                ' so the refusal comes from the time check alone.
                r = Passa(terminal, "2003")
                Assert.Equal(CByte(TiposRespostaOnline.Negado), r.Sentido)
                Assert.Contains("Fora do hor", r.Mensagem, StringComparison.OrdinalIgnoreCase)
                Assert.Equal("Acesso negado", liberacao.Text)
                AssertAcesso(sessao, pessoas(2), equipamentoID, 1)

                ' The monitor is closed before the main window is disposed, and both happen before
                ' the Finally block drops the database.
                monitor.Close()
                principal.Dispose()
            Finally
                BancoTeste.ApagaBanco(conexao)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Enviar and Receber of the configuration tab and of the messages tab: DigiconMCANet sends the configuration
    ''' and the standard messages kept in the equipment's config, and after they changed on screen reads back from
    ''' the terminal the ones sent.
    ''' </summary>
    <Fact>
    Public Sub MensagensPadraoEnviadasVoltamDoTerminal()
        ' A bare Sessao is enough here: only the configuration and the messages are exchanged with
        ' the terminal, with no database.
        Dim mca As New DigiconMCANet(New Sessao())
        Dim porta As Integer = 3000
        Do Until PortaLivre(porta)
            porta += 1
        Loop
        Dim cfg As DigiconMCANet.McaNetConfig = mca.RetornaConfigEquipamento("")
        cfg.PortaCom = CShort(porta)
        cfg.SenhaTecnica = "" : cfg.TcpIPSubRede = "" : cfg.TcpIPGateway = ""
        ' Keeps the serialized config from before the changes below. It is put back into
        ' eqp.Config so that only the receive calls can bring back the changed values.
        Dim tela As String = mca.RetornaString(cfg)
        ' None of these values match the defaults. After the round trip, each one shows whether
        ' the terminal returned what was sent.
        cfg.SenhaTecnica = "12345" : cfg.TipoComunicacao = DigiconMCANet.McaNetTipoCom.OnOff : cfg.UtilizaLista = True
        cfg.CfgTeclado = 0 : cfg.CfgBarras = 2 : cfg.CfgProximidade = 3 : cfg.CfgMifare = 1 : cfg.CfgBiometria = 2
        cfg.Acionamento1Config = 3 : cfg.Acionamento1Tempo = 6 : cfg.ReleConfig = 5 : cfg.ReleTempo = 9
        cfg.Sensor1Config = 1 : cfg.Sensor2Config = 4 : cfg.EstadoRele = 1 : cfg.EstadoSensor2 = 1
        ' Two lines of 16 each, as the window joins them.
        cfg.TipoMsgPadrao = 2 : cfg.MsgPadrao = "BEM-VINDO       ACADEMIA        "
        cfg.TipoMsgEntrada = 3 : cfg.TempoMsgEntrada = 4 : cfg.MsgEntrada = "ENTRADA         LIBERADA        "
        cfg.TipoMsgSaida = 4 : cfg.TempoMsgSaida = 2 : cfg.MsgSaida = "                ATÉ LOGO        "
        ' eqp.Config holds the changed configuration that both send calls read.
        Dim eqp As New Equipamentos.stuEQUIPAMENTO With {.Codigo = "1", .IP = "127.0.0.1", .Config = mca.RetornaString(cfg)}

        Using terminal As New SimuladorMcaNet(porta)
            terminal.Escutar()
            Assert.False(mca.EnviaConfiguracoes(eqp).ErroComunicacao)
            Assert.False(mca.EnviaMsgPadrao(eqp).ErroComunicacao)
            ' Puts back the unchanged config, as if the screen had been edited after sending.
            eqp.Config = tela
            Assert.False(mca.RecebeConfiguracoes(eqp).ErroComunicacao)
            ' Both receive calls must write what they read from the terminal into eqp.Config,
            ' since the assert below reads nothing else.
            Assert.False(mca.RecebeMsgPadrao(eqp).ErroComunicacao)
        End Using

        ' Compares the whole serialized string, so every field sent must come back the same,
        ' including SenhaTecnica "12345" and all three 32-character messages.
        Assert.Equal(mca.RetornaString(cfg), eqp.Config)
    End Sub

    ''' <summary>
    ''' Receber lista de digitais: the terminal answers a page of one entry (count, 4-byte ID, day, month, year - 2000,
    ''' hour, minute, second) and then an empty page, each in two TCP segments; the entry is listed.
    ''' </summary>
    <Fact>
    Public Sub ListaDeDigitaisDoTerminalERecebida()
        Dim conexao As String = BancoTeste.CriaBanco("digitais")
        Dim sessao As New Sessao()
        sessao.TipoSistema = TiposSistema.AcademiaNet
        sessao.CaminhoApp = AppDomain.CurrentDomain.BaseDirectory
        sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
        sessao.ConexaoBancoDeDados = conexao
        Dim mca As New DigiconMCANet(sessao)
        Dim porta As Integer = 3000
        Do Until PortaLivre(porta)
            porta += 1
        Loop
        Dim cfg As DigiconMCANet.McaNetConfig = mca.RetornaConfigEquipamento("")
        cfg.PortaCom = CShort(porta)
        cfg.SenhaTecnica = "" : cfg.TcpIPSubRede = "" : cfg.TcpIPGateway = ""
        Dim eqp As New Equipamentos.stuEQUIPAMENTO With {.Codigo = "1", .IP = "127.0.0.1", .Config = mca.RetornaString(cfg)}
        ' The list is given the session that RecebeListaDigitais needs to fill it against the test
        ' database.
        Dim lista As New DataTableListaDigitais With {.minhaSESSAO = sessao}

        ' A plain listener instead of SimuladorMcaNet gives the test byte-level control over how
        ' each answer is cut into TCP segments.
        Dim ouvinte As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, porta)
        ouvinte.Start()
        Dim terminal As Task = Task.Run(Sub()
                                            ' Accepts a single connection, so both pages must be
                                            ' requested over the same connection.
                                            Using cliente As Net.Sockets.TcpClient = ouvinte.AcceptTcpClient()
                                                Dim s As Net.Sockets.NetworkStream = cliente.GetStream()
                                                Dim leitor As New IO.BinaryReader(s)
                                                ' The first page carries the one entry the asserts
                                                ' expect, and the second page, a count of zero, ends
                                                ' the listing.
                                                For Each pagina As Byte() In {New Byte() {1, 0, 0, 4, 210, 15, 3, 24, 10, 20, 30}, New Byte() {0}}
                                                    Dim cab() As Byte = leitor.ReadBytes(10)
                                                    ' Drops the rest of the request. Its length is the
                                                    ' big-endian value of header bytes 7 and 8: for 0
                                                    ' and 5 that is 0 × 256 + 5 = 5 bytes.
                                                    leitor.ReadBytes(cab(7) * 256 + cab(8))
                                                    Dim quadro As New List(Of Byte) From {9, 8, 2, 1, 0, 1, 176, 0, CByte(pagina.Length)}
                                                    quadro.AddRange(pagina)
                                                    ' The checksum is the sum of every byte mod 256, put
                                                    ' at index 9, between the header and the page. For
                                                    ' the empty page, 9+8+2+1+0+1+176+0+1+0 = 198, which
                                                    ' gives 9,8,2,1,0,1,176,0,1,198,0.
                                                    quadro.Insert(9, CByte(quadro.Sum(Function(b) CInt(b)) Mod 256))
                                                    ' Each answer comes in two TCP segments, the second 200 ms after the first.
                                                    s.Write(quadro.ToArray(), 0, 4)
                                                    s.Flush()
                                                    Threading.Thread.Sleep(200)
                                                    ' The reader on the computer side first gets 4 bytes
                                                    ' and the rest later, so it has to join partial
                                                    ' reads into a whole frame before checking it.
                                                    s.Write(quadro.ToArray(), 4, quadro.Count - 4)
                                                Next
                                            End Using
                                        End Sub)
        Try
            ' Blocks until both pages are read. An error comes back in the result, not as an
            ' exception, and the assert shows MensagemErro if it fails.
            Dim resp As stuRESPOSTA_OFFLINE = mca.RecebeListaDigitais(eqp, lista)
            Assert.False(resp.ErroComunicacao, resp.MensagemErro)
            Assert.Single(lista.Rows)
            Assert.Equal("1234", CStr(lista.Rows(0)("n_identificador")))
            Assert.Equal(New Date(2024, 3, 15, 10, 20, 30), CDate(lista.Rows(0)("data_cadastro")))
        Finally
            ouvinte.Stop()
            BancoTeste.ApagaBanco(conexao)
        End Try
    End Sub

    ''' <summary>frmONLINE shows the passage through the UI thread: it is served while the terminal waits for the answer.</summary>
    Private Function Passa(ByVal terminal As SimuladorMcaNet, ByVal Cartao As String) As SimuladorMcaNet.Resposta
        ' The card is passed on a pool thread, so that this thread stays free to process window
        ' messages while the terminal waits for its answer.
        Dim passagem As Task(Of SimuladorMcaNet.Resposta) = Task.Run(Function() terminal.PassaCartao(Cartao))
        Dim limite As Date = Now.AddSeconds(30)
        ' Stops after 30 seconds so that a missing answer fails the test instead of hanging it.
        ' DoEvents processes the form's pending messages, and the 20 ms sleep keeps the loop from
        ' spinning.
        Do Until passagem.IsCompleted OrElse Now > limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' One more pass picks up the form update posted just before the answer came back, so
        ' txtLIBERACAO is current when the caller checks it.
        Application.DoEvents()
        Assert.True(passagem.IsCompleted, "o terminal não teve resposta para " & Cartao)
        Assert.NotNull(passagem.Result)
        Return passagem.Result
    End Function

    Private Sub AssertAcesso(ByVal sessao As Sessao, ByVal PessoaID As Integer, ByVal EquipamentoID As Integer, ByVal Negado As Integer)
        ' Filters by person only, so a second pass by the same person, on any equipment, breaks
        ' the single-row assert.
        Dim acessos As DataTable = New Consultas(sessao).RetornaTabela("select equipamento_id, negado from eventos_acessos where pessoa_id = " & PessoaID, 0, False)
        Assert.Equal(1, acessos.Rows.Count)
        Assert.Equal(EquipamentoID, CInt(acessos.Rows(0)("equipamento_id")))
        Assert.Equal(Negado, CInt(acessos.Rows(0)("negado")))
    End Sub

    ''' <summary>
    ''' Estado, schedule and level come from the caller. Class 1, master 0 and the other flags are
    ''' the same for every person, and the returned value is the new id.
    ''' </summary>
    Private Function Pessoa(ByVal conexao As String, ByVal Cartao As String, ByVal Estado As Integer, ByVal HorarioID As Integer, ByVal NivelID As Integer) As Integer
        Return BancoTeste.Insere(conexao, "insert into pessoas (estado, n_identificador, nome, classificacao_id, horario_id, nivel_id, master, ultimo_acesso_entrada, liberacao_imediata) " &
                      "values (" & Estado & ", '" & Cartao & "', 'PESSOA " & Cartao & "', 1, " & HorarioID & ", " & NivelID & ", 0, 0, 0) returning id")
    End Function

    Private Function PortaLivre(ByVal porta As Integer) As Boolean
        Try
            ' Binding succeeds only if nothing holds the port on loopback. A SocketException means
            ' it is taken, and any other exception is passed on.
            Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, porta)
            l.Start()
            l.Stop()
            Return True
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    Private Function PortaLivre() As Integer
        ' Port 0 lets the system choose. The chosen port is read from LocalEndpoint while the
        ' listener is still started.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return p
    End Function

End Class
