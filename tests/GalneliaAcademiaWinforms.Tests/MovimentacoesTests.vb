Imports Galnelia.Academia
Imports Galnelia.Comum
Imports Xunit

''' <summary>A new database for the Movimentações menu and the Consumo module: company 1, two people, a monthly
''' service, a product and a current account that issues bank slips with the "REMESSA" layout.</summary>
Public Class BancoMovimentacoes
    Inherits BancoSessao

    Public Sub New()
        MyBase.New("movimentacoes")
        Executa("insert into classificacoes (id, descricao) values (2, 'ALUNOS')",
                "insert into pessoas (id, nome, classificacao_id, empresa_id, estado, gerar_boleto_auto) values (10, 'ANA', 2, 1, 0, 0)",
                "insert into pessoas (id, nome, classificacao_id, empresa_id, estado, gerar_boleto_auto) values (11, 'BRUNO', 2, 1, 0, 0)",
                "insert into tipos_servicos (id, descricao) values (1, 'PLANOS')",
                "insert into servicos (id, descricao, tipo_servico_id, valor, geracao, dia_vencimento, intervalo, ignorar_antes, bloquear_acesso, criacao_usu_id, criacao_data) values (1, 'MENSALIDADE', 1, 100, 0, 10, 1, 0, 0, 1, CURRENT_TIMESTAMP)",
                "insert into pessoas_servicos (pessoa_id, servico_id, data_inicio, usa_valores_especiais) values (10, 1, '2000-01-01', 0)",
                "insert into produtos_tipos (id, descricao) values (1, 'BEBIDAS')",
                "insert into produtos (id, codigo, descricao, tipo_produto_id, valor_venda, qt_disponivel, qt_minimo, bloquear_acesso) values (1, '1', 'AGUA', 1, 2.5, 10, 0, 0)",
                "update contas_correntes set gera_boletos = 1, layout_boleto = 'REMESSA' where id = 1",
                "insert into boletos_layouts (nome, comando, valor, ordem, secao, textos_maiusculo) values ('REMESSA', 2, 'B', 1, 1, 0)",
                "insert into boletos_layouts (nome, comando, valor, ordem, secao, textos_maiusculo) values ('REMESSA', 21, '6', 2, 1, 0)")
    End Sub

    Public Sub Executa(ParamArray Sqls() As String)
        Using c As New FirebirdSql.Data.FirebirdClient.FbConnection(Conexao)
            c.Open()
            For Each sql As String In Sqls
                Using cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, c)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub
End Class

''' <summary>Movimentações: Contas a Receber, Gerar Contas, Boletos, Contas a Pagar, Agenda; and the Consumo module.</summary>
Public Class MovimentacoesTestes
    Implements IClassFixture(Of BancoMovimentacoes)

    ''' <summary>
    ''' Kept so tests can run raw SQL through Executa and read single values through Valor. These
    ''' checks bypass the classes under test.
    ''' </summary>
    Private ReadOnly b As BancoMovimentacoes
    ''' <summary>
    ''' The session every class under test is built with. It comes from the fixture, so all tests in
    ''' this class share one database.
    ''' </summary>
    Private ReadOnly s As Sessao

    ''' <summary>
    ''' xUnit builds BancoMovimentacoes once for the class and passes the same instance to each
    ''' test. Rows one test leaves behind are visible to the others, whatever order the tests run
    ''' in.
    ''' </summary>
    Public Sub New(ByVal banco As BancoMovimentacoes)
        b = banco
        s = banco.Sessao
    End Sub

    ''' <summary>
    ''' Inserts a receivable for service 1 and fails the test unless the result is OK. It then
    ''' returns the id by reading max(id). That is only right while no other insert happens in
    ''' between, which holds because xUnit runs the tests of one class one after another.
    ''' </summary>
    Private Function NovaConta(ByVal PessoaID As Integer, ByVal Valor As Double, ByVal Vencimento As Date) As Integer
        Dim cr As New ContasReceber(s)
        Assert.Equal(ContasReceber.ResultadoGravacaoContaReceber.OK, cr.IncluirContaReceber(New ContasReceber.stuCONTA_RECEBER With {
            .PessoaID = PessoaID, .ServicoID = 1, .Valor = Valor, .Vencimento = Vencimento, .Observacao = ""}))
        Return CInt(b.Valor("select max(id) from contas_receber"))
    End Function

    <Fact>
    Public Sub ContasReceberListaEConsisteContas()
        ' Both charges fall in 2030, a year no other test uses for person 11, so the count of 2
        ' checked below holds whatever ran first.
        NovaConta(11, 80, New Date(2030, 3, 5))
        NovaConta(11, 90, New Date(2030, 4, 5))
        Dim cr As New ContasReceber(s)
        ' PessoaID is left at its default of 0, which the insert reports as PessoaIDVazio rather
        ' than writing a row.
        Assert.Equal(ContasReceber.ResultadoGravacaoContaReceber.PessoaIDVazio, cr.IncluirContaReceber(New ContasReceber.stuCONTA_RECEBER With {.ServicoID = 1, .Valor = 10, .Vencimento = Today}))
        ' The value of -5 is refused before anything is written, so max(id) in NovaConta is not
        ' disturbed.
        Assert.Equal(ContasReceber.ResultadoGravacaoContaReceber.ValorDeveSerPositivo, cr.IncluirContaReceber(New ContasReceber.stuCONTA_RECEBER With {.PessoaID = 11, .ServicoID = 1, .Valor = -5, .Vencimento = Today}))

        ' Filters by the 2030 range and by person 11, so only the two charges inserted above come
        ' back.
        Dim dt As DataTable = New Relatorios(s).DtContasReceber(New Date(2030, 1, 1), New Date(2030, 12, 31), 11).DT
        Assert.Equal(2, dt.Rows.Count)
        ' The row carries the service description, not its id. Service 1 is named MENSALIDADE in
        ' the fixture.
        Assert.Equal("MENSALIDADE", dt.Rows(0)("servico").ToString)
    End Sub

    <Fact>
    Public Sub ContasReceberValorDigitadoGuardaTodosOsDigitos()
        ' frmCONTAS_RECEBER: the amount box formats what was typed (MaxLength 10) as it loses focus, keeping every digit.
        BancoSessao.DefineSessao(s)
        ' The form takes no session argument, so DefineSessao above must run first to give it one.
        Using tela As New Galnelia.AcademiaWinforms.frmCONTAS_RECEBER
            ' Find searches nested containers because its second argument is True. Indexing (0)
            ' throws if the control is ever renamed.
            Dim valor As Windows.Forms.Control = tela.Controls.Find("txtVALOR", True)(0)
            valor.Text = "1234567890"
            ' The handler is private, so it is reached through reflection with NonPublic and
            ' Instance. If it is renamed, GetMethod returns Nothing and Invoke throws.
            tela.GetType().GetMethod("txtVALOR_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela, {valor, EventArgs.Empty})
            ' Compares the number parsed back from the box, not its text. Separators added by the
            ' formatting don't matter, but all ten digits of 1234567890 must survive.
            Assert.Equal(1234567890.0, CDbl(valor.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ContasReceberPagamentoComChequeQuitaAConta()
        Dim id As Integer = NovaConta(10, 150, New Date(2031, 1, 10))
        Dim p As New ContasReceberPagamento(s)
        ' pag is reused for both later payments. Its first value of -1 only checks that a
        ' non-positive amount is refused.
        Dim pag As New ContasReceberPagamento.stuCONTA_RECEBER_PAGAMENTO With {.ContaReceberID = id, .PagtoData = Today, .PagtoValor = -1, .ContaCorrenteID = 1}
        Assert.Equal(ContasReceberPagamento.ResultadoGravacaoContaReceberPagamento.PagtoValorDeveSerPositivo, p.IncluirContaReceberPagamento(pag))

        Dim ch As New Cheques(s)
        ' The cheque is created before the payments, so max(id) from cheques at the cheque-payment
        ' step returns exactly this one.
        Assert.Equal(Cheques.ResultadoGravacaoCheque.OK, ch.IncluirCheque(New Cheques.stuCHEQUE With {.n_cheque = "000123", .titular = "ANA", .banco_id = 1, .agencia = "0001", .n_conta_corrente = "999", .valor = 50, .praca = "", .bom_para = Today}))
        pag.PagtoValor = 100
        ' Pays 100 of the 150 due. The account must still read as open on the next check.
        Assert.Equal(ContasReceberPagamento.ResultadoGravacaoContaReceberPagamento.OK, p.IncluirContaReceberPagamento(pag))
        Dim cr As New ContasReceber(s)
        Assert.False(cr.VerificaEstadoConta(id))
        ' The second payment adds 50, bringing the total to 100 + 50 = 150, the full value, so the
        ' state check then turns True.
        pag.PagtoValor = 50
        pag.PagtoTipo = ContasReceberPagamento.TipoPagto.Cheque
        pag.ChequeID = CInt(b.Valor("select max(id) from cheques"))
        Assert.Equal(ContasReceberPagamento.ResultadoGravacaoContaReceberPagamento.OK, p.IncluirContaReceberPagamento(pag))
        Assert.True(cr.VerificaEstadoConta(id))
        Assert.True(cr.QuitarConta(id))
        ' Only the second payment names a cheque. The first had ChequeID 0, so the list holds a
        ' single id.
        Assert.Equal(New List(Of Integer) From {pag.ChequeID}, cr.RetornaIDsDosChequesDaConta(id))
    End Sub

    <Fact>
    Public Sub ReciboDePagamentoComValorPorExtenso()
        ' The first entry holds column labels and the second the data row, both as
        ' already-formatted text.
        Dim servicos() As Relatorios.stuLISTA_SERVICO = {
            New Relatorios.stuLISTA_SERVICO With {.Descricao = "Referente", .ValorPago = "Valor Pago", .Vencimento = "Vencimento", .Especie = "Tipo"},
            New Relatorios.stuLISTA_SERVICO With {.Descricao = "MENSALIDADE", .ValorPago = "150,00", .Vencimento = "10/01/2031", .Especie = "Cheque"}}
        Dim recibo As New Relatorios.stuRECIBO With {.NomeEmpresa = "EMPRESA", .NomeAluno = "ANA", .MatriculaAluno = "", .Classificacao = "ALUNOS",
            .NroRecibo = 7, .DataPagto = Today, .NroVias = 1, .ServicoVectoValor = servicos}
        Dim texto As String = New Relatorios(s).PagamentoReciboMatricial(recibo)
        Assert.Contains("ANA", texto)
        Assert.Contains("MENSALIDADE", texto)
        ' NumeroParaExtenso writes the amount in Portuguese words. The second case shows the
        ' thousands and the cents joined with "e".
        Assert.Equal("cento e cinquenta reais", New NumeroExtenso(s).NumeroParaExtenso(150D))
        Assert.Equal("mil e um reais e cinco centavos", New NumeroExtenso(s).NumeroParaExtenso(1001.05D))
    End Sub

    <Fact>
    Public Sub GerarContasDoMesUmaVezPorServico()
        Dim cr As New ContasReceber(s)
        Dim passos As New List(Of Integer)
        ' Records each step the event reports during GerarContas. The count is checked right after
        ' the first run.
        AddHandler cr.Progresso, Sub(total As Integer, passo As Integer) passos.Add(passo)
        ' Day 10 matches dia_vencimento of service 1. Run on 22 July 2025, the expected due date
        ' would be 2025-07-10, written as yyyy-MM-dd in the query.
        Dim venc As New Date(Today.Year, Today.Month, 10)

        Assert.True(cr.GerarContas())
        Assert.Equal(1, CInt(b.Valor("select count(*) from contas_receber where pessoa_id = 10 and vencimento = '" & venc.ToString("yyyy-MM-dd") & "'")))
        ' GerarContas stores the run date as dd/MM/yyyy in the config key read here.
        Assert.Equal(Today.ToString("dd/MM/yyyy"), s.LerConfig("Data_Ult_Geracao_Contas_Receber"))
        Assert.Equal(2, passos.Count)
        ' A second run on the same day must not add a duplicate for person 10, so the count stays
        ' at 1.
        cr.GerarContas()
        Assert.Equal(1, CInt(b.Valor("select count(*) from contas_receber where pessoa_id = 10 and vencimento = '" & venc.ToString("yyyy-MM-dd") & "'")))
    End Sub

    <Fact>
    Public Sub GerarContasSemBoletoParaQuemNaoPediu()
        ' A person whose slip account issues slips, with "gerar boleto automático" off: the charge comes without a slip.
        b.Executa("insert into pessoas (id, nome, classificacao_id, empresa_id, estado, gerar_boleto_auto, conta_boleto_id) values (12, 'CARLA', 2, 1, 0, 0, 1)",
                  "insert into pessoas_servicos (pessoa_id, servico_id, data_inicio, usa_valores_especiais) values (12, 1, '2000-01-01', 0)")
        ' The Finally removes person 12 even when an assertion fails. Later tests that call
        ' GerarContas then see only the fixture's people.
        Try
            Assert.True(New ContasReceber(s).GerarContas())
            Assert.Equal(1, CInt(b.Valor("select count(*) from contas_receber where pessoa_id = 12")))
            ' A NULL boleto_id means the charge was written with no slip linked.
            Assert.True(IsDBNull(b.Valor("select boleto_id from contas_receber where pessoa_id = 12")))
        Finally
            ' Slips are deleted first because the subquery reads boleto_id from the receivables
            ' about to go. The person's services go before the person.
            b.Executa("delete from boletos where id in (select boleto_id from contas_receber where pessoa_id = 12)",
                      "delete from contas_receber where pessoa_id = 12", "delete from pessoas_servicos where pessoa_id = 12", "delete from pessoas where id = 12")
        End Try
    End Sub

    <Fact>
    Public Sub ExcluirContaDeProdutoGuardandoExcluidas()
        ' frmCONTAS_RECEBER's instalments delete the selected charge keeping it in contas_excluidas; a product charge has no service.
        Dim cr As New ContasReceber(s)
        ' A product charge has ProdutoID instead of ServicoID, with Valor = 2.5 × 2 = 5.
        Assert.Equal(ContasReceber.ResultadoGravacaoContaReceber.OK, cr.IncluirContaReceber(New ContasReceber.stuCONTA_RECEBER With {
            .PessoaID = 11, .ProdutoID = 1, .ValorUnitario = 2.5, .Quantidade = 2, .Valor = 5, .Vencimento = New Date(2034, 3, 1), .Observacao = ""}))
        Dim id As Integer = CInt(b.Valor("select max(id) from contas_receber"))
        ' Only the removal from contas_receber is checked next. The kept copy is not queried.
        Assert.Equal(ContasReceber.ResultadoExclusaoContaReceber.OK, cr.ExcluirContaReceber(id, True))
        Assert.Equal(0, CInt(b.Valor("select count(*) from contas_receber where id = " & id)))
    End Sub

    <Fact>
    Public Sub GerarContasAgendarSalvaATarefaNaAgenda()
        ' Gerar Contas a Receber > Agendar opens the task schedule on its task, then Incluir and Concluir.
        Dim tela As New Galnelia.AcademiaWinforms.frmGERAR_CONTAS_RECEBER
        ' Opens the screen inside the main window. Clica then presses the named button on it.
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        BancoSessao.Clica(tela, "btnAGENDAR")
        ' OpenForms is indexed by form name. It returns Nothing if Agendar did not open the
        ' schedule, and the next click then throws.
        Dim agenda As Windows.Forms.Form = Windows.Forms.Application.OpenForms("frmAGENDA_TAREFAS")
        BancoSessao.Clica(agenda, "btnINCLUIR")
        Dim dados As Windows.Forms.Form = Windows.Forms.Application.OpenForms("frmAGENDA_TAREFAS_DADOS")
        ' The 07:00 typed here is the key the final query uses to find the saved task.
        dados.Controls.Find("mskHORA", True)(0).Text = "07:00"
        BancoSessao.Clica(dados, "btnCONCLUIR")
        ' Both forms are closed before the database is read.
        agenda.Close()
        tela.Close()
        Assert.Equal(CInt(AgendaTarefas.TipoTarefa.GerarContasReceber), CInt(b.Valor("select tipo_tarefa from agenda_tarefas where hora = '07:00'")))
    End Sub

    <Fact>
    Public Sub BoletosGeraArquivoDeRemessaEHistorico()
        Dim bo As New Boletos(s)
        ' A zero value is refused before any slip exists.
        Assert.Equal(Boletos.ResultadoGravacaoBoleto.ValorDeveSerMaiorZero, bo.IncluirBoleto(New Boletos.stuBoleto With {.ContaCorrenteID = 1, .Data = Today, .Valor = 0}))
        For Each pessoa As Integer In {10, 11}
            Dim id As Integer = NovaConta(pessoa, 60, New Date(2032, 2, 1))
            ' One slip of 60 per person, left in AEnviar so that it counts toward the pending
            ' total.
            Assert.Equal(Boletos.ResultadoGravacaoBoleto.OK, bo.IncluirBoleto(New Boletos.stuBoleto With {.ContaCorrenteID = 1, .Data = Today, .Valor = 60, .Status = Boletos.TipoStatus.AEnviar}))
            ' The slip is tied to its receivable with raw SQL, using the last slip id, because the
            ' slip record shown has no receivable field.
            b.Executa("update contas_receber set boleto_id = " & bo.RetornaUltimoID & " where id = " & id)
        Next
        ' RetornaTotal gives "total;count". Both ",00" and ".00" are stripped so either decimal
        ' style reduces to 120;2, that is 60 × 2 and two slips.
        Assert.Equal(60 * 2 & ";2", bo.RetornaTotal(1).Replace(",00", "").Replace(".00", ""))

        ' GetTempFileName creates an empty file, which GeraArquivo then fills.
        Dim arquivo As String = IO.Path.GetTempFileName()
        Assert.Equal(Boletos.RespostaGeracaoBoleto.OK, bo.GeraArquivo(1, arquivo))
        Dim linhas() As String = IO.File.ReadAllLines(arquivo)
        ' The lines are sorted before comparing, so the order GeraArquivo writes the slips in does
        ' not matter. There is one line per slip.
        Assert.Equal({"BANA   ", "BBRUNO "}, linhas.OrderBy(Function(l) l).ToArray)
        Dim historico As DataTable = bo.RetornaHistorico()
        ' The first history row is taken to be this generation. It counts the two slips written.
        Assert.Equal(2, CInt(historico.Rows(0)("quantidade")))
        ' The stored backup must equal the file byte for byte, read back as text.
        Assert.Equal(IO.File.ReadAllText(arquivo), bo.RetornaBackupArquivo(CInt(historico.Rows(0)("id"))))

        ' frmBOLETOS marks the slips written as sent, so they leave the pending total.
        For Each id As Integer In bo.IDSGerados
            Assert.True(bo.AlteraStatus(id, Boletos.TipoStatus.Enviado))
        Next
        ' Once both slips are Enviado, nothing is pending on account 1, so the total starts with
        ' 0.
        Assert.StartsWith("0", bo.RetornaTotal(1))
        IO.File.Delete(arquivo)
    End Sub

    <Fact>
    Public Sub ContasPagarLancamentoPagamentoEParcelas()
        Dim cp As New ContasPagar(s)
        ' EmpresaID alone is accepted as the creditor. The next line, which sets neither creditor,
        ' gets CredorIDVazio.
        Dim conta As New ContasPagar.stuCONTA_PAGAR With {.EmpresaID = 1, .PrevisaoData = New Date(2033, 5, 10), .PrevisaoValor = 300, .ContaCorrenteID = 1, .Observacao = "ALUGUEL"}
        Assert.Equal(ContasPagar.ResultadoGravacaoContaPagar.CredorIDVazio, cp.IncluirContaPagar(New ContasPagar.stuCONTA_PAGAR With {.PrevisaoData = Today, .PrevisaoValor = 1, .ContaCorrenteID = 1}))
        Assert.Equal(ContasPagar.ResultadoGravacaoContaPagar.OK, cp.IncluirContaPagar(conta))
        Dim id As Integer = CInt(b.Valor("select max(id) from contas_pagar"))

        ' Payment: date and amount paid.
        conta.Vencimento = New Date(2033, 5, 9)
        conta.ValorTotal = 300
        conta.PagamentoTipo = ContasReceberPagamento.TipoPagto.TransferenciaBancaria
        Assert.Equal(ContasPagar.ResultadoGravacaoContaPagar.OK, cp.AlterarContaPagar(id, conta))
        Dim lida As ContasPagar.stuCONTA_PAGAR = Nothing
        ' LocalizarContaPagar fills lida by reference and returns whether the id was found.
        Assert.True(cp.LocalizarContaPagar(id, lida))
        Assert.Equal(300, lida.ValorTotal)

        ' Instalments (frmCONTAS_PAGAR): two open instalments in place of the account.
        For i As Integer = 1 To 2
            ' Each instalment is 150, half of the 300. Vencimento MinValue and ValorTotal 0 mark
            ' it as not yet paid.
            Dim parcela As ContasPagar.stuCONTA_PAGAR = conta
            parcela.PrevisaoData = conta.PrevisaoData.AddMonths(i)
            parcela.PrevisaoValor = 150
            parcela.Vencimento = Date.MinValue
            parcela.ValorTotal = 0
            parcela.Observacao = "ALUGUEL Parcela " & i & " de 2"
            Assert.Equal(ContasPagar.ResultadoGravacaoContaPagar.OK, cp.IncluirContaPagar(parcela))
        Next
        ' Deleting the paid original leaves only the two instalments in 2033.
        Assert.Equal(ContasPagar.ResultadoExclusaoContaPagar.OK, cp.ExcluirContaPagar(id))

        Dim dt As DataTable = New Relatorios(s).DtContasPagar(New Date(2033, 1, 1), New Date(2033, 12, 31), 1, 0, 0, 0, 0, False, False).DT
        Assert.Equal(2, dt.Rows.Count)
        ' Both rows come back with a NULL valor_total, so an instalment saved with ValorTotal 0
        ' reads as open in the report.
        Assert.True(dt.Rows.Cast(Of DataRow).All(Function(r) IsDBNull(r("valor_total"))))
    End Sub

    <Fact>
    Public Sub ContasPagarReciboConvencional()
        ' The receipt reads the local currency from the UI culture, as the program run in Brazil does.
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("pt-BR")
        Dim servicos() As Relatorios.stuLISTA_SERVICO = {New Relatorios.stuLISTA_SERVICO With {.Descricao = ""}, New Relatorios.stuLISTA_SERVICO With {.Descricao = "", .Especie = "Dinheiro", .ValorPago = "300,00"}}
        Dim recibo As New Relatorios.stuRECIBO With {.NomeEmpresa = "EMPRESA", .NomeAluno = "IMOBILIARIA", .Classificacao = "Credor", .NroRecibo = 3,
            .DataPagto = Today, .NroVias = 2, .Frase = "Recebemos de EMPRESA", .ServicoVectoValor = servicos}
        ' Two rows matches both NroVias = 2 and the two list entries, so this count alone doesn't
        ' tell them apart. Row 1 carries the creditor's name and the total.
        Dim dt As DataTable = New Relatorios(s).PagamentoReciboConvencional(recibo, True)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("IMOBILIARIA", dt.Rows(1)("Nome").ToString)
        Assert.Contains("300", dt.Rows(1)("TotalRecibo").ToString)
    End Sub

    <Fact>
    Public Sub AgendaComPessoasEnvolvidas()
        Dim ag As New Agenda(s)
        ' An empty subject is refused even with a date and time set.
        Assert.Equal(Agenda.ResultadoGravacaoAgenda.AssuntoVazio, ag.IncluirAgenda(New Agenda.stuAgenda With {.Data = Today, .Hora = 600, .Assunto = "", .Texto = ""}))
        Assert.Equal(Agenda.ResultadoGravacaoAgenda.OK, ag.IncluirAgenda(New Agenda.stuAgenda With {.Data = Today, .Hora = 600, .Assunto = "AVALIACAO", .Texto = "Sala 2"}))
        Dim id As Integer = CInt(b.Valor("select max(id) from agenda"))
        ag.IncluirPessoaAgenda(10, id)
        ag.IncluirPessoaAgenda(11, id)
        ' The people come back as one text list in parentheses, ready for an SQL IN clause.
        Assert.Equal("(10, 11)", ag.RetornaPessoasAgenda(id))
        Dim lida As Agenda.stuAgenda = Nothing
        Assert.True(ag.LocalizarAgenda(id, lida))
        Assert.Equal("AVALIACAO", lida.Assunto)
        ' Deleting the appointment also keeps the later id lookups in this test free of it.
        Assert.Equal(Agenda.ResultadoExclusaoAgenda.OK, ag.ExcluirAgenda(id))

        ' frmAGENDA > Incluir with ANA involved, while another user's appointment has a higher id: ANA is linked
        ' to the new appointment.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' pt-BR makes the dd/MM/yyyy date typed below parse. The Finally restores the saved
        ' culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        ' Id 5000 belongs to user 2 and sits above the ids this test generates. Linking by the
        ' highest id would therefore pick the wrong appointment.
        b.Executa("insert into agenda (id, data, hora, assunto, criacao_usu_id, criacao_data) values (5000, CURRENT_DATE, 600, 'DE OUTRO USUARIO', 2, CURRENT_TIMESTAMP)")
        Try
            Dim tela As New Galnelia.AcademiaWinforms.frmAGENDA
            BancoSessao.AbreNaJanelaPrincipal(s, tela)
            ' The private click handler is invoked with Nothing for sender and arguments, as
            ' reflection needs no real event.
            tela.GetType().GetMethod("lnkINCLUIR_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela, {Nothing, Nothing})
            tela.Controls.Find("mskDATA", True)(0).Text = Today.ToString("dd/MM/yyyy")
            tela.Controls.Find("mskHORA", True)(0).Text = "09:00"
            tela.Controls.Find("txtASSUNTO", True)(0).Text = "RETORNO"
            ' Adds person 10 straight to the form's private table of involved people. The values
            ' follow that table's column order.
            CType(tela.GetType().GetField("dtRELAC", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tela), DataTable).Rows.Add(10, "", "ANA", "")
            BancoSessao.Clica(tela, "btnAGENDA_OK")
            Dim retorno As Integer = CInt(b.Valor("select id from agenda where assunto = 'RETORNO'"))
            Assert.Equal("(10)", ag.RetornaPessoasAgenda(retorno))
            ' An appointment with no linked people returns an empty string.
            Assert.Equal("", ag.RetornaPessoasAgenda(5000))

            ' Alterar on RETORNO, then a click on the other row before OK: the change goes to RETORNO.
            Dim grade As Windows.Forms.DataGridView = CType(tela.Controls.Find("dgvGRADE", True)(0), Windows.Forms.DataGridView)
            ' Clears the selection, then selects the grid row whose id cell matches. First throws
            ' if no row has that id.
            Dim seleciona As Action(Of Integer) = Sub(agendaId As Integer)
                                                      grade.ClearSelection()
                                                      grade.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(l) CInt(l.Cells("id").Value) = agendaId).Selected = True
                                                  End Sub
            seleciona(retorno)
            ' Alterar starts on RETORNO. Moving the selection to 5000 before OK must not move the
            ' edit, as the next two asserts check.
            tela.GetType().GetMethod("AlteraItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela, Nothing)
            tela.Controls.Find("txtASSUNTO", True)(0).Text = "RETORNO ADIADO"
            seleciona(5000)
            BancoSessao.Clica(tela, "btnAGENDA_OK")
            tela.Close()
            Assert.Equal("RETORNO ADIADO", b.Valor("select assunto from agenda where id = " & retorno).ToString)
            Assert.Equal("DE OUTRO USUARIO", b.Valor("select assunto from agenda where id = 5000").ToString)
        Finally
            ' Links go before their appointments. "starting with 'RETORNO'" covers both the
            ' original and the renamed subject.
            b.Executa("delete from agendas_pessoas where agenda_id in (select id from agenda where id = 5000 or assunto starting with 'RETORNO')",
                      "delete from agenda where id = 5000 or assunto starting with 'RETORNO'")
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub AgendaAtrasadasSoDentroDoPeriodo()
        ' Agenda > status "Atrasadas" with the default period (a month either side of today): an overdue item
        ' from three months ago stays out of the grid.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Dim ag As New Agenda(s)
        ' Three months back is outside the default period of one month either side of today.
        Assert.Equal(Agenda.ResultadoGravacaoAgenda.OK, ag.IncluirAgenda(New Agenda.stuAgenda With {.Data = Today.AddMonths(-3), .Hora = 600, .Assunto = "ANTIGA", .Texto = ""}))
        Dim id As Integer = CInt(b.Valor("select max(id) from agenda"))
        Try
            Dim tela As New Galnelia.AcademiaWinforms.frmAGENDA
            BancoSessao.AbreNaJanelaPrincipal(s, tela)
            ' Sets the status filter through the combo's value before refreshing the grid.
            CType(tela.Controls.Find("cboSTATUS_AGENDA", True)(0), Windows.Forms.ComboBox).SelectedValue = 2
            BancoSessao.Clica(tela, "btnATUALIZAR")
            Dim grade As Windows.Forms.DataGridView = CType(tela.Controls.Find("dgvGRADE", True)(0), Windows.Forms.DataGridView)
            Dim ids As New List(Of Integer)
            ' Collects every id shown so the overdue item can be looked for.
            For Each linha As Windows.Forms.DataGridViewRow In grade.Rows
                ids.Add(CInt(linha.Cells("id").Value))
            Next
            tela.Close()
            Assert.DoesNotContain(id, ids)
        Finally
            ' Runs even on failure, so the old item cannot reach other agenda tests.
            ag.ExcluirAgenda(id)
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub ConsumoVendaAVistaBaixaEstoqueERelatorio()
        Dim cfg As New ConfigConsumo(s)
        ' Saves, then reads back, to check the form of payment survives the round trip.
        Assert.True(cfg.SalvaConfigs(New ConfigConsumo.stuConfigs With {.PerguntarAPrazoAvista = True, .FormaPagamento = ConfigConsumo.TFormaPagamento.APrazo}))
        Assert.Equal(ConfigConsumo.TFormaPagamento.APrazo, cfg.CarregaConfigs().FormaPagamento)

        ' frmCONSUMO_PRINCIPAL.btnFECHAR_VENDA: one receivable per item, the cash payment and the stock withdrawal.
        Dim cr As New ContasReceber(s)
        ' Four units at 2.5 give Valor 10. Quitado is set at insert, as a cash sale does.
        Assert.Equal(ContasReceber.ResultadoGravacaoContaReceber.OK, cr.IncluirContaReceber(New ContasReceber.stuCONTA_RECEBER With {
            .PessoaID = 11, .ProdutoID = 1, .ValorUnitario = 2.5, .Quantidade = 4, .Valor = 10, .Vencimento = Today, .Quitado = True, .Observacao = ""}))
        Dim id As Integer = CInt(b.Valor("select max(id) from contas_receber"))
        Assert.Equal(ContasReceberPagamento.ResultadoGravacaoContaReceberPagamento.OK, New ContasReceberPagamento(s).IncluirContaReceberPagamento(
            New ContasReceberPagamento.stuCONTA_RECEBER_PAGAMENTO With {.ContaReceberID = id, .PagtoData = Today, .PagtoValor = 10, .ContaCorrenteID = 1}))
        ' Call is needed because a VB statement cannot begin with a New expression. A quantity of
        ' -4 records a withdrawal.
        Call New Estoque(s).IncluirEstoque(New Estoque.stuESTOQUE With {.Data = Today, .Hora = Now.ToString("HH:mm:ss"), .ProdutoID = 1, .Quantidade = -4,
            .TipoOrigem = Estoque.TiposDeOrigemEstoque.Venda, .ValorUnitario = 2.5, .PessoaID = 11})

        Dim prod As New Produtos.stuPRODUTO
        Assert.True(New Produtos(s).LocalizarProduto(1, prod))
        ' Stock goes 10 - 4 = 6. No other test in this class moves product 1's stock.
        Assert.Equal(6, prod.EstoqueAtual)
        ' The payment of 10 covers the 10 owed, so the account reads as settled.
        Assert.True(cr.VerificaEstadoConta(id))
        Dim rel As DataTable = New Relatorios(s).DtRelConsumoRelacaoConsumo(Today, Today, "", "", 1).DT
        Assert.Equal("AGUA", rel.Rows(0)("descricao").ToString)
    End Sub

End Class
