' Builds three report data sets by assembling SQL text, running it through Consultas.RetornaTabela
' and packaging the result with the session in minhaSESSAO. The registration form report loads an
' RTF template, fills company and date tags once, then fills person tags per selected row, giving
' one text row per person. The payables report filters bills by date kind, creditor and settlement
' state and writes a matching subtitle. The cash flow report unions payables and receivables for
' one bank account, puts an opening balance row first, computes a running balance and returns the
' last balance through a ByRef argument.
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class Relatorios


    ''' <summary>
    ''' With PessoaID left at -1 the date fields in Dados are validated and every filter in Dados
    ''' applies; any other PessoaID selects just that person and skips both validation and filters.
    ''' </summary>
    Public Function DtRelFichaInscricao(ByVal Dados As stuREL_PESSOAS, Optional ByVal PessoaID As Integer = -1) As stuLISTAPESSOAS
        Dim Resultado As stuLISTAPESSOAS = Nothing
        If PessoaID = -1 Then
            ' A failed validation returns before dt is created, so callers must check Resultado
            ' before reading dt.
            Resultado.Resultado = Pessoas_Valida_Datas(Dados)
            If Resultado.Resultado <> Relatorios.ResultadoListagemPessoas.OK Then
                Return Resultado
            End If
        End If

        Dim tb As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim Sql As New StringBuilder, wh As New StringBuilder, minhaPrint As String

        'pega o layout
        Dim MinhaFichaIns As New Galnelia.Comum.FichaInscricao(minhaSESSAO)
        Dim usu As New Galnelia.Comum.Usuarios(minhaSESSAO)
        Dim Layout As String
        Layout = ""

        'CRIA OS CABEÇALHOS DAS LINHAS E COLUNAS
        If MinhaFichaIns.RetornaDadosRTF(Layout) = False Then
            Resultado.Resultado = ResultadoListagemPessoas.FalhaAoAcessarRTF
            Return Resultado
        End If

        Dim NomeEmpresa As String, CidadeEmpresa As String

        NomeEmpresa = "" : CidadeEmpresa = ""
        ' Dia is two digits, for example "05" on the fifth; Mes is the month name from
        ' RetornaMesExtenso for this session.
        Dim Dia As String = Now.Date.ToString("dd")
        Dim Mes As String = Galnelia.Comum.modPUBLICO.RetornaMesExtenso(minhaSESSAO, Now.Month)
        Dim Ano As String = Now.Date.ToString("yyyy")
        ' Company id 1 supplies the <EMPRESA> and <CIDADE> values; with no row or null columns
        ' those tags become empty text.
        Using tbSis As System.Data.DataTable = tb.RetornaTabela("select nome, cidade from empresas where id = 1", 0, False)

            With tbSis
                If .Rows.Count > 0 Then
                    If .Rows(0).Item("nome") IsNot DBNull.Value Then NomeEmpresa = .Rows(0).Item("nome").ToString
                    If .Rows(0).Item("cidade") IsNot DBNull.Value Then CidadeEmpresa = .Rows(0).Item("cidade").ToString
                End If
            End With
        End Using

        Sql.Append("select p.nome, p.endereco, p.bairro, p.cidade, p.email, p.rg, p.cpf, p.telefone, p.celular, nome_pai, nome_mae ")
        Sql.Append("from pessoas p ")

        'com vem de uma busca direta então não precisa inserir todos os filtros de busca
        If PessoaID = -1 Then


            ' No wildcard is added here, so the text is matched as the user's own LIKE pattern;
            ' both sides are upper-cased and single quotes are doubled.
            If Dados.n_identificador.Trim.Length <> 0 Then
                wh.Append(" and ucase(p.n_identificador) like '")
                wh.Append(Dados.n_identificador.ToUpper.Replace("'", "''"))
                wh.Append("'")
            End If

            'filtros
            If Dados.nome.Trim.Length <> 0 Then
                ' Only a trailing % is added, so this is a prefix match: "ANA" finds "ANA PAULA"
                ' but not "MARIANA".
                wh.Append(" and ucase(p.nome) like '")
                wh.Append(Dados.nome.ToUpper.Replace("'", "''"))
                wh.Append("%'")
            End If

            'empresas  --se não vier tudo
            If Dados.empresa_id <> 0 Then
                wh.Append(" and p.empresa_id = ")
                wh.Append(Dados.empresa_id)
            End If

            'classificacoes
            If Dados.classificacao_id <> 0 Then
                wh.Append(" and p.classificacao_id = ")
                wh.Append(Dados.classificacao_id)
            End If

            If Dados.filtro1_id > 0 Then
                wh.Append(" and p.filtro1_id = ")
                wh.Append(Dados.filtro1_id)
            End If

            If Dados.filtro2_id > 0 Then
                wh.Append(" and p.filtro2_id = ")
                wh.Append(Dados.filtro2_id)
            End If

            If Dados.filtro3_id > 0 Then
                wh.Append(" and p.filtro3_id = ")
                wh.Append(Dados.filtro3_id)
            End If

            If Dados.filtro4_id > 0 Then
                wh.Append(" and p.filtro4_id = ")
                wh.Append(Dados.filtro4_id)
            End If

            If Dados.filtro5_id > 0 Then
                wh.Append(" and p.filtro5_id = ")
                wh.Append(Dados.filtro5_id)
            End If

            ' A situacao of -1 leaves every state in.
            If Dados.situacao <> -1 Then
                wh.Append(" and p.estado = ")
                wh.Append(Dados.situacao)
            End If

            'horarios
            If Dados.horarios_id <> 0 Then
                wh.Append(" and p.horario_id = ")
                wh.Append(Dados.horarios_id)
            End If

            'nivel
            If Dados.nivel_id <> 0 Then
                wh.Append(" and p.nivel_id = ")
                wh.Append(Dados.nivel_id)
            End If

            'TURMAS
            If Dados.TurmaID <> 0 Then
                ' Filtering by class needs the pessoas_turmas join, added only in that case.
                Sql.Append("inner join pessoas_turmas pt on pt.pessoa_id = p.id ")
                wh.Append(" and pt.turma_id = ")
                wh.Append(Dados.TurmaID)
            End If

            ' Each date range applies only when both ends are filled in; the mask text
            ' "__/__/____" counts as empty. DateTime.Parse reads the text with the current
            ' culture.
            If Dados.validade_ini <> "__/__/____" And Dados.validade_fim <> "__/__/____" Then
                wh.Append(" and p.validade_data_ini >= ")
                wh.Append(tb.DataSQL(DateTime.Parse(Dados.validade_ini)))

                wh.Append(" and p.validade_data_fim <= ")
                wh.Append(tb.DataSQL(DateTime.Parse(Dados.validade_fim)))
            End If

            ' Day and month are compared together as month * 100 + day. For example, 10/03 to
            ' 20/05 keeps every birthday from 10 March through 20 May.
            If Dados.aniversario_ini <> "__/__" And Dados.aniversario_fim <> "__/__" Then
                wh.Append(" and month(p.nascimento) * 100 + day(p.nascimento) >= ")
                ' Substring(3, 2) is the month and Substring(0, 2) the day of a "dd/MM" value, so
                ' "10/03" gives 3 * 100 + 10 = 310.
                wh.Append(CInt(Val(Dados.aniversario_ini.Substring(3, 2))) * 100 + CInt(Val(Dados.aniversario_ini.Substring(0, 2))))

                wh.Append(" and month(p.nascimento) * 100 + day(p.nascimento) <= ")
                wh.Append(CInt(Val(Dados.aniversario_fim.Substring(3, 2))) * 100 + CInt(Val(Dados.aniversario_fim.Substring(0, 2))))
            End If

            If Dados.inclusao_inicio <> "__/__/____" And Dados.inclusao_fim <> "__/__/____" Then
                wh.Append(" AND p.criacao_data >= ")
                wh.Append(tb.DataSQL(DateTime.Parse(Dados.inclusao_inicio)))
                wh.Append(" AND p.criacao_data <= ")
                wh.Append(tb.DataSQL(DateTime.Parse(Dados.inclusao_fim)))
            End If

            ' Notes are matched anywhere in the text, with % on both sides.
            If Dados.obs.Trim.Length > 0 Then
                wh.Append(" and ucase(p.obs) like '%")
                wh.Append(Dados.obs.ToUpper.Replace("'", "''"))
                wh.Append("%'")
            End If

            ' The vehicle joins are added only when a plate filter is given, since v.placa needs
            ' them.
            If Dados.placa.Trim.Length > 0 Then
                wh.Append(" and ucase(v.placa) like '%")
                wh.Append(Dados.placa.ToUpper.Replace("'", "''"))
                wh.Append("%'")

                Sql.Append("inner join pessoas_veiculos pv on pv.pessoa_id = p.id ")
                Sql.Append("inner join veiculos v on pv.veiculo_id = v.id ")
            End If

            ' The user's classification and company restrictions apply only when no explicit
            ' classification or company was chosen; the returned text follows "in" as it stands,
            ' so it must already be a parenthesized SQL list.
            Dim s As String = usu.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            If s.Length > 0 And Dados.classificacao_id = 0 Then
                wh.Append(" and p.classificacao_id in ")
                wh.Append(s)
            End If

            s = usu.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If s.Length > 0 And Dados.empresa_id = 0 Then
                wh.Append(" and p.empresa_id in ")
                wh.Append(s)
            End If

            ' Classification 1 is always left out in the filtered path.
            wh.Append(" and p.classificacao_id <> 1 ")

            ' The order by clause ends wh, so it lands after the where clause once wh is appended
            ' to Sql.
            wh.Append(" order by ")
            Select Case Dados.ordem
                Case 1
                    wh.Append("p.n_identificador")
                Case 2
                    ' Sorting by schedule, classification, level or company adds an inner join,
                    ' which drops people with no matching row in that table.
                    wh.Append("ho.nome") 'horario.nome
                    Sql.Append("inner join horarios ho on p.horario_id = ho.id ")
                Case 3
                    wh.Append("c.descricao") 'classificacao.descricao
                    Sql.Append("inner join classificacoes c on p.classificacao_id = c.id ")
                Case 4
                    wh.Append("n.descricao") 'nivel.descricao
                    Sql.Append("inner join niveis n on p.nivel_id = n.id ")
                Case 5
                    wh.Append("p.estado")
                Case 6
                    wh.Append("p.validade_data_fim")
                Case 7
                    wh.Append("e.nome")
                    Sql.Append("inner join empresas e on p.empresa_id = e.id ")
                Case 8
                    wh.Append("month(p.nascimento), day(p.nascimento)")
                Case Else
                    wh.Append("p.nome")
            End Select
            ' Written after every join above, so the final text reads select, from, joins, this
            ' where, then the wh conditions and ordering.
            Sql.Append("where p.estado <> ") : Sql.Append(CByte(3))
        Else

            ' Single-person path: wh holds its own where clause with only the id, so no state,
            ' classification or ordering filters apply.
            wh.Append(" where id = ")
            wh.Append(PessoaID.ToString)
        End If

        Sql.Append(wh.ToString)

        ' The result has a single text column, one row per form.
        Resultado.dt = New System.Data.DataTable
        Resultado.dt.Columns.Add("texto", GetType(String))

        '******Substituição das tags da ficha de inscrição pelas info da empresa
        Layout = Replace(Layout, "<EMPRESA>", NomeEmpresa, 1, -1, CompareMethod.Text)
        Layout = Replace(Layout, "<CIDADE>", CidadeEmpresa, 1, -1, CompareMethod.Text)
        Layout = Replace(Layout, "<DIA>", Dia, 1, -1, CompareMethod.Text)
        Layout = Replace(Layout, "<MES>", Mes, 1, -1, CompareMethod.Text)
        Layout = Replace(Layout, "<ANO>", Ano, 1, -1, CompareMethod.Text)

        Using tabela As DataTable = tb.RetornaTabela(Sql.ToString, 0, False)
            For Each dr As DataRow In tabela.Rows

                ' Each person starts from a fresh copy of the template with the company and date
                ' tags already filled.
                minhaPrint = Layout

                '******Substituição das tags da ficha de inscrição pelas info da pessoa
                minhaPrint = Replace(minhaPrint, "<NOME>", dr("nome").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<ENDERECO>", dr("endereco").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<BAIRRO>", dr("bairro").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<CIDADE_PESSOA>", dr("cidade").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<EMAIL>", dr("email").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<RG>", dr("rg").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<CPF>", dr("cpf").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<FILIACAO_PAI>", dr("nome_pai").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<FILIACAO_MAE>", dr("nome_mae").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<FONE>", dr("telefone").ToString, 1, -1, CompareMethod.Text)
                minhaPrint = Replace(minhaPrint, "<CELULAR>", dr("celular").ToString, 1, -1, CompareMethod.Text)

                Resultado.dt.Rows.Add(New Object() {minhaPrint})
            Next
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' TipoData 0 filters on previsao_data and any other value on vencimento; Status 1 keeps
    ''' settled bills and 2 open ones; Ordem picks the sort key, AgrupadoPorEmpresa puts credor
    ''' first and keeps the id columns, and Decrescente reverses the last key.
    ''' </summary>
    Public Function DtContasPagar(ByVal DataIni As Date, ByVal DataFim As Date, ByVal EmpresaID As Integer, ByVal PessoaID As Integer, ByVal TipoData As Integer, _
                                  Optional ByVal Status As Integer = 0, Optional ByVal Ordem As Integer = 0, Optional AgrupadoPorEmpresa As Boolean = False, _
                                  Optional ByVal Decrescente As Boolean = False) As stuRELATORIO

        Dim minhaRaiz As New stuRELATORIO

        Dim Sql As New StringBuilder
        Dim Sub2 As New StringBuilder

        Dim tb As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim emp As New Empresas(minhaSESSAO, False, False)
        Dim pes As New Pessoas(minhaSESSAO)
        Dim tabela As System.Data.DataTable


        ' The creditor is the person's name when the bill has no company, else the company's name;
        ' both joins are left joins so bills of either kind stay in.
        Sql.Append("select cp.id, cp.empresa_id, cp.pessoa_id, case when cp.empresa_id is null then p.nome else e.nome end as credor, ")
        Sql.Append("cp.previsao_data, cp.previsao_valor, cp.observacao, cp.vencimento, cp.valor_total ")
        Sql.Append("from contas_pagar cp ")
        Sql.Append("left join empresas e on cp.empresa_id = e.id ")
        Sql.Append("left join pessoas p on cp.pessoa_id = p.id ")

        If TipoData = 0 Then
            Sql.Append(" where cp.previsao_data >= ")
            Sql.Append(tb.DataSQL(DataIni))
            Sql.Append(" and cp.previsao_data <= ")
            Sql.Append(tb.DataSQL(DataFim))

            ' Sub2 builds a readable description of the filters, each sentence ending with ". ",
            ' used as the report subtitle.
            Sub2.Append(minhaSESSAO.TraduzPalavra("Data de Vencimento", False, False))
        Else
            Sql.Append(" where cp.vencimento >= ")
            Sql.Append(tb.DataSQL(DataIni))
            Sql.Append(" and cp.vencimento <= ")
            Sql.Append(tb.DataSQL(DataFim))

            Sub2.Append(minhaSESSAO.TraduzPalavra("Data de Pagamento", False, False))
        End If
        Sub2.Append(": ")
        Sub2.Append(DataIni.ToString("dd/MM/yyyy"))
        Sub2.Append(" ")
        Sub2.Append(minhaSESSAO.TraduzPalavra("até", False, False).ToLower())
        Sub2.Append(" ")
        Sub2.Append(DataFim.ToString("dd/MM/yyyy"))
        Sub2.Append(". ")

        ' Company and person filters are independent, so both conditions and both "Credor"
        ' sentences can appear together.
        If EmpresaID > 0 Then
            Sql.Append(" and cp.empresa_id = ")
            Sql.Append(EmpresaID.ToString())

            Sub2.Append(minhaSESSAO.TraduzPalavra("Credor", False, False))
            Sub2.Append(": ")
            Sub2.Append(emp.RetornaNome(EmpresaID))
            Sub2.Append(". ")
        End If

        If PessoaID > 0 Then
            Sql.Append(" and cp.pessoa_id = ")
            Sql.Append(PessoaID.ToString())

            Sub2.Append(minhaSESSAO.TraduzPalavra("Credor", False, False))
            Sub2.Append(": ")
            Sub2.Append(pes.RetornaNome(PessoaID))
            Sub2.Append(". ")
        End If

        If Status > 0 Then
            Sub2.Append(minhaSESSAO.TraduzPalavra("Somente", False, False))
            Sub2.Append(" ")

            ' A bill counts as settled when valor_total is filled.
            If Status = 1 Then
                Sql.Append(" and cp.valor_total is not null ")
                Sub2.Append(minhaSESSAO.TraduzPalavra("Quitados", False, False))
            ElseIf Status = 2 Then
                Sql.Append(" and cp.valor_total is null ")
                Sub2.Append(minhaSESSAO.TraduzPalavra("A Quitar", False, False))
            End If

            Sub2.Append(". ")
        End If

        'Ordem
        Sql.Append(" order by ")

        ' When sorting by credor already, the grouping key is not repeated.
        If AgrupadoPorEmpresa AndAlso Ordem <> 2 Then
            Sql.Append(" credor, ")
        End If

        Select Case Ordem
            Case 0
                Sql.Append("cp.previsao_data")
            Case 1
                Sql.Append("cp.vencimento")
            Case 2
                Sql.Append("credor")
            Case 3
                Sql.Append("cp.previsao_valor")
            Case 4
                Sql.Append("cp.valor_total")
        End Select

        ' " desc" is appended only after the last key, so the credor grouping key stays ascending.
        If Decrescente Then
            Sql.Append(" desc")
        End If

        tabela = tb.RetornaTabela(Sql.ToString(), 0, False)

        ' Without a company filter the logo comes from the first row's company, or company 1 when
        ' there are no rows or that row has none; this reads empty_id before the column may be
        ' removed below.
        If EmpresaID = 0 Then
            If tabela.Rows.Count > 0 AndAlso tabela.Rows(0)("empresa_id") IsNot DBNull.Value Then
                EmpresaID = tabela.Rows(0)("empresa_id")
            Else
                EmpresaID = 1
            End If
        End If

        ' The id columns stay only when grouping by company.
        If Not AgrupadoPorEmpresa Then
            tabela.Columns.Remove("empresa_id")
            tabela.Columns.Remove("pessoa_id")
        End If

        minhaRaiz.DT = tabela
        minhaRaiz.Subtitulo = Sub2.ToString
        minhaRaiz.Logo = emp.RetornaLogo(EmpresaID)

        Return minhaRaiz
    End Function

    ''' <summary>
    ''' TipoPeriodo 0 shows planned flows (payable forecast date and value, receivable due date and
    ''' value); other values show realized flows (paid payables and summed receivable payments).
    ''' UltimoSaldo receives the final running balance.
    ''' </summary>
    Public Function DtRelFluxoCaixaAnalitico(ByVal TipoPeriodo As Integer, ByVal DataIni As Date, ByVal DataFim As Date, ByVal ContaCorrenteID As Integer,
                                             ByVal TipoMovimentacao As Integer, ByRef UltimoSaldo As Double, ByVal UsarBomPara As Boolean) As stuRELATORIO


        Dim minhaRaiz As New stuRELATORIO
        Dim txtFiltros As New StringBuilder

        Dim Sql As New StringBuilder

        Dim tb As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim emp As New Empresas(minhaSESSAO, False, False)
        Dim obj As New Galnelia.Comum.ContasCorrentes(minhaSESSAO)
        Dim linha As DataRow
        Dim tabela As System.Data.DataTable
        Dim ValorTotal As Double
        Dim UltimaData As Date = Nothing

        ' The union is wrapped in an outer select so the period filter, movement filter and
        ' ordering apply to the shared data column of both parts.
        Sql.Append("select fluxo.* from (")

        Sql.Append("select ")
        If TipoPeriodo = 0 Then
            Sql.Append("cp.previsao_data as data, ")
        Else
            Sql.Append("cp.vencimento as data, ")
        End If
        ' The history is the creditor's name plus " - " and the note when there is one; the N
        ' prefix marks Unicode literals and is stripped for Oracle below.
        Sql.Append("case when cp.empresa_id is null then p.nome else e.nome end + case when cp.observacao is null then N'' else N' - ' + cp.observacao end as historico, ")
        ' Payable rows have a null entrada and receivable rows a null saida; the movement filter
        ' and the balance loop tell the two parts apart by this.
        Sql.Append("null as entrada, ")
        If TipoPeriodo = 0 Then
            Sql.Append("cp.previsao_valor as saida ")
        Else
            Sql.Append("cp.valor_total as saida ")
        End If
        Sql.Append("from contas_pagar cp ")
        Sql.Append("left join empresas e on cp.empresa_id = e.id ")
        Sql.Append("left join pessoas p on cp.pessoa_id = p.id ")
        Sql.Append("where cp.conta_corrente_id = ")
        Sql.Append(ContaCorrenteID.ToString())
        ' In realized mode only payables with a paid total are listed.
        If TipoPeriodo = 1 Then
            Sql.Append(" and cp.valor_total is not null ")
        End If

        Sql.Append(" union all ")

        Sql.Append("select ")
        If TipoPeriodo = 0 Then
            Sql.Append("cr.vencimento as data, ")
        Else
            If UsarBomPara Then
                ' With UsarBomPara, a payment made by cheque is dated by the cheque's bom_para
                ' when that is set, else by the aggregated payment date.
                Sql.Append("case when (crp.cheque_id is not null and ch.bom_para is not null) then ch.bom_para else crp.data end as data, ")
            Else
                Sql.Append("crp.data, ")
            End If
        End If
        Sql.Append(" case when cr.produto_id is null then s.descricao else pr.descricao end + ")
        Sql.Append(" N' - ' + p.nome + case when cr.observacao is null then N'' else N' - ' + cr.observacao end as historico, ")
        If TipoPeriodo = 0 Then
            Sql.Append("cr.valor as entrada, ")
        Else
            Sql.Append("crp.valor as entrada, ")
        End If
        Sql.Append("null as saida ")
        Sql.Append("from contas_receber cr ")
        ' Realized mode joins a derived table crp that sums the payments of each receivable per
        ' cheque within the period and account, so a receivable paid by two different cheques
        ' gives two rows.
        If TipoPeriodo = 1 Then
            Sql.Append("inner join (")
            If UsarBomPara Then
                Sql.Append(" select case when (crpaux.cheque_id is not null and crpaux.bom_para is not null) then max(crpaux.bom_para) else max(crpaux.pagto_data) end as data, ")
            Else
                Sql.Append(" select max(pagto_data) as data, ")
            End If
            Sql.Append(" sum(pagto_valor) as valor, cheque_id, conta_receber_id ")
            If UsarBomPara Then
                ' The inner select adds each payment's cheque bom_para, aliased crpaux, so the
                ' period test and grouping below can use it.
                Sql.Append(" from (select contas_receber_pagtos.*, cheques.bom_para from contas_receber_pagtos ")
                Sql.Append(" Left Join cheques on cheques.id = contas_receber_pagtos.cheque_id where")
            Else
                Sql.Append(" from contas_receber_pagtos where ")
            End If

            ' The same bom_para-or-payment-date expression bounds both ends of the period.
            If UsarBomPara Then ' Se for usar bom para, vai pesquisar pela data ou pelo bom para caso tenha
                Sql.Append(" case when (cheque_id is not null and bom_para is not null) then  bom_para  else  pagto_data end >= ") '>= considera caso no pagto_data o select compara todo o campo data e hora 
            Else ' Se for apenas o pagto_data, vai pesquisar no campo pagto_data normalmente
                Sql.Append(" pagto_data >= ")
            End If

            Sql.Append(tb.DataSQL(DataIni))
            Sql.Append(" and ")
            If UsarBomPara Then
                Sql.Append(" case when (cheque_id is not null and bom_para is not null) then  bom_para  else  pagto_data end <= ")
            Else
                Sql.Append(" pagto_data <= ")
            End If
            Sql.Append(tb.DataSQL(DataFim))

            ' In bom_para mode the crpaux subquery is closed and a new where starts; otherwise the
            ' account test continues the same where.
            If UsarBomPara = True Then
                Sql.Append(") crpaux ")
                Sql.Append(" where ")
            Else
                Sql.Append(" and ")
            End If

            Sql.Append(" conta_corrente_id = ")
            Sql.Append(ContaCorrenteID.ToString())
            Sql.Append(" group by conta_receber_id, cheque_id ")
            ' bom_para is used outside an aggregate in the select above, so it must also be
            ' grouped.
            If UsarBomPara = True Then 'Se for bom para, precisa agrupar com a bom para senão já disparou um erro no servidor então fica agrupando por cheque e data caso seja bom para porque tem cheque na mesma conta varios dias diferentes que alcança todos na mesmo dia
                Sql.Append(", bom_para ")

            End If

            Sql.Append(") crp on crp.conta_receber_id = cr.id ")

            If UsarBomPara = True Then
                Sql.Append(" left join cheques ch on ch.id = crp.cheque_id ")
            End If

        End If
        ' The inner join drops receivables that have no matching person.
        Sql.Append("inner join pessoas p on cr.pessoa_id = p.id ")
        Sql.Append("left join servicos s on cr.servico_id = s.id ")
        Sql.Append("left join produtos pr on cr.produto_id = pr.id ")

        Sql.Append(") fluxo ")
        ' Payables get their period filter only here, while realized receivable payments were
        ' already filtered inside crp.
        Sql.Append("where fluxo.data >= ")
        Sql.Append(tb.DataSQL(DataIni))
        Sql.Append(" and fluxo.data <= ")
        Sql.Append(tb.DataSQL(DataFim))

        ' 1 keeps only receivables and 2 only payables; other values keep both.
        If TipoMovimentacao = 1 Then
            Sql.Append(" and fluxo.entrada is not null ")
        ElseIf TipoMovimentacao = 2 Then
            Sql.Append(" and fluxo.saida is not null ")
        End If

        Sql.Append("order by fluxo.data")

        ' For Oracle every N' in the text becomes a plain quote.
        If minhaSESSAO.TipoBancoDeDados = Galnelia.Comum.TiposBancoDeDados.NativeOracle10 Then
            Sql.Replace("N'", "'")
        End If

        tabela = tb.RetornaTabela(Sql.ToString(), 0, False)
        ' saldo is computed on the client, not read from the database.
        tabela.Columns.Add("saldo", GetType(Double))

        ' The data column is made writable and nullable because the loop below blanks repeated
        ' dates.
        tabela.Columns("data").ReadOnly = False
        tabela.Columns("data").AllowDBNull = True

        ' The opening row is dated the day before DataIni and carries the balance from
        ' RetornaSaldoInicialFluxoCaixa; inserting it at index 0 lets the loop start at 1 with a
        ' previous balance.
        linha = tabela.NewRow
        linha("data") = DataIni.AddDays(-1)
        linha("historico") = minhaSESSAO.TraduzPalavra("Saldo Inicial", False, False)
        linha("entrada") = DBNull.Value
        linha("saida") = DBNull.Value
        linha("saldo") = RetornaSaldoInicialFluxoCaixa(ContaCorrenteID, DataIni)
        tabela.Rows.InsertAt(linha, 0)

        ' Each row's balance is the previous one plus entrada or minus saida: opening 1000, a
        ' receipt of 200 gives 1200, then a payment of 150 gives 1050.
        For I As Integer = 1 To tabela.Rows.Count - 1
            ValorTotal = tabela.Rows(I - 1).Item("saldo")

            If tabela.Rows(I).Item("entrada") Is DBNull.Value Then
                ValorTotal -= CDbl(tabela.Rows(I).Item("saida"))
            Else
                ValorTotal += CDbl(tabela.Rows(I).Item("entrada"))
            End If

            tabela.Rows(I).Item("saldo") = ValorTotal

            ' The date is shown only on the first row of each day; later rows with the same date
            ' and time get a blank. UltimaData starts at the default date, so the first movement
            ' row always shows its date.
            If Not UltimaData = CDate(tabela.Rows(I).Item("data")) Then
                UltimaData = CDate(tabela.Rows(I).Item("data"))
            Else
                tabela.Rows(I).Item("data") = DBNull.Value
            End If
        Next

        ' With no movement rows the loop does not run, so the final balance is the opening
        ' balance.
        If tabela.Rows.Count = 1 Then
            ValorTotal = tabela.Rows(0).Item("saldo")
        End If

        'filtros
        txtFiltros.Append(minhaSESSAO.TraduzPalavra("Período", False, False))
        txtFiltros.Append(" ")
        If TipoPeriodo = 0 Then
            txtFiltros.Append(minhaSESSAO.TraduzPalavra("Previsto", False, False))
        Else
            txtFiltros.Append(minhaSESSAO.TraduzPalavra("Realizado", False, False))
        End If
        txtFiltros.Append(": ")

        txtFiltros.Append(DataIni.ToString("dd/MM/yyyy"))
        txtFiltros.Append(" ")
        txtFiltros.Append(minhaSESSAO.TraduzPalavra("até", False, False).ToLower())
        txtFiltros.Append(" ")
        txtFiltros.Append(DataFim.ToString("dd/MM/yyyy"))
        txtFiltros.Append(". ")

        ' The account name is written only for realized periods.
        If TipoPeriodo <> 0 Then
            txtFiltros.Append(minhaSESSAO.TraduzPalavra("Conta Corrente", False, False))
            txtFiltros.Append(": ")
            txtFiltros.Append(obj.RetornaDescricao(ContaCorrenteID))
            txtFiltros.Append(". ")
        End If

        If TipoMovimentacao > 0 Then
            txtFiltros.Append(minhaSESSAO.TraduzPalavra("Somente", False, False))
            txtFiltros.Append(" ")
            If TipoMovimentacao = 1 Then
                txtFiltros.Append(minhaSESSAO.TraduzPalavra("Contas a Receber", False, False))
            ElseIf TipoMovimentacao = 2 Then
                txtFiltros.Append(minhaSESSAO.TraduzPalavra("Contas a Pagar", False, False))
            End If
            txtFiltros.Append(". ")
        End If

        minhaRaiz.DT = tabela
        ' The cash flow logo always comes from company 1.
        minhaRaiz.Logo = emp.RetornaLogo(1)
        minhaRaiz.Subtitulo = txtFiltros.ToString


        ' The caller receives the last running balance through the ByRef argument.
        UltimoSaldo = ValorTotal

        Return minhaRaiz

    End Function

End Class
