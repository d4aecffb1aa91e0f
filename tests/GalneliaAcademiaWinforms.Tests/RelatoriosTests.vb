Imports FirebirdSql.Data.FirebirdClient
Imports Galnelia.Academia
Imports Galnelia.Comum
Imports Stimulsoft.Report
Imports Xunit

''' <summary>
''' A database with two people (ANA and BRUNO) and, for each report of the Relatórios menu, two records
''' of theirs on 15/03/2024: confirmed accesses (entry and exit), unconfirmed passages, numbers,
''' classifications, releases, blocks, images, payables and receivables (paid by cheque), and a product
''' and a vehicle each.
''' </summary>
Public Class BancoRelatorios
    Inherits BancoSessao

    ''' <summary>
    ''' Every seeded row is dated on this day, and the tests compute their ranges and expected dates
    ''' from it.
    ''' </summary>
    Public Shared ReadOnly Dia As New Date(2024, 3, 15)
    ''' <summary>
    ''' Ids in insertion order: index 0 is the 501 person and index 1 the 502 person.
    ''' </summary>
    Public ReadOnly Pessoas As New List(Of Integer)
    Public ReadOnly ContaCorrente As Integer

    ''' <summary>
    ''' Ids come back from Insere, so rows link to each other without fixed ids.
    ''' </summary>
    Public Sub New()
        MyBase.New("relatorios")

        Dim equip As Integer = Insere("equipamentos", "codigo", "01", "descricao", "CATRACA RELATORIO", "tipo", 0)
        Dim camera As Integer = Insere("cameras", "descricao", "CAMERA RELATORIO")
        ContaCorrente = Insere("contas_correntes", "descricao", "CAIXA", "saldo_inicial", 1000.0)
        Dim horario As Integer = Insere("horarios", "nome", "HORARIO RELATORIO")
        Dim banco As Integer = Insere("bancos", "descricao", "BANCO RELATORIO")
        Dim tipoProduto As Integer = Insere("produtos_tipos", "descricao", "BEBIDAS")
        For Each p In {New With {.Nome = "ANA RELATORIO", .Num = "501", .Ent = 8, .Produto = "AGUA", .Placa = "ABC1234"},
                       New With {.Nome = "BRUNO RELATORIO", .Num = "502", .Ent = 9, .Produto = "ISOTONICO", .Placa = "XYZ9876"}}
            ' The provisional number runs from Dia-10 to Dia-1 and ends the day before Dia. The
            ' Números Provisórios case queries Dia-30 to Dia.
            Dim id As Integer = Insere("pessoas", "estado", 0, "nome", p.Nome, "n_identificador", p.Num, "empresa_id", 1, "horario_id", horario,
                                       "classificacao_id", 1, "nivel_id", 1, "n_provisorio", "P" & p.Num, "provisorio_inicio", Dia.AddDays(-10), "provisorio_fim", Dia.AddDays(-1))
            Pessoas.Add(id)
            ' Entry at 8h (or 9h) and exit two hours later; an unconfirmed passage at noon.
            Insere("eventos_acessos", "pessoa_id", id, "data", Dia, "hora", p.Ent * 3600, "equipamento_id", equip, "tipo_acesso", 1, "negado", 0, "confirmado", 1, "descricao", "LIBERADO", "periferico", 0)
            Insere("eventos_acessos", "pessoa_id", id, "data", Dia, "hora", (p.Ent + 2) * 3600, "equipamento_id", equip, "tipo_acesso", 2, "negado", 0, "confirmado", 1, "descricao", "LIBERADO", "periferico", 0)
            ' confirmado 0 at 43200 (noon). The Resumo de Acessos test relies on this row not
            ' being counted.
            Insere("eventos_acessos", "pessoa_id", id, "data", Dia, "hora", 12 * 3600, "equipamento_id", equip, "tipo_acesso", 1, "negado", 0, "confirmado", 0, "descricao", "NAO PASSOU", "periferico", 0)
            Insere("numeros_historico", "pessoa_id", id, "numero", p.Num, "tipo_numero", 0, "data_inicio", Dia, "hora_inicio", "08:00")
            Insere("classificacao_historico", "pessoa_id", id, "classificacao_id", 1, "data_inicio", Dia, "hora_inicio", "08:00")
            Insere("liberacoes_extras", "pessoa_id", id, "data_inicio", Dia, "data_fim", Dia.AddDays(5), "hora_inicio", "06:00", "hora_fim", "22:00")
            Insere("bloqueios_extras", "pessoa_id", id, "tipo", 0, "data_inicio", Dia, "data_fim", Dia.AddDays(5), "hora_inicio", "00:00", "hora_fim", "23:59")
            ' The image spans the five seconds from the entry.
            Insere("eventos_imagens", "pessoa_id", id, "camera_id", camera, "inicio_data", Dia, "inicio_hora", p.Ent * 3600, "fim_data", Dia, "fim_hora", p.Ent * 3600 + 5)
            Insere("contas_pagar", "pessoa_id", id, "vencimento", Dia, "previsao_data", Dia, "previsao_valor", 100.0, "valor_total", 100.0, "conta_corrente_id", ContaCorrente)
            ' Left with quitado 0 although a full 80 payment by cheque follows. Both receivables
            ' are due on Dia.
            Dim conta As Integer = Insere("contas_receber", "pessoa_id", id, "vencimento", Dia, "valor", 80.0, "quitado", 0)
            Dim cheque As Integer = Insere("cheques", "n_cheque", "C" & p.Num, "titular", p.Nome, "banco_id", banco, "valor", 80.0, "bom_para", Dia)
            Insere("contas_receber_pagtos", "conta_receber_id", conta, "pagto_data", Dia, "pagto_valor", 80.0, "conta_corrente_id", ContaCorrente, "cheque_id", cheque)
            Insere("produtos", "codigo", p.Num, "descricao", p.Produto, "tipo_produto_id", tipoProduto, "valor_venda", 5.0, "qt_disponivel", 10.0, "qt_minimo", 2.0)
            ' The inner Insere runs first, so the vehicle's new id goes straight into the link
            ' row.
            Insere("pessoas_veiculos", "pessoa_id", id, "veiculo_id", Insere("veiculos", "placa", p.Placa, "marca", "FIAT", "modelo", "UNO", "cor", "PRATA"))
        Next
    End Sub

    ''' <summary>INSERT with the values as parameters (name, value, name, value...); returns the generated id.</summary>
    Public Function Insere(ByVal Tabela As String, ParamArray Campos() As Object) As Integer
        Using con As New FbConnection(Conexao)
            con.Open()
            Using cmd As FbCommand = con.CreateCommand()
                Dim nomes As New List(Of String), marcas As New List(Of String)
                ' Walks the pairs with Step 2. An odd number of arguments makes Campos(i + 1) out
                ' of range.
                For i As Integer = 0 To Campos.Length - 1 Step 2
                    nomes.Add(CStr(Campos(i)))
                    ' Parameter names use the even index: @p0, @p2, @p4 and so on.
                    marcas.Add("@p" & i)
                    ' AddWithValue takes the parameter type from the value, so a Date or a Double
                    ' keeps its type.
                    cmd.Parameters.AddWithValue("@p" & i, Campos(i + 1))
                Next
                ' Table and column names are concatenated, while values go as parameters.
                ' Firebird's returning id needs the table to have an id column.
                cmd.CommandText = "insert into " & Tabela & " (" & String.Join(", ", nomes) & ") values (" & String.Join(", ", marcas) & ") returning id"
                ' ExecuteScalar gives the value that returning id produces.
                Return CInt(cmd.ExecuteScalar())
            End Using
        End Using
    End Function
End Class

''' <summary>Each report of the Relatórios menu, through the Relatorios function its screen calls, down to the report's text.</summary>
Public Class RelatoriosTestes
    Implements IClassFixture(Of BancoRelatorios)

    Private ReadOnly b As BancoRelatorios
    Private ReadOnly r As Relatorios
    ''' <summary>
    ''' Copied from the fixture so tests can write Dia without qualifying it.
    ''' </summary>
    Private ReadOnly Dia As Date = BancoRelatorios.Dia

    Public Sub New(ByVal banco As BancoRelatorios)
        b = banco
        ' One Relatorios is built on the fixture's session and serves every test in the class.
        r = New Relatorios(banco.Sessao)
    End Sub

    ''' <summary>The text the report produces (the Stimulsoft stand-in writes the registered data).</summary>
    Private Shared Function Texto(ByVal report As StiReport) As String
        ' Exports the report to a temporary file and reads the whole file back as one string, so
        ' the tests can search it for names.
        Dim arquivo As String = IO.Path.GetTempFileName()
        report.ExportDocument(New Stimulsoft.Report.Export.StiPdfExportService, arquivo)
        Dim t As String = IO.File.ReadAllText(arquivo)
        IO.File.Delete(arquivo)
        Return t
    End Function

    Private Function DadosDoRelatorio(ByVal relatorio As String) As DataTable
        ' These receive ByRef outputs from two report calls. Their values are not used.
        Dim tempo As Integer, saldo As Double
        ' Each case returns the table its screen would bind. A name with no case falls through to
        ' the ArgumentException.
        Select Case relatorio
            Case "Acesso Pessoal" : Return r.DtAcessosPessoal(Dia, Dia, CamposAdicionais:=True).DT
            Case "Acesso Diário" : Return r.DtAcessosDiario(Dia).DT
            Case "Acesso Diário (presença)" : Return r.DtAcessosDiarioRelPresenca(Dia).DT
            Case "Acesso por Equipamento" : Return r.DtAcessosEquipamentos(Dia, Dia).DT
            Case "Resumo de Acessos" : Return r.DtRelResumoDeAcessos(Dia, Dia, 0, 0, 0, 0, tempo, 1, False).DT
            Case "Inconformidades" : Return r.DtRelInconformidades(Dia, Dia, Nothing, "", New List(Of String)).DT
            Case "Último Acesso" : Return r.RelatorioUltimoAcesso(0, 0, 0, 0, 0, 0, 0, False, -1, Nothing, 0).DT
            Case "Contas a Pagar" : Return r.DtContasPagar(Dia, Dia, 0, 0, 0).DT
            ' Unlike the other cases, this call returns the DataTable itself, not an object with
            ' DT.
            Case "Contas a Receber em Atraso" : Return r.DtContasReceberEmAtraso(New Relatorios.stuFILTRO_CONTA_RECEBER_ATRASO)
            Case "Fluxo de Caixa" : Return r.DtRelFluxoCaixaAnalitico(1, Dia, Dia, b.ContaCorrente, 0, saldo, False).DT
            Case "Acompanhamentos" : Return r.dtAcompanhamentos(False, "", "", 0, 50)
            Case "Histórico de Números" : Return r.DtRelNumerosUtilizados(0, TiposNumero.NIdentificador, Dia, Dia, Nothing, "", "", False).DT
            Case "Histórico de Classificações" : Return r.DtRelHistoricoClassificacao(0, Dia, Dia, Nothing, "", 0, "").DT
            Case "Números Provisórios" : Return r.DtRelNumerosProvisorios(0, Dia.AddDays(-30), Dia, True, "", 0, "", 0).DT
            Case "Liberações Extras" : Return r.DtRelLiberacoesExtras(Dia, Dia, Relatorios.TipoDataLiberacoesExtras.DataInicial, 0, 0, 0).DT
            Case "Distribuição de Horários" : Return r.DtRelDistribuicaoHorarios(0).DT
            Case "Cheques" : Return r.DtRelCheques(0, Dia, Dia, 0, 0, "", Nothing, Nothing).DT
            ' Both filters are set to Double.MinValue, the lowest Double there is.
            Case "Produtos" : Return r.DtRelConsumoEstoque(New Relatorios.stuFILTROS_CONSUMO With {.Estoque = Double.MinValue, .Preco = Double.MinValue}).DT
            Case "Veículos" : Return r.DtRelVeiculosListagemSimples(New Relatorios.stuREL_VEICULOS).DT
        End Select
        Throw New ArgumentException(relatorio)
    End Function

    <Theory>
    <InlineData("Acesso Pessoal", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Acesso Diário", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Acesso Diário (presença)", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Acesso por Equipamento", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Resumo de Acessos", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Inconformidades", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Último Acesso", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Contas a Pagar", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Contas a Receber em Atraso", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Fluxo de Caixa", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Acompanhamentos", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Histórico de Números", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Histórico de Classificações", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Números Provisórios", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Liberações Extras", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Distribuição de Horários", "ANA RELATORIO", "BRUNO RELATORIO")>
    <InlineData("Cheques", "C501", "C502")>
    <InlineData("Produtos", "AGUA", "ISOTONICO")>
    <InlineData("Veículos", "ABC1234", "XYZ9876")>
    Public Sub RelatorioTrazAsDuasLinhas(ByVal relatorio As String, ByVal primeira As String, ByVal segunda As String)
        Using report As New StiReport
            ' The table is registered under the name "datatable" before Texto exports the report.
            report.RegData("datatable", DadosDoRelatorio(relatorio))
            Dim t As String = Texto(report)
            Assert.Contains(primeira, t)
            Assert.Contains(segunda, t)
        End Using
    End Sub

    ''' <summary>Bloqueios Extras: the function fills the report itself, with the period as its subtitle.</summary>
    <Fact>
    Public Sub BloqueiosExtrasPreencheORelatorio()
        Using report As New StiReport
            ' The report object is passed in and filled by the call itself, so no RegData is
            ' needed here.
            r.DtRelBloqueiosExtras(Relatorios.TipoDataBloqueiosExtras.DataInicial, Dia, Dia, "", 0, "", 0, report, 0)
            Dim t As String = Texto(report)
            Assert.Contains("ANA RELATORIO", t)
            Assert.Contains("BRUNO RELATORIO", t)
            ' The subtitle holds the period, written dd/MM/yyyy.
            Assert.Contains("15/03/2024", report.Dictionary.Variables("SubTitulo").Value)
        End Using
    End Sub

    ''' <summary>Ficha de Avaliação (frmRESPOSTAS_AVALIACAO > Imprimir): the chosen evaluations side by side, oldest first.</summary>
    <Fact>
    Public Sub FichaDeAvaliacaoComparaAsAvaliacoesEscolhidas()
        Dim questao As Integer = b.Insere("avaliacao_questoes", "descricao", "PESO", "ordem", 1)
        ' Two evaluations for the first person: one on Dia and one six months earlier.
        Dim recente As Integer = b.Insere("avaliacao", "pessoa_id", b.Pessoas(0), "data", Dia)
        Dim antiga As Integer = b.Insere("avaliacao", "pessoa_id", b.Pessoas(0), "data", Dia.AddMonths(-6))
        b.Insere("avaliacao_respostas", "avaliacao_id", recente, "questao_id", questao, "resposta", 68.5)
        b.Insere("avaliacao_respostas", "avaliacao_id", antiga, "questao_id", questao, "resposta", 72.0)
        ' The other person's evaluation is never chosen, so it must not add a column.
        b.Insere("avaliacao_respostas", "avaliacao_id", b.Insere("avaliacao", "pessoa_id", b.Pessoas(1), "data", Dia), "questao_id", questao, "resposta", 90.0)

        Dim datas() As Date = Nothing
        ' The ids are passed newest first. datas comes back by reference in date order, which
        ' fixes the column order.
        Dim dt As DataTable = r.DtRelFichaAvaliacao(Relatorios.TipoRelatorioFichaAvaliacao.DadosEGrafico, New List(Of Integer) From {recente, antiga}, datas).DT
        Assert.Equal({Dia.AddMonths(-6), Dia}, datas)
        Dim peso As DataRow = dt.Rows.Cast(Of DataRow).Single(Function(l) l("questao").ToString = "PESO")
        ' resposta1 is the older value, 72, and resposta2 the newer, 68.5.
        Assert.Equal({72D, 68.5D}, {CDec(peso("resposta1")), CDec(peso("resposta2"))})
        Assert.False(dt.Columns.Contains("resposta3"))
    End Sub

    ''' <summary>Presence pairs each person's entry and exit: two hours each, four in all.</summary>
    <Fact>
    Public Sub PresencaSomaOTempoDeCadaPessoa()
        Dim dt As DataTable = r.DtAcessosDiarioRelPresenca(Dia).DT
        Assert.Equal(2, dt.Rows.Count)
        ' Each person stays two hours: 10h - 8h and 11h - 9h.
        Assert.StartsWith("02:00", dt.Rows(0)("Total").ToString)
        Assert.StartsWith("02:00", dt.Rows(1)("Total").ToString)
        ' The last row's total_final adds both people: 2 + 2 = 4 hours.
        Assert.StartsWith("04:00", dt.Rows(1)("total_final").ToString)
    End Sub

    ''' <summary>Resumo de Acessos counts confirmed passages only: the unconfirmed noon passage is no visit.</summary>
    <Fact>
    Public Sub ResumoDeAcessosContaSoPassagensConfirmadas()
        Dim tempo As Integer
        Dim dt As DataTable = r.DtRelResumoDeAcessos(Dia, Dia, 0, 0, 0, 0, tempo, 1, False).DT
        Assert.Equal(2, dt.Rows.Count)
        ' Each person counts the entry and the exit. The unconfirmed noon row is left out.
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(l) Assert.Equal(2, CInt(l("n_acessos"))))
    End Sub

    ''' <summary>Contas a Receber em Atraso, "Maior que N dias" (also the overdue notice's report): a receivable exactly N days overdue is left out.</summary>
    <Fact>
    Public Sub ContasEmAtrasoMaiorQueDeixaForaAsDeNDias()
        ' DiasAtraso is the days from Dia to today. Run on 14 April 2024 that is 30, and Maior
        ' excludes receivables exactly 30 days overdue.
        Dim filtro As New Relatorios.stuFILTRO_CONTA_RECEBER_ATRASO With {.TipoOperador = Relatorios.TOperadorContasReceber.Maior, .DiasAtraso = (Today - Dia).Days}
        Assert.Equal(0, r.DtContasReceberEmAtraso(filtro).Rows.Count)
        ' One day less makes both receivables due on Dia strictly older than N, so both appear.
        filtro.DiasAtraso -= 1
        Assert.Equal(2, r.DtContasReceberEmAtraso(filtro).Rows.Count)
    End Sub

End Class
