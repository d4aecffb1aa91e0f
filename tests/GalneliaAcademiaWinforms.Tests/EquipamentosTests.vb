Imports Galnelia.Academia
Imports Galnelia.Comum
Imports Xunit

''' <summary>A new database for the Manutenções > Equipamentos and Controle de Acesso screens, with user 1.</summary>
Public Class BancoEquipamentos
    Inherits BancoSessao

    ''' <summary>
    ''' The base constructor receives the text "equipamentos"; the Sessao used by NovoEquipamento
    ''' and the Conexao used by the tests below come from that base.
    ''' </summary>
    Public Sub New()
        MyBase.New("equipamentos")
    End Sub

    ''' <summary>Saves an equipment as frmEQUIPAMENTOS_DADOS does and returns its id.</summary>
    Public Function NovoEquipamento(ByVal Codigo As String, ByVal Descricao As String, ByVal Tipo As Byte, ByVal Config As String) As Integer
        Dim eq As New Equipamentos(Sessao)
        Dim d As New Equipamentos.stuEQUIPAMENTO With {.Codigo = Codigo, .Descricao = Descricao, .Tipo = Tipo,
            .TipoComunicacao = TipoComunicacao.TcpIP, .IP = "127.0.0." & Codigo, .VersaoEpron = 6, .Config = Config}
        ' Asserting inside the helper makes a refused insert fail whichever test called it, before
        ' any id is looked up.
        Assert.Equal(Equipamentos.ResultadoGravacaoEquipamento.OK, eq.IncluirEquipamento(d))
        ' The id is looked up by description, so each call in this class passes a different
        ' description.
        Return eq.RetornaID(Descricao)
    End Function
End Class

''' <summary>Manutenções > Equipamentos: registration and settings, scheduling, functions, messages, cameras, special equipment; Receber de Arquivo.</summary>
Public Class EquipamentosTestes
    Implements IClassFixture(Of BancoEquipamentos)

    ''' <summary>
    ''' xUnit builds one BancoEquipamentos for the whole class and hands it to every test, so rows
    ''' added by one test stay for the others.
    ''' </summary>
    Private ReadOnly b As BancoEquipamentos
    Private ReadOnly s As Sessao

    Public Sub New(ByVal banco As BancoEquipamentos)
        b = banco
        s = banco.Sessao
    End Sub

    <Fact>
    Public Sub CadastroDeEquipamentosComConfiguracoes()
        ' A Henry configuration is parsed from an empty string, two fields are changed, and it is
        ' serialised into the equipment's Config text.
        Dim eq As New Equipamentos(s)
        Dim h6 As New Henry6x(s)
        Dim cfg As Henry6x.stuConfig = h6.StringParaConfiguracoes("")
        cfg.Leitor1 = Henry6x.EstadoLeitor.SaidaEntrada
        cfg.PortaTCP = 3001
        Dim idHenry As Integer = b.NovoEquipamento("1", "HENRY CATRACA", 0, h6.ConfiguracoesParaString(cfg))
        ' Type 5 with an empty Config; its configuration is filled in below through Inner.
        Dim idInner As Integer = b.NovoEquipamento("2", "TOPDATA PORTARIA", 5, "")

        ' An empty code or description is refused with the screen's message.
        Assert.Equal(Equipamentos.ResultadoGravacaoEquipamento.CodigoVazio,
                     eq.IncluirEquipamento(New Equipamentos.stuEQUIPAMENTO With {.Codigo = "", .Descricao = "X", .IP = "127.0.0.1", .TipoComunicacao = TipoComunicacao.TcpIP}))
        ' The code is present here, so only the empty description can cause the refusal.
        Assert.Equal(Equipamentos.ResultadoGravacaoEquipamento.DescricaoVazia,
                     eq.IncluirEquipamento(New Equipamentos.stuEQUIPAMENTO With {.Codigo = "3", .Descricao = "", .IP = "127.0.0.1", .TipoComunicacao = TipoComunicacao.TcpIP}))

        ' Alterar keeps the device's configuration; the configuration screens write it again with SalvaConfig.
        Dim lido As Equipamentos.stuEQUIPAMENTO = Nothing
        ' LocalizarEquipamento fills lido from the saved row and returns whether it found it.
        Assert.True(eq.LocalizarEquipamento(idInner, lido))
        lido.Descricao = "TOPDATA RECEPCAO"
        Assert.Equal(Equipamentos.ResultadoGravacaoEquipamento.OK, eq.AlterarEquipamento(idInner, lido))
        Dim inner As New Inner(s)
        ' The Config read back is parsed into Inner's structure, changed, and saved on its own
        ' with SalvaConfig.
        Dim ci As Inner.ConfigInner = inner.RetornaConfig(lido.Config)
        ci.QuantidadeDigitos = 12
        Assert.True(eq.SalvaConfig(idInner, inner.RetornaStringConfig(ci)))

        ' Reading again checks both the description from AlterarEquipamento and the digit count
        ' from SalvaConfig.
        Assert.True(eq.LocalizarEquipamento(idInner, lido))
        Assert.Equal("TOPDATA RECEPCAO", lido.Descricao)
        Assert.Equal(12, inner.RetornaConfig(lido.Config).QuantidadeDigitos)
        ' The Henry reader state survives the round trip through the database via RetornaConfig by
        ' id.
        Assert.Equal(Henry6x.EstadoLeitor.SaidaEntrada, h6.StringParaConfiguracoes(eq.RetornaConfig(idHenry)).Leitor1)

        ' The consistency group of frmEQUIPAMENTOS_DADOS.
        eq.IncluiConsistencia(idHenry, idInner)
        ' The group is returned as parenthesised ids, so if idInner were 2 the text would be
        ' "(2)".
        Assert.Equal("(" & idInner & ")", eq.RetornaConsistencias(idHenry))
    End Sub

    <Fact>
    Public Sub EnviarAoEquipamentoSemConexaoDaErro()
        ' Nothing listens on 127.0.0.1:1; the send comes back through the "not connected" path.
        Dim h6 As New Henry6x(s)
        ' Only the port is changed; on port 1 of the loopback address the connection is refused.
        Dim cfg As Henry6x.stuConfig = h6.StringParaConfiguracoes("")
        cfg.PortaTCP = 1
        ' ID 99 and code "9" are given directly; this structure is never saved before the send.
        Dim d As New Equipamentos.stuEQUIPAMENTO With {.ID = 99, .Codigo = "9", .IP = "127.0.0.1", .TipoComunicacao = TipoComunicacao.TcpIP,
            .Config = h6.ConfiguracoesParaString(cfg)}
        Assert.True(h6.EnviaConfiguracoes(d).ErroComunicacao)
    End Sub

    <Fact>
    Public Sub ProveuEVirdiComunicamPorSuasClasses()
        ' The offline communication picks the device class by the catalogue's brand; a type the
        ' catalogue does not know is answered as done without any device. Neither terminal is there.
        Dim comu As New ComunicacaoOffline(s)
        ' The helper's id goes straight to the send, so each device is looked up by its saved
        ' type, 16 here and 18 below.
        Assert.True(comu.EnviarDataHora(b.NovoEquipamento("16", "PROVEU CATRACA", 16, "")).ErroComunicacao)
        Assert.True(comu.EnviarPessoas(b.NovoEquipamento("18", "VIRDI PORTA", 18, ""), False, False).ErroComunicacao)
    End Sub

    <Fact>
    Public Sub AgendamentoDeComunicacao()
        Dim ag As New AgendaComunicacao(s)
        ' Hora is kept as text, and the digital transfer is limited to new and changed records.
        Dim d As New AgendaComunicacao.stuAGENDACOM With {.Tarefa = TipoAgendamentoCom.Diariamente, .Data = Today, .Hora = "08:30",
            .EnviarPessoas = True, .EnviarDigitais = True,
            .TipoEnvioDigital = AgendaComunicacao.stuAGENDACOM.TipoTransferenciaDigital.ENVIAR_NOVAS_ALTERADAS}
        Assert.Equal(AgendaComunicacao.ResultadoGravacaoAgendaCom.OK, ag.IncluirAgendaCom(d))
        ' IncluirAgendaCom returns only a result, so the new id is taken as the highest id in
        ' agenda_comunicacao.
        Dim id As Integer = CInt(New Consultas(s).RetornaTabela("select max(id) from agenda_comunicacao", 0, False).Rows(0)(0))

        Dim lido As AgendaComunicacao.stuAGENDACOM = Nothing
        Assert.True(ag.LocalizarAgendaCom(id, lido))
        Assert.Equal("08:30", lido.Hora)
        ' TipoEnvioDigital is read back as a Byte, so the enum is converted with CByte for
        ' Assert.Equal to compare equal types.
        Assert.Equal(CByte(AgendaComunicacao.stuAGENDACOM.TipoTransferenciaDigital.ENVIAR_NOVAS_ALTERADAS), lido.TipoEnvioDigital)
        ' The schedule is deleted, so no row from this test is left for the others.
        Assert.Equal(AgendaComunicacao.ResultadoExclusaoAgendaCom.OK, ag.ExcluirAgendaCom(id))
    End Sub

    <Fact>
    Public Sub FuncoesDoEquipamento()
        Dim f As New EquipamentosFuncoes(s)
        Assert.Equal(EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.OK, f.IncluirEquipFuncao(New EquipamentosFuncoes.stuEQUIPFUNCAO With {.Codigo = "1", .Descricao = "ALMOCO"}))
        Assert.Equal(EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.CodigoVazio, f.IncluirEquipFuncao(New EquipamentosFuncoes.stuEQUIPFUNCAO With {.Codigo = "", .Descricao = "X"}))
        ' Functions are looked up by code, unlike equipment and cameras, which are looked up by
        ' description.
        Dim id As Integer = f.RetornaID("1")
        Assert.Equal(EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.OK, f.AlterarEquipFuncao(id, New EquipamentosFuncoes.stuEQUIPFUNCAO With {.Codigo = "1", .Descricao = "INTERVALO"}))
        ' The description read by id shows the change went through with the same code.
        Assert.Equal("INTERVALO", f.RetornaDescricao(id))
    End Sub

    <Fact>
    Public Sub MensagensEspecificasPedemPessoaEMensagem()
        Dim m As New MensagensEspecificas(s)
        ' The message is filled, so the missing person alone causes the result.
        Assert.Equal(MensagensEspecificas.ResultadoGravacaoMensagem.PessoaIDVazio,
                     m.IncluirMensagem(New MensagensEspecificas.stuMensagemEspecifica With {.Mensagem = "PASSE NA RECEPCAO", .Data = Today, .Equipamentos = New List(Of Integer)}))
        ' PessoaID 1 is given, so this time only the empty message is refused.
        Assert.Equal(MensagensEspecificas.ResultadoGravacaoMensagem.MensagemVazia,
                     m.IncluirMensagem(New MensagensEspecificas.stuMensagemEspecifica With {.PessoaID = 1, .Mensagem = "", .Data = Today, .Equipamentos = New List(Of Integer)}))
    End Sub

    <Fact>
    Public Sub CamerasEServidorDVR()
        Dim c As New Cameras(s)
        Assert.Equal(Cameras.ResultadoGravacaoCamera.OK, c.IncluirCamera(New Cameras.stuCAMERA With {.Descricao = "ENTRADA", .Numero = 1, .Fabricante = Cameras.TipoFabricante.Seventh}))
        ' A camera with no description is refused even though Numero differs from the first.
        Assert.Equal(Cameras.ResultadoGravacaoCamera.DescricaoVazia, c.IncluirCamera(New Cameras.stuCAMERA With {.Descricao = "", .Numero = 2}))
        Dim id As Integer = c.RetornaID("ENTRADA")

        ' frmCONFIG_SEVENTH saves server, port and camera in the camera itself.
        Dim sv As New Seventh(s)
        ' Port and camera are given, so the missing server alone causes ServidorVazio.
        Assert.Equal(Seventh.ResultadoGravacaoConfigs.ServidorVazio, sv.SalvarConfigs(id, New Seventh.stuCONFIGS With {.Porta = 80, .Camera = "1"}))
        ' The camera text "2=Entrada" is stored as typed and read back unchanged.
        Assert.Equal(Seventh.ResultadoGravacaoConfigs.OK, sv.SalvarConfigs(id, New Seventh.stuCONFIGS With {.Servidor = "127.0.0.1", .Porta = 8080, .Usuario = "adm", .Senha = "x", .Camera = "2=Entrada"}))
        Dim lido As Seventh.stuCONFIGS = sv.RetornaConfigs(id)
        Assert.Equal(8080, lido.Porta)
        Assert.Equal("2=Entrada", lido.Camera)
    End Sub

    <Fact>
    Public Sub DigifortRecebeASenhaComoDigitada()
        ' frmCONFIG_DIGIFORT's password as typed; the Digifort server is a local HTTP server on a free port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim porta As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim servidor As New Net.HttpListener
        servidor.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        servidor.Start()
        Dim senhaRecebida As String = Nothing
        ' The task serves one request, keeps the AuthPass query value, and answers with a 4x4 PNG
        ' so RetornaUnicaImagem has an image to return.
        Threading.Tasks.Task.Run(Sub()
                                     Dim ctx As Net.HttpListenerContext = servidor.GetContext()
                                     ' QueryString gives the decoded value, so what is compared is
                                     ' the password the server understood.
                                     senhaRecebida = ctx.Request.QueryString("AuthPass")
                                     Using foto As New Drawing.Bitmap(4, 4), ms As New IO.MemoryStream
                                         foto.Save(ms, Drawing.Imaging.ImageFormat.Png)
                                         ctx.Response.OutputStream.Write(ms.ToArray, 0, CInt(ms.Length))
                                     End Using
                                     ctx.Response.Close()
                                 End Sub)
        ' The password holds & and +; sent raw in a query string, & would start a new parameter
        ' and + would read as a space.
        Dim dvr As New Digifort(s) With {.IP = "127.0.0.1", .Porta = porta, .Usuario = "adm", .Senha = "a&b+c", .Camera = "1"}
        Assert.NotNull(dvr.RetornaUnicaImagem())
        ' senhaRecebida is set before the response is written, so it is filled once the image has
        ' come back.
        servidor.Stop()
        Assert.Equal("a&b+c", senhaRecebida)
    End Sub

    <Fact>
    Public Sub CadastroDeEquipamentosEspeciais()
        Dim ee As New EquipamentosEspeciais(s)
        ' Special equipment of type 2 is saved with an empty configuration.
        Dim d As New EquipamentosEspeciais.stuEQUIPESP With {.Codigo = "1", .Descricao = "CONTROLADORA SALA", .Tipo = 2, .TipoComunicacao = TipoComunicacao.TcpIP, .IP = "127.0.0.9", .Config = ""}
        Assert.Equal(EquipamentosEspeciais.ResultadoGravacaoEquipEsp.OK, ee.IncluirEquipEsp(d))
        Assert.Equal(EquipamentosEspeciais.ResultadoGravacaoEquipEsp.DescricaoVazia, ee.IncluirEquipEsp(New EquipamentosEspeciais.stuEQUIPESP With {.Descricao = "", .Tipo = 2}))
        Dim id As Integer = ee.RetornaID("CONTROLADORA SALA")

        ' frmCONFIG_COMMBOX saves the model and the sensors as configuration text.
        Dim cb As New CommboxMIO
        ' Commbox configuration is parsed from an empty string, set to the MIO800 model, and saved
        ' as the equipment's Config text.
        Dim cfg As CommboxMIO.stuConfiguracoes = cb.RetornaEstruturaConfig("")
        cfg.Modelo = CommboxMIO.Modelo.MIO800
        cfg.Sensor1_EstadoNormal = 1
        Assert.True(ee.SalvaConfig(id, cb.RetornaStringConfig(cfg)))
        ' The relay count comes from the saved configuration: the MIO800 model gives 8.
        Assert.Equal(8, ee.QuantidadeReles(id))
    End Sub

    <Fact>
    Public Sub ReceberDeArquivoRejeitaEquipamentoDesconhecido()
        ' The only equipment this test adds has code 7.
        b.NovoEquipamento("7", "RELOGIO ARQUIVO", 0, "")
        Dim arq As New ArquivoImportacao(s)
        ' Fixed-width layout: registration at 1-6, day-month-year date at 7-14, hour at 15-18,
        ' equipment at 19.
        arq.SalvarConfigLayout(New ArquivoImportacao.stuLAYOUT With {.MatriculaInicio = 1, .MatriculaTamanho = 6, .DataInicio = 7, .DataTamanho = 8,
            .DataFormato = ArquivoImportacao.TipoFormatoDataImportacao.DiaMesAno, .HoraInicio = 15, .HoraTamanho = 4, .EquipamentoInicio = 19, .EquipamentoTamanho = 1})
        Dim nome As String = IO.Path.GetTempFileName()
        ' The line splits as "123456", "01012024", "0830" and "8", so the equipment code read is
        ' 8.
        IO.File.WriteAllText(nome, "1234560101202408308" & vbCrLf)
        ' No equipment has code 8.

        Dim r As ArquivoImportacao.stuRESPOSTA_IMPORTACAO = arq.ImportarArquivo(nome, True)
        ' The import as a whole succeeds while the line is rejected: nothing is processed and the
        ' rejected table has one row.
        Assert.Equal(ArquivoImportacao.TipoResposta.OK, r.Resposta)
        Assert.Equal(0L, r.RegistrosProcessados)
        Assert.Equal(1, r.Rejeitados.Rows.Count)
        IO.File.Delete(nome)
    End Sub

    <Fact>
    Public Sub GalneliaDVRDesligadoNaoDaImagem()
        ' A Galnelia DVR camera whose recorder is switched off: nothing listens on its port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim porta As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim dvr As New GalneliaDVR With {.IP = "127.0.0.1", .Porta = porta, .Camera = "1"}
        ' With nothing listening, RetornaUnicaImagem returns Nothing.
        Assert.Null(dvr.RetornaUnicaImagem())
    End Sub

    ''' <summary>Runs a screen's worker method on another thread, with cross-thread control access checked, while this thread pumps the screen's messages; returns what it threw.</summary>
    Private Shared Function NaOutraThread(ByVal Tela As Object, ByVal Metodo As String) As Exception
        ' erro is written on the worker thread and read only once that thread has ended.
        Dim erro As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              ' The method is found among public and non-public
                                              ' instance methods, so private screen handlers can
                                              ' be run.
                                              Tela.GetType().GetMethod(Metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(Tela, Nothing)
                                          Catch ex As Reflection.TargetInvocationException
                                              ' Invoke wraps what the method throws in
                                              ' TargetInvocationException; the inner exception is
                                              ' the one returned.
                                              erro = ex.InnerException
                                          End Try
                                      End Sub)
        ' With this check on, a control touched from the worker thread throws
        ' InvalidOperationException, which comes back as erro.
        Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True
        Try
            t.Start()
            ' Pumping messages lets calls the worker sends to the screen's thread run while it
            ' waits; the 10 ms sleep keeps the loop from spinning.
            While t.IsAlive
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        Finally
            ' The check is switched off again even if starting or pumping throws.
            Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        End Try
        Return erro
    End Function

    <Fact>
    Public Sub StatusDoPrimmeLidoDeNovoAtualizaAGradeNaTela()
        ' Configuração do Primme > Status pressed again after a first read has filled the grid; the device
        ' does not answer (the wait for it cut to nothing) and the user cancels, so no message box comes up.
        Dim id As Integer = b.NovoEquipamento("17", "PRIMME STATUS", 17, "")
        ' The fixture's session is set as the shared one before the screen is built.
        BancoSessao.DefineSessao(s)
        Using tela As New Galnelia.AcademiaWinforms.frmCONFIG_PRIMMEACESSO
            tela.AbreConfiguracoes(id)
            tela.Show()
            Dim f As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' A row is put in the private status table and the grid is rebuilt from it, as a first
            ' read would leave it.
            CType(tela.GetType().GetField("dtStatus", f).GetValue(tela), DataTable).Rows.Add("Quantidade de Digitais", "12")
            tela.GetType().GetMethod("AtualizaGradeStatus", f).Invoke(tela, Nothing)
            ' With a zero connection timeout the read gets no answer at once.
            CType(tela.GetType().GetField("primme", f).GetValue(tela), HenryPrimmeAcesso).TimeoutConexao = 0
            tela.Controls.Find("btnCANCELAR_OP", True)(0).Enabled = False
            Dim grade As Windows.Forms.DataGridView = CType(tela.Controls.Find("dgvGRADE", True)(0), Windows.Forms.DataGridView)
            ' The tab holding the grid is selected, so the grid is on the visible page during the
            ' read.
            CType(tela.Controls.Find("tcCONFIGS", True)(0), Windows.Forms.TabControl).SelectedTab = CType(grade.Parent, Windows.Forms.TabPage)
            Assert.Equal(1, grade.Rows.Count)

            ' The read finds nothing: the grid empties with the table.
            Assert.Null(NaOutraThread(tela, "ReceberStatus"))
            ' The grid now matches the emptied status table.
            Assert.Equal(0, grade.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub MensagemDoPrimmeComBarraInvertidaNaoDesalinhaAConfiguracao()
        ' Configuração do Primme: a display message typed with a backslash, saved and read back.
        Dim p As New HenryPrimmeAcesso(s)
        Dim cfg As HenryPrimmeAcesso.sDadosConfigs = p.RetornaConfig("")
        ' The backslash is typed into the message; the port is set after it to check the fields
        ' that follow.
        cfg.MensagemDisplay = "ENTRADA\SAIDA"
        cfg.PortaTCP = 3001
        Dim lido As HenryPrimmeAcesso.sDadosConfigs = p.RetornaConfig(p.RetornaStringConfig(cfg))
        ' The backslash comes back as a space, and the port read back shows the next field is in
        ' its place.
        Assert.Equal("ENTRADA SAIDA", lido.MensagemDisplay)
        Assert.Equal(3001, lido.PortaTCP)
    End Sub

    <Fact>
    Public Sub MensagensEspecificasDoHenrySoParaOProprioEquipamento()
        ' Sending the specific messages to equipment 1 while another message is meant for equipment 12.
        Dim pessoa As Integer = BancoTeste.Insere(b.Conexao, "insert into pessoas (estado, n_identificador, nome) values (0, '123', 'CARLA') returning id")
        Assert.Equal(MensagensEspecificas.ResultadoGravacaoMensagem.OK, New MensagensEspecificas(s).IncluirMensagem(New MensagensEspecificas.stuMensagemEspecifica With {
            .PessoaID = pessoa, .Mensagem = "SO NA CATRACA 12", .Data = Today, .Equipamentos = New List(Of Integer) From {12}}))
        Assert.Equal(MensagensEspecificas.ResultadoGravacaoMensagem.OK, New MensagensEspecificas(s).IncluirMensagem(New MensagensEspecificas.stuMensagemEspecifica With {
            .PessoaID = pessoa, .Mensagem = "PASSE NA RECEPCAO", .Data = Today, .Equipamentos = New List(Of Integer) From {1}}))
        ' This listener stays open and stands in for the clock on a port the system chose.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim h6 As New Henry6x(s)
        Dim cfg As Henry6x.stuConfig = h6.StringParaConfiguracoes("")
        cfg.PortaTCP = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        Dim recebido(4095) As Byte
        Dim atende As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                                                        Using relogio As Net.Sockets.Socket = l.AcceptSocket()
                                                                            ' One Receive of up to 4096 bytes; the array is
                                                                            ' trimmed to the count read, so 57 bytes leave
                                                                            ' recebido(0) to recebido(56).
                                                                            ReDim Preserve recebido(relogio.Receive(recebido) - 1)
                                                                            ' A single zero byte is sent back as the clock's
                                                                            ' answer.
                                                                            relogio.Send(New Byte() {0})
                                                                        End Using
                                                                    End Sub)
        ' The equipment has ID 1, so only the message meant for equipment 1 may be sent.
        h6.EnviaMensagensEspecificas(New Equipamentos.stuEQUIPAMENTO With {.ID = 1, .Codigo = "1", .IP = "127.0.0.1", .TipoComunicacao = TipoComunicacao.TcpIP, .Config = h6.ConfiguracoesParaString(cfg)})
        ' Waiting for the task makes recebido complete before it is decoded.
        atende.Wait()
        l.Stop()
        Assert.Contains("PASSE NA RECEPCAO", Text.Encoding.ASCII.GetString(recebido))
        Assert.DoesNotContain("SO NA CATRACA 12", Text.Encoding.ASCII.GetString(recebido))
    End Sub

    <Fact>
    Public Sub FichaDeTreinoListaOsEquipamentosDoUsuario()
        ' Configurações Especiais > Ficha de Treino opened by a user restricted to company 1 and to one of two online devices.
        Dim eq As New Equipamentos(s)
        ' Two online devices, codes 31 and 32, so the list has more than the permitted one to
        ' choose from.
        For Each c As String In {"31", "32"}
            Assert.Equal(Equipamentos.ResultadoGravacaoEquipamento.OK, eq.IncluirEquipamento(New Equipamentos.stuEQUIPAMENTO With {.Codigo = c, .Descricao = "CATRACA FICHA " & c,
                .Online = True, .TipoComunicacao = TipoComunicacao.TcpIP, .IP = "127.0.0." & c, .VersaoEpron = 6, .Config = ""}))
        Next
        Dim permitido As Integer = eq.RetornaID("CATRACA FICHA 32")
        Dim u As New Usuarios(s)
        ' User 7 is linked to company 1 and to the device with code 32 only.
        u.IncluiUsuariosEmpresas(7, 1)
        u.IncluiUsuariosEquipamentos(7, permitido)
        ' The session copies the fixture's connection fields but carries user 7, so the screen
        ' fills its lists as that user.
        BancoSessao.DefineSessao(New Sessao With {.TipoSistema = s.TipoSistema, .CaminhoApp = s.CaminhoApp, .TipoBancoDeDados = s.TipoBancoDeDados,
                                                  .ConexaoBancoDeDados = s.ConexaoBancoDeDados, .DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 7}})
        Try
            Using tela As New Galnelia.AcademiaWinforms.frmCONFIG_ESPECIAIS
                tela.GetType().GetMethod("EncheCombos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela, Nothing)
                Dim lista As Windows.Forms.ListBox = CType(tela.Controls.Find("lstFICHA_EQUIPAMENTOS", True)(0), Windows.Forms.ListBox)
                ' The list must hold exactly the permitted device's id.
                Assert.Equal({permitido}, lista.Items.Cast(Of DataRowView).Select(Function(l) CInt(l("id"))).ToArray())
            End Using
        Finally
            ' The fixture's session is put back even if the screen or the assertion throws, so
            ' later tests run as before.
            BancoSessao.DefineSessao(s)
        End Try
    End Sub

End Class
