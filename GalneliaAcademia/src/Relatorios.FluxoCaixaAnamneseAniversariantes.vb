' Builds the data tables behind four reports: a cash-flow statement with a running balance, a
' day-by-day balance series for a chart, an anamnesis form and a birthday list. Each method builds
' SQL in a StringBuilder and runs it through Consultas.RetornaTabela. It then reworks the returned
' DataTable in memory, adding computed columns, inserting rows and dropping helper columns. The
' result is packed with a logo and a translated subtitle into a report structure. The chart method
' calls the cash-flow method and reuses its balances, and every method relies on the shared
' minhaSESSAO for queries, translation and user restrictions.
Imports System.Text
Imports Galnelia.Comum

Partial Public Class Relatorios

    ''' <summary>
    ''' TipoPeriodo 0 reads forecast columns (previsao_data/previsao_valor, receivables by
    ''' vencimento); any other value reads realized amounts (valor_total, receivable payments).
    ''' TipoMovimentacao 0 merges both sides, 1 keeps only entries and 2 only exits. UltimoSaldo
    ''' receives the closing balance of the last row.
    ''' </summary>
    Public Function DtRelFluxoCaixaSimples(ByVal TipoPeriodo As Integer, ByVal DataIni As Date, ByVal DataFim As Date, ByVal ContaCorrenteID As Integer, ByVal TipoMovimentacao As Integer, ByRef UltimoSaldo As Double, ByVal UsarBomPara As Boolean) As stuRELATORIO
        Dim strSQL As New StringBuilder(), dr As DataRow
        Dim DadosRelatorio As stuRELATORIO : DadosRelatorio = Nothing
        Dim consultaSQL As New Comum.Consultas(minhaSESSAO)
        Dim dt As DataTable

        Dim Empresas As New Empresas(minhaSESSAO, False, False)
        Dim cc As New Comum.ContasCorrentes(minhaSESSAO)
        Dim saldo As Double

        Dim subTitulo As New StringBuilder()

        ' The outer select sums again by date because the inner union can return several rows for
        ' one day: one from payables, one from receivables, and with UsarBomPara one per cheque
        ' group. A side that is switched off is selected as null, and the running-balance loop
        ' treats that null as zero.
        strSQL.Append("select fluxo.data, ")
        If TipoMovimentacao = 2 Then
            strSQL.Append("null as entrada, ")
        Else
            strSQL.Append("sum(fluxo.entrada) as entrada, ")
        End If

        If TipoMovimentacao = 1 Then
            strSQL.Append("null as saida ")
        Else
            strSQL.Append("sum(fluxo.saida) as saida ")
        End If

        strSQL.Append("from (")

        ' The payables subquery is omitted when only entries are requested (TipoMovimentacao = 1).
        If TipoMovimentacao <> 1 Then
            strSQL.Append("select ")
            If TipoPeriodo = 0 Then
                strSQL.Append("cp.previsao_data as data, ")
            Else
                strSQL.Append("cp.vencimento as data, ")
            End If
            strSQL.Append("null as entrada, ")
            If TipoPeriodo = 0 Then
                strSQL.Append("sum(cp.previsao_valor) as saida ")
            Else
                strSQL.Append("sum(cp.valor_total) as saida ")
            End If

            strSQL.Append("from contas_pagar cp ")

            'Filtra para expcluir as contas que não serão realizadas
            strSQL.Append("where cp.conta_corrente_id = ")
            strSQL.Append(ContaCorrenteID.ToString)
            ' In realized mode only payables that already have a valor_total are summed. Forecast
            ' mode takes every payable of the account.
            If TipoPeriodo = 1 Then
                strSQL.Append(" and cp.valor_total is not null ")
            End If

            If TipoPeriodo = 0 Then
                strSQL.Append(" group by cp.previsao_data")
            Else
                strSQL.Append(" group by cp.vencimento")
            End If
        End If

        ' The union keyword is written only when both subqueries are present. With 1 or 2 the
        ' derived table holds a single select.
        If TipoMovimentacao = 0 Then strSQL.Append(" union all ")

        If TipoMovimentacao <> 2 Then
            ' Forecast receivables are grouped by due date straight from contas_receber.
            If TipoPeriodo = 0 Then
                strSQL.Append("select cr.vencimento as data, ")
                strSQL.Append("sum(cr.valor) as entrada, ")
                strSQL.Append("null as saida ")
                strSQL.Append("from contas_receber cr group by cr.vencimento ")
            Else
                ' With UsarBomPara, a payment linked to a cheque that has a bom_para date is dated
                ' at bom_para instead of pagto_data. The left join keeps payments without a
                ' cheque. Example: two payments on the 10th, one by a cheque good for the 20th,
                ' put one amount on the 10th and the other on the 20th.
                If UsarBomPara Then
                    strSQL.Append("select case when (crp.cheque_id is not null and ch.bom_para is not null) then ch.bom_para else crp.pagto_data end as data, ")
                Else
                    strSQL.Append("select crp.pagto_data as data, ")
                End If
                strSQL.Append("sum(crp.pagto_valor) as entrada, ")
                strSQL.Append("null as saida ")
                strSQL.Append("from contas_receber_pagtos crp ")
                If UsarBomPara Then
                    strSQL.Append(" left join cheques ch on ch.id = crp.cheque_id ")
                End If
                strSQL.Append("where crp.conta_corrente_id = ")
                strSQL.Append(ContaCorrenteID.ToString)
                strSQL.Append(" group by crp.pagto_data")
                ' The group by must list every column used in the case expression. As a result
                ' several rows can share a date, and the outer query merges them.
                If UsarBomPara Then
                    strSQL.Append(", crp.cheque_id, ch.bom_para")
                End If
            End If
        End If

        strSQL.Append(") fluxo ")

        ' The period filter sits on the outer query, so it applies to the computed date, including
        ' the bom_para substitution.
        strSQL.Append("where fluxo.data >= ")
        strSQL.Append(consultaSQL.DataSQL(DataIni))
        strSQL.Append(" and fluxo.data <= ")
        strSQL.Append(consultaSQL.DataSQL(DataFim))
        strSQL.Append(" group by fluxo.data order by fluxo.data")

        dt = consultaSQL.RetornaTabela(strSQL.ToString, 0, False)

        ' The balance is not computed in SQL. This column is filled by the loop below.
        dt.Columns.Add("saldo", GetType(Double))

        ' The seed row is dated the day before DataIni and holds the opening balance. Placing it
        ' at index 0 lets the loop always read a previous saldo. It also guarantees at least one
        ' row, so UltimoSaldo can be read even when the query returns nothing.
        dr = dt.NewRow
        dr.Item("data") = DataIni.AddDays(-1)
        dr.Item("entrada") = DBNull.Value
        dr.Item("saida") = DBNull.Value
        dr.Item("saldo") = RetornaSaldoInicialFluxoCaixa(ContaCorrenteID, DataIni)
        dt.Rows.InsertAt(dr, 0)

        ' Running balance: each row is the previous saldo plus entrada minus saida, with DBNull
        ' counted as zero. Example: opening 1000, then entrada 300 gives 1300, then saida 200
        ' gives 1100.
        For i As Integer = 1 To dt.Rows.Count - 1
            saldo = CDbl(dt.Rows(i - 1).Item("saldo"))

            If dt.Rows(i).Item("entrada") IsNot DBNull.Value Then
                saldo += CDbl(dt.Rows(i).Item("entrada"))
            End If

            If dt.Rows(i).Item("saida") IsNot DBNull.Value Then
                saldo -= CDbl(dt.Rows(i).Item("saida"))
            End If

            dt.Rows(i).Item("saldo") = saldo
        Next

        'Sub Titulo
        subTitulo.Append(minhaSESSAO.TraduzPalavra("Período", False, False))
        subTitulo.Append(" ")
        ' The subtitle reads "Período Previsto" or "Período Realizado", then the range in
        ' dd/MM/yyyy joined by the lower-cased translation of "até". Every word passes through
        ' TraduzPalavra.
        If TipoPeriodo = 0 Then
            subTitulo.Append(minhaSESSAO.TraduzPalavra("Previsto", False, False))
        Else
            subTitulo.Append(minhaSESSAO.TraduzPalavra("Realizado", False, False))
        End If

        subTitulo.Append(": ")
        subTitulo.Append(DataIni.ToString("dd/MM/yyyy"))
        subTitulo.Append(" ")
        subTitulo.Append(minhaSESSAO.TraduzPalavra("até", False, False).ToLower)
        subTitulo.Append(" ")
        subTitulo.Append(DataFim.ToString("dd/MM/yyyy"))
        subTitulo.Append(". ")

        ' The account description appears only for realized reports.
        If TipoPeriodo <> 0 Then
            subTitulo.Append(minhaSESSAO.TraduzPalavra("Conta Corrente", False, False))
            subTitulo.Append(": ")
            subTitulo.Append(cc.RetornaDescricao(ContaCorrenteID))
            subTitulo.Append(". ")
        End If

        ' Value 1 is labelled receivables and 2 payables. A larger value would print "Somente"
        ' with no label.
        If TipoMovimentacao > 0 Then
            subTitulo.Append(minhaSESSAO.TraduzPalavra("Somente", False, False))
            subTitulo.Append(" ")
            If TipoMovimentacao = 1 Then
                subTitulo.Append(minhaSESSAO.TraduzPalavra("Contas a Receber", False, False))
            ElseIf TipoMovimentacao = 2 Then
                subTitulo.Append(minhaSESSAO.TraduzPalavra("Contas a Pagar", False, False))
            End If
            subTitulo.Append(". ")
        End If

        DadosRelatorio.DT = dt
        ' The logo is always taken from RetornaLogo(1), whatever the account.
        DadosRelatorio.Logo = Empresas.RetornaLogo(1)
        DadosRelatorio.Subtitulo = subTitulo.ToString

        ' With no movements in the period this equals the opening balance from the seed row.
        UltimoSaldo = CDbl(dt.Rows(dt.Rows.Count - 1).Item("saldo"))

        Return DadosRelatorio
    End Function

    ''' <summary>
    ''' Reuses the cash-flow table and keeps only data and saldo. The literal 0 passed to the ByRef
    ''' UltimoSaldo receives the closing balance, which is then discarded.
    ''' </summary>
    Public Function DtRelFluxoCaixaGrafico(ByVal TipoPeriodo As Integer, ByVal DataIni As Date, ByVal DataFim As Date, ByVal ContaCorrenteID As Integer, ByVal TipoMovimentacao As Integer, ByVal UsarBomPara As Boolean) As stuRELATORIO
        Dim idx As Integer, saldo As Double

        Dim dados As stuRELATORIO = DtRelFluxoCaixaSimples(TipoPeriodo, DataIni, DataFim, ContaCorrenteID, TipoMovimentacao, 0, UsarBomPara)

        dados.DT.Columns.Remove("entrada")
        dados.DT.Columns.Remove("saida")

        ' Fills each calendar day without its own row with the balance of the nearest earlier row,
        ' so the chart gets one point per day. The day equal to DataFim is covered by this
        ' loop too. Example: rows for the 1st (500) and the 4th (700) give inserted rows for the 2nd
        ' and 3rd, both 500.
        For i As Integer = 0 To DataFim.Subtract(DataIni).Days
            ' The inner scan walks the rows in date order and leaves idx on the last row dated
            ' before the target day. It resets idx to -1 if a row for that exact day already
            ' exists. Because the seed row is dated DataIni-1, idx is at least 0 for any missing
            ' day. Inserting at idx+1 keeps the date order, so the next day's scan finds the
            ' inserted row as its predecessor.
            idx = -1
            saldo = 0
            For j As Integer = 0 To dados.DT.Rows.Count - 1
                If CDate(dados.DT.Rows(j).Item("data")) = DataIni.AddDays(i) Then
                    idx = -1
                    Exit For
                ElseIf CDate(dados.DT.Rows(j).Item("data")) > DataIni.AddDays(i) Then
                    Exit For
                End If
                idx = j
                saldo = CDbl(dados.DT.Rows(j).Item("saldo"))
            Next
            If idx <> -1 Then
                Dim dr As DataRow = dados.DT.NewRow
                dr.Item("data") = DataIni.AddDays(i)
                dr.Item("saldo") = saldo
                dados.DT.Rows.InsertAt(dr, idx + 1)
            End If
        Next

        Return dados
    End Function

    ''' <summary>
    ''' Produces one row per question, with the answers to all its alternatives joined into one
    ''' text. The person's details are repeated on every row, and the anamnesis date and instructor
    ''' go into the subtitle.
    ''' </summary>
    Public Function DtRelFichaAnamnese(ByVal AnamneseID As Integer) As stuRELATORIO
        Dim dados As New stuRELATORIO
        Dim strSQL As New System.Text.StringBuilder, dt As New DataTable
        Dim ctl As New Consultas(minhaSESSAO)
        Dim Alternativas As String
        Dim questao As String = String.Empty

        Dim fichano As New Galnelia.Academia.FichaAnamnese(minhaSESSAO)


        Dim sbRESPOSTA As New StringBuilder

        Dim Empresas As New Empresas(minhaSESSAO, False, False)

        Dim PessoaID As Integer = 0

        Dim resposta As New System.Text.StringBuilder

        dt.Columns.Add("questao", GetType(String))
        dt.Columns.Add("resposta", GetType(String))

        strSQL.Append("select q.descricao as questao, a.id as alternativa_id, a.descricao as alternativa, a.tipo_campo ")
        strSQL.Append("from anamnese_alternativas a ")
        strSQL.Append("inner join anamnese_questoes q on a.anamnese_questao_id = q.id ")
        strSQL.Append("order by q.ordem")

        ' Questions are detected by a change in the description between consecutive rows. This
        ' depends on the order by q.ordem keeping each question's alternatives together, and
        ' adjacent questions with identical text would merge.
        Using drAlternativa As DataTable = ctl.RetornaTabela(strSQL.ToString, 0, False)

            For Each dr As DataRow In drAlternativa.Rows

                If questao <> dr("questao").ToString Then
                    If questao <> String.Empty Then
                        dt.Rows.Add(questao, resposta.ToString())
                        resposta.Length = 0
                    End If
                    questao = dr("questao").ToString
                End If

                ' One lookup per alternative fetches the stored answer for this anamnesis.
                Alternativas = fichano.RetornaRespostaAnamnese(AnamneseID, CInt(dr("alternativa_id")))

                ' Alternatives of the same question are separated by five spaces.
                If resposta.Length > 0 Then
                    resposta.Append(StrDup(5, " "c))
                End If

                ' TextBox prints the label, five spaces and the typed answer, or only the answer
                ' when the label is null. CheckBox prints "[X] label" when the answer string
                ' equals "True" and "[ ] label" otherwise. OptionBox does the same with
                ' parentheses. Other field types add nothing.
                Select Case CInt(dr("tipo_campo"))
                    Case FichaAnamnese.TipoCampo.TextBox
                        If dr("alternativa") Is DBNull.Value Then
                            resposta.Append(Alternativas)
                        Else
                            resposta.Append(String.Format("{0}     {1}", dr("alternativa").ToString, Alternativas))
                        End If
                    Case FichaAnamnese.TipoCampo.CheckBox 'Caixa de Seleção
                        resposta.Append(String.Format("[{0}] {1}", IIf(Alternativas.Equals("True"), "X", " "), dr("alternativa").ToString))
                    Case FichaAnamnese.TipoCampo.OptionBox 'Radio Buttom
                        resposta.Append(String.Format("({0}) {1}", IIf(Alternativas.Equals("True"), "X", " "), dr("alternativa").ToString))
                End Select

            Next

            ' Flushes the last question, which the loop never writes. It is skipped when there are
            ' no alternatives at all.
            If questao <> String.Empty Then
                dt.Rows.Add(questao, resposta.ToString())
            End If
        End Using

        'ANAMNESE
        strSQL.Length = 0
        ' The left join keeps anamneses without an instructor. If the id does not exist, the
        ' subtitle stays empty and PessoaID stays 0.
        strSQL.Append("select a.data, i.nome as instrutor, p.id ")
        strSQL.Append("from anamnese a ")
        strSQL.Append("inner join pessoas p on a.pessoa_id = p.id ")
        strSQL.Append("left join pessoas i on a.instrutor_id = i.id ")
        strSQL.Append("where a.id = ")
        strSQL.Append(AnamneseID.ToString)

        Using ta As DataTable = ctl.RetornaTabela(strSQL.ToString, 0, False)
            If ta.Rows.Count > 0 Then
                sbRESPOSTA.Append(String.Format("{0}: {1}. ", minhaSESSAO.TraduzPalavra("Data", False, False), CDate(ta.Rows(0).Item("data")).ToString("dd/MM/yyyy")))
                If ta.Rows(0).Item("instrutor") IsNot DBNull.Value Then
                    sbRESPOSTA.Append(String.Format("{0}: {1}. ", minhaSESSAO.TraduzPalavra("Instrutor", False, False), ta.Rows(0).Item("instrutor").ToString))
                End If
                PessoaID = CInt(ta.Rows(0)("id"))
            End If
        End Using

        'PESSOA
        dt.Columns.Add("nome", GetType(String))
        dt.Columns.Add("empresa", GetType(String))
        dt.Columns.Add("classificacao", GetType(String))
        dt.Columns.Add("n_folha", GetType(String))
        dt.Columns.Add("rg", GetType(String))
        dt.Columns.Add("telefone", GetType(String))

        strSQL.Length = 0

        ' The inner joins return nothing when the person lacks a company or classification. In
        ' that case, or when PessoaID is 0, the person columns stay DBNull on every row.
        strSQL.Append("select p.nome, e.nome as empresa, c.descricao as classificacao, p.n_folha, p.rg, p.telefone ")
        strSQL.Append("from pessoas p ")
        strSQL.Append("inner join empresas e on p.empresa_id = e.id ")
        strSQL.Append("inner join classificacoes c on p.classificacao_id = c.id ")
        strSQL.Append("where p.id = ")
        strSQL.Append(PessoaID)

        Using tp As DataTable = ctl.RetornaTabela(strSQL.ToString, 0, False)
            If tp.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    dr.Item("nome") = tp.Rows(0).Item("nome")
                    dr.Item("empresa") = tp.Rows(0).Item("empresa")
                    dr.Item("classificacao") = tp.Rows(0).Item("classificacao")
                    dr.Item("n_folha") = tp.Rows(0).Item("n_folha")
                    dr.Item("rg") = tp.Rows(0).Item("rg")
                    dr.Item("telefone") = tp.Rows(0).Item("telefone")
                Next
            End If
        End Using

        dados.DT = dt
        dados.Subtitulo = sbRESPOSTA.ToString
        dados.Logo = Empresas.RetornaLogo(1)

        Return dados
    End Function

    ''' <summary>
    ''' Lists people with a birth date whose estado is not 3 (Desligado), narrowed by the fields of
    ''' Dados. It returns the birthday as a dd/MM string, the current age and a logo.
    ''' </summary>
    Public Function DtRelAniversariantes(ByVal Dados As stuREL_PESSOAS) As stuLISTAPESSOAS
        Dim dadosRel As New stuLISTAPESSOAS()
        Dim strSQL As New System.Text.StringBuilder
        Dim clausulas As New System.Text.StringBuilder
        Dim consultaSQL As New Comum.Consultas(minhaSESSAO)
        Dim Usuarios As New Comum.Usuarios(minhaSESSAO)

        Dim Empresas As New Empresas(minhaSESSAO, False, False)
        Dim li As String
        Dim ef As Integer, idade As Integer
        Dim data As Date
        Const Desligado As Integer = 3

        ' Validation runs first. On failure the caller gets the result code and a Nothing table.
        dadosRel.resultado = Pessoas_Valida_Datas(Dados)
        If dadosRel.resultado <> ResultadoListagemPessoas.OK Then
            dadosRel.dt = Nothing
            Return dadosRel
        End If

        clausulas.Length = 0
        ' The Integer length converts to Boolean, so any nonzero length applies the filter. The
        ' identifier is matched with like without added wildcards, while the name is a
        ' case-insensitive prefix match. Single quotes are doubled in all text filters.
        If (Dados.n_identificador.Trim.Length) Then
            clausulas.Append(" and pessoas.n_identificador like '")
            clausulas.Append(Dados.n_identificador.Replace("'", "''"))
            clausulas.Append("'")
        End If

        If (Dados.nome.Trim.Length) Then
            clausulas.Append(" and ucase(pessoas.nome) like ucase('")
            clausulas.Append(Dados.nome.Replace("'", "''"))
            clausulas.Append("%')")
        End If

        ' For company, classification, schedule and level, 0 means no filter. The five filtro ids
        ' apply only when positive, and situacao -1 means any state.
        If Dados.empresa_id <> 0 Then
            clausulas.Append(" AND pessoas.empresa_id = ")
            clausulas.Append(Dados.empresa_id)
        End If

        If Dados.classificacao_id <> 0 Then
            clausulas.Append(" AND pessoas.classificacao_id = ")
            clausulas.Append(Dados.classificacao_id)
        End If

        If Dados.filtro1_id > 0 Then
            clausulas.Append(" and pessoas.filtro1_id = ")
            clausulas.Append(Dados.filtro1_id)
        End If

        If Dados.filtro2_id > 0 Then
            clausulas.Append(" and pessoas.filtro2_id = ")
            clausulas.Append(Dados.filtro2_id)
        End If

        If Dados.filtro3_id > 0 Then
            clausulas.Append(" and pessoas.filtro3_id = ")
            clausulas.Append(Dados.filtro3_id)
        End If

        If Dados.filtro4_id > 0 Then
            clausulas.Append(" and pessoas.filtro4_id = ")
            clausulas.Append(Dados.filtro4_id)
        End If

        If Dados.filtro5_id > 0 Then
            clausulas.Append(" and pessoas.filtro5_id = ")
            clausulas.Append(Dados.filtro5_id)
        End If

        If (Dados.situacao <> -1) Then
            clausulas.Append(" AND pessoas.estado = ")
            clausulas.Append(Dados.situacao)
        End If

        If (Dados.horarios_id <> 0) Then
            clausulas.Append(" AND pessoas.horario_id = ")
            clausulas.Append(Dados.horarios_id)
        End If

        If (Dados.nivel_id <> 0) Then
            clausulas.Append(" AND pessoas.nivel_id = ")
            clausulas.Append(Dados.nivel_id)
        End If

        ' A range applies only when both ends differ from the empty mask "__/__/____". Date.Parse
        ' reads them with the current culture.
        If Not (Dados.validade_ini = "__/__/____") And Not (Dados.validade_fim = "__/__/____") Then
            clausulas.Append(" AND pessoas.validade_data_ini >= ")
            clausulas.Append(consultaSQL.DataSQL(Date.Parse(Dados.validade_ini)))
            clausulas.Append(" AND pessoas.validade_data_fim <= ")
            clausulas.Append(consultaSQL.DataSQL(Date.Parse(Dados.validade_fim)))
        End If

        ' Birthdays are compared as day + 100*month, so 15/03 becomes 315 and 02/11 becomes 1102.
        ' The start must encode lower than the end: 20/12 to 10/01 gives >= 1220 and <= 110, which
        ' no date meets. Day is read from characters 0-1 and month from 3-4 of the dd/MM mask.
        If Not (Dados.aniversario_ini = "__/__") And Not (Dados.aniversario_fim = "__/__") Then
            clausulas.Append(" AND DAY(pessoas.nascimento) + (100 * MONTH(pessoas.nascimento)) >= ")
            Dim diaMes As Integer, mes As Integer
            diaMes = CInt(Dados.aniversario_ini.Substring(0, 2))
            mes = CInt(Dados.aniversario_ini.Substring(3, 2))
            clausulas.Append(diaMes + (100 * mes))
            clausulas.Append(" AND DAY(pessoas.nascimento) + (100 * MONTH(pessoas.nascimento)) <= ")
            diaMes = CInt(Dados.aniversario_fim.Substring(0, 2))
            mes = CInt(Dados.aniversario_fim.Substring(3, 2))
            clausulas.Append(diaMes + (100 * mes))
        End If

        If Not (Dados.inclusao_inicio = "__/__/____") And Not (Dados.inclusao_fim = "__/__/____") Then
            clausulas.Append(" AND pessoas.criacao_data >= ")
            clausulas.Append(consultaSQL.DataSQL(Date.Parse(Dados.inclusao_inicio)))
            clausulas.Append(" AND pessoas.criacao_data <= ")
            clausulas.Append(consultaSQL.DataSQL(Date.Parse(Dados.inclusao_fim)))
        End If

        If (Dados.obs.Trim.Length > 0) Then
            clausulas.Append(" AND UCASE(pessoas.obs) LIKE UCASE('%")
            clausulas.Append(Dados.obs.Replace("'", "''"))
            clausulas.Append("%')")
        End If

        ' These join conditions need veiculos and pessoas_veiculos in the FROM list, which is
        ' added below under the same placa test. Both places must change together.
        If (Dados.placa.Trim.Length > 0) Then
            clausulas.Append(" and pessoas_veiculos.pessoa_id = pessoas.id and pessoas_veiculos.veiculo_id = veiculos.id")
            clausulas.Append(" and ucase(veiculos.placa) like ucase('%")
            clausulas.Append(Dados.placa.Replace("'", "''"))
            clausulas.Append("%')")
        End If

        ' User restrictions apply only when no explicit classification or company was chosen. The
        ' returned text is appended as-is right after "in".
        li = Usuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
        If (li.Length <> 0) And (Dados.classificacao_id = 0) Then
            clausulas.Append(" and pessoas.classificacao_id in ")
            clausulas.Append(li)
        End If

        li = Usuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
        If (li.Length <> 0) And (Dados.empresa_id = 0) Then
            clausulas.Append(" and pessoas.empresa_id in ")
            clausulas.Append(li)
        End If

        ' clausulas ends with ORDER BY, so it has to be appended after all WHERE conditions.
        ' Option 8 sorts by calendar birthday and any unknown value sorts by name.
        clausulas.Append(" ORDER BY ")

        Select Case Dados.ordem
            Case 1
                clausulas.Append("pessoas.n_identificador")
            Case 2
                clausulas.Append("horarios.nome")
            Case 3
                clausulas.Append("classificacoes.descricao")
            Case 4
                clausulas.Append("niveis.descricao")
            Case 5
                clausulas.Append("pessoas.estado")
            Case 6
                clausulas.Append("pessoas.validade_data_fim")
            Case 7
                clausulas.Append("empresas.nome")
            Case 8
                clausulas.Append("month(pessoas.nascimento), day(pessoas.nascimento)")
            Case Else
                clausulas.Append("pessoas.nome")
        End Select

        ' The turma join is attached to pessoas before the comma-listed tables. The WHERE
        ' equalities then drop people missing a classification, company, schedule or level.
        strSQL.Append("select pessoas.nome, pessoas.email, pessoas.nascimento as nasc, pessoas.empresa_id ")
        strSQL.Append("from pessoas ")
        If Dados.TurmaID > 0 Then
            strSQL.Append("inner join pessoas_turmas on pessoas_turmas.pessoa_id = pessoas.id ")
            strSQL.Append(" and pessoas_turmas.turma_id = ")
            strSQL.Append(Dados.TurmaID.ToString)
        End If
        strSQL.Append(", classificacoes, empresas, horarios, niveis ")
        If (Dados.placa.Trim.Length > 0) Then
            strSQL.Append(", veiculos, pessoas_veiculos ")
        End If
        strSQL.Append(" WHERE pessoas.classificacao_id = classificacoes.id AND pessoas.empresa_id = empresas.id ")
        strSQL.Append("AND pessoas.horario_id = horarios.id AND pessoas.nivel_id = niveis.id and pessoas.nascimento is not null and pessoas.estado <> ")
        strSQL.Append(Desligado.ToString)
        strSQL.Append(clausulas.ToString)

        dadosRel.dt = consultaSQL.RetornaTabela(strSQL.ToString, 0, True)

        dadosRel.dt.Columns.Add("nascimento", GetType(String))
        dadosRel.dt.Columns.Add("idade", GetType(Integer))

        ' Age is the difference in years, minus one if this year's birthday has not come yet.
        ' Example: born 20 Aug, today 10 Aug, year difference 30, gives 29.
        For Each dr As DataRow In dadosRel.dt.Rows
            data = CDate(dr.Item("nasc"))
            dr.Item("nascimento") = data.ToString("dd/MM")

            idade = Date.Now.Date.Year - data.Year
            If (Date.Now.Date.Month < data.Month) Or ((Date.Now.Date.Month = data.Month) And (Date.Now.Day < data.Day)) Then
                'se o mes do aniversario ainda for maior que o mes atual OU
                'se já chegou o mes, porem o dia ainda não chegou, diminuir 1 da idade
                idade -= 1
            End If

            dr.Item("idade") = idade
        Next

        ' Only the yearless dd/MM text remains in the output.
        dadosRel.dt.Columns.Remove("nasc")

        ' The logo follows the company of the first row, so it depends on the chosen order. It
        ' falls back to 1 when nothing matched, and empresa_id is dropped after being read.
        If (dadosRel.dt.Rows.Count > 0) Then
            ef = CInt(dadosRel.dt.Rows(0).Item("empresa_id"))
        Else
            ef = 1
        End If
        dadosRel.dt.Columns.Remove("empresa_id")

        dadosRel.logo = Empresas.RetornaLogo(ef)

        Return dadosRel
    End Function

End Class
