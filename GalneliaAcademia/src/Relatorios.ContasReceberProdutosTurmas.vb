' Builds the data for three reports in the Relatorios class: receivables grouped by product as one
' row per receivable, the same receivables totalled per product, and a list of people enrolled in
' classes. Each method assembles SQL text in one StringBuilder and collects its filter conditions
' in a second one. Every condition starts with " and " or " AND ". The receivables methods also
' build a translated subtitle that describes the active filters. The query runs through
' Consultas.RetornaTabela, and the table is returned with a company logo from
' Empresas.RetornaLogo. The current user's classification and company restrictions from Usuarios
' narrow each query unless the caller filters that same field directly.
Imports Galnelia.Comum
Imports System.Text
Imports System.Data

Partial Public Class Relatorios

#Region "Contas Receber"

  ''' <summary>
  ''' Returns one row per receivable, with its payments folded into a single date and amount. An ID
  ''' of zero or less means no filter on that field. TipoData 0 filters by due date, and any other
  ''' value filters by payment date. Status 1 keeps settled receivables and 2 keeps unsettled ones.
  ''' UsuarioPagamento decides whether UsuarioID is matched against the payments' alteracao_usu_id
  ''' or the receivable's own alteracao_usu_id.
  ''' </summary>
  Public Function DtRelContasReceberProdutoCompleto(
    ByVal DataIni As Date,
    ByVal DataFim As Date,
    ByVal PessoaID As Integer,
    ByVal PessoaNome As String,
    ByVal ProdutoID As Integer,
    ByVal ProdutoNome As String,
    ByVal ClassificacaoID As Integer,
    ByVal ClassificacaoNome As String,
    ByVal TipoProdutoID As Integer,
    ByVal TipoProdutoNome As String,
    ByVal TipoPagamentoID As Integer,
    ByVal TipoPagamentoNome As String,
    ByVal Status As Integer,
    ByVal TipoData As Integer,
    ByVal UsuarioID As Integer,
    ByVal UsuarioPagamento As Boolean,
    ByVal Ordem As TipoOrdenacaoContasReceber,
    ByVal Decrescente As Boolean,
    ByVal PessoasDesligadas As Boolean) As stuRELATORIO

    Dim Resultado As New stuRELATORIO
    Dim Consultas As New Consultas(minhaSESSAO)
    Dim tab As DataTable
    Dim empresaID As Integer = 0
    Dim empresas As New Empresas(minhaSESSAO, False, False)
    Dim ClassifRestrita As String
    Dim sql As New Text.StringBuilder
    Dim sqlW As New Text.StringBuilder
    Dim sqlSUBTITULO As New StringBuilder
    Dim usuario As New Galnelia.Comum.Usuarios(minhaSESSAO)


    ' empresa_id is read only to choose the logo from the first row, and it is removed from the
    ' table before returning.
    sql.Append("select pr.id as produto_id, pr.descricao as produto, p.n_folha, ")
    sql.Append("p.nome, cr.id, cr.vencimento, cr.valor, crp.pagto_data, crp.pagto_valor, p.empresa_id ")
    sql.Append("from contas_receber cr ")

    ' When a filter applies to payments (payment type, payment-date range, or paying user), an
    ' inner join drops receivables with no matching payment. Otherwise a left join keeps unpaid
    ' receivables, with null payment columns.
    If TipoPagamentoID > 0 Or TipoData = 1 Or (UsuarioID > 0 And UsuarioPagamento) Then
      sql.Append(" inner join ")
    Else
      sql.Append(" left join ")
    End If
    ' Aggregates all matching payments per receivable into the latest date and the summed value,
    ' so a receivable paid in several parts still yields exactly one row.
    sql.Append(" (select max(crp.pagto_data) as pagto_data, sum(crp.pagto_valor) as pagto_valor, conta_receber_id ")
    sql.Append("from contas_receber_pagtos crp WHERE ")

    ' The trailing " and " is safe because a date condition is always appended next, so the
    ' subquery's WHERE is never left empty or dangling.
    If UsuarioID > 0 And UsuarioPagamento Then
      sql.Append(" crp.alteracao_usu_id = ")
      sql.Append(UsuarioID.ToString)
      sql.Append(" and ")
    End If

    ' With due-date mode, the subquery only aggregates payments of receivables due in the range,
    ' matching the outer vencimento filter instead of grouping every payment in the table.
    If TipoData = 0 Then
      sql.Append(" crp.conta_receber_id in ( ")
      sql.Append(" SELECT i.id FROM contas_receber i WHERE  ")
      sql.Append(" i.vencimento >= ")
      sql.Append(Consultas.DataSQL(DataIni))
      sql.Append(" and i.vencimento <= ")
      sql.Append(Consultas.DataSQL(DataFim))
      sql.Append(" ) ")

    Else
      sql.Append(" crp.pagto_data >= ")
      sql.Append(Consultas.DataSQL(DataIni))
      sql.Append(" and crp.pagto_data <= ")
      sql.Append(Consultas.DataSQL(DataFim))
    End If

    If TipoPagamentoID > 0 Then
      sql.Append(" AND crp.pagto_tipo = ")
      ' The selected payment type is offset by one, so selection 1 matches pagto_tipo 0 and
      ' selection 0 leaves payment types unfiltered.
      sql.Append((TipoPagamentoID - 1).ToString)

    End If
    sql.Append(" group by conta_receber_id) crp on crp.conta_receber_id = cr.id ")
    sql.Append("inner join pessoas p on cr.pessoa_id = p.id ")
    sql.Append("inner join produtos pr on cr.produto_id = pr.id ")

    ' The outer due-date filter exists only in due-date mode; in payment-date mode the inner join
    ' on the filtered subquery already restricts the rows.
    If TipoData = 0 Then
      sqlW.Append(" and cr.vencimento >= ")
      sqlW.Append(Consultas.DataSQL(DataIni))
      sqlW.Append(" and cr.vencimento <= ")
      sqlW.Append(Consultas.DataSQL(DataFim))

      ' The subtitle is built alongside the filters as "<Vencimento|Pagamento> de dd/MM/yyyy até
      ' dd/MM/yyyy. ", followed by one "Label: value. " piece per active filter.
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Vencimento"))
    Else
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Pagamento"))
    End If

    sqlSUBTITULO.Append(" ")
    sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("De").ToLower)
    sqlSUBTITULO.Append(" ")
    sqlSUBTITULO.Append(DataIni.ToString("dd/MM/yyyy"))
    sqlSUBTITULO.Append(" ")
    sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("até").ToLower)
    sqlSUBTITULO.Append(" ")
    sqlSUBTITULO.Append(DataFim.ToString("dd/MM/yyyy"))
    sqlSUBTITULO.Append(". ")

    If PessoaID > 0 Then
      sqlW.Append(" and p.id = ")
      sqlW.Append(PessoaID.ToString)
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Pessoa"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(PessoaNome)
      sqlSUBTITULO.Append(". ")
    End If

    If ProdutoID > 0 Then
      sqlW.Append(" and cr.produto_id = ")
      sqlW.Append(ProdutoID.ToString)
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Serviço"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(ProdutoNome)
      sqlSUBTITULO.Append(". ")
    End If

    If ClassificacaoID > 0 Then
      sqlW.Append(" and p.classificacao_id = ")
      sqlW.Append(ClassificacaoID.ToString)
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Classificação"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(ClassificacaoNome)
      sqlSUBTITULO.Append(". ")
    Else
      ' With no explicit classification, the user's restriction text is appended right after "in",
      ' so it must already be a parenthesized list. An empty string adds no condition.
      ClassifRestrita = usuario.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
      If ClassifRestrita.Length > 0 Then
        sqlW.Append(" and p.classificacao_id in ")
        sqlW.Append(ClassifRestrita)
      End If
    End If


    If TipoProdutoID > 0 Then
      sqlW.Append(" and pr.tipo_produto_id = ")
      sqlW.Append(TipoProdutoID.ToString)
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Tipo de Produto"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(TipoProdutoNome)
      sqlSUBTITULO.Append(". ")
    End If

    If TipoPagamentoID > 0 Then
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Tipo de Pagamento"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(TipoPagamentoNome)
      sqlSUBTITULO.Append(". ")
    End If

    ' This is the receivable-side user filter; the payment-side case was already placed inside the
    ' subquery.
    If UsuarioID > 0 And Not UsuarioPagamento Then
      sqlW.Append(" and cr.alteracao_usu_id = ")
      sqlW.Append(UsuarioID.ToString)
    End If

    If UsuarioID > 0 Then
      If UsuarioPagamento Then
        sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Pagamentos"))
        sqlSUBTITULO.Append(" ")
      End If
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Usuário"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(New Usuarios(minhaSESSAO).RetornaNome(UsuarioID))
      sqlSUBTITULO.Append(". ")
    End If

    ' The company restriction is always applied here; the ClassifRestrita variable is reused to
    ' hold it.
    ClassifRestrita = usuario.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
    If ClassifRestrita.Length > 0 Then
      sqlW.Append(" and p.empresa_id in ")
      sqlW.Append(ClassifRestrita)
    End If

    If Status > 0 Then
      sqlW.Append(" and cr.quitado = ")

      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Status"))
      sqlSUBTITULO.Append(": ")
      If Status = 1 Then
        sqlW.Append(Consultas.BooleanSQL(True))
        sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Quitados"))
      ElseIf Status = 2 Then
        sqlW.Append(Consultas.BooleanSQL(False))
        sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("A Quitar"))
      End If
      sqlSUBTITULO.Append(". ")
    End If

    ' People whose estado is 3 are left out unless PessoasDesligadas is True.
    If Not PessoasDesligadas Then
      sqlW.Append(" AND p.estado <> ")
      sqlW.Append(3)
    End If

    ' Substring(5) strips the leading " and " of the first condition, which is five characters.
    ' For example, " and p.id = 7 and ..." becomes "p.id = 7 and ...". This relies on every
    ' condition starting with that five-character prefix.
    If sqlW.Length > 0 Then
      sql.Append(" WHERE " & sqlW.ToString.Substring(5))
    End If

    sql.Append(" order by ")

    ' The product description is the first sort key so rows stay grouped by product. For Servico
    ' it is the only key, so it is not added twice.
    If Ordem <> TipoOrdenacaoContasReceber.Servico Then
      sql.Append("pr.descricao, ")
    End If

    Select Case Ordem
      Case TipoOrdenacaoContasReceber.DataPrevisto : sql.Append("cr.vencimento")
      Case TipoOrdenacaoContasReceber.DataRealizado : sql.Append("crp.pagto_data")
      Case TipoOrdenacaoContasReceber.Pessoa : sql.Append("p.nome")
      Case TipoOrdenacaoContasReceber.Matricula : sql.Append("p.n_folha")
      Case TipoOrdenacaoContasReceber.Produto : sql.Append("pr.descricao")
      Case TipoOrdenacaoContasReceber.Servico : sql.Append("pr.descricao")
      Case TipoOrdenacaoContasReceber.NConta : sql.Append("cr.id")
      Case TipoOrdenacaoContasReceber.ValorPrevisto : sql.Append("cr.valor")
      Case TipoOrdenacaoContasReceber.ValorRealizado : sql.Append("crp.pagto_valor")
    End Select
    ' Descending order applies only to the last sort key; the product grouping stays ascending.
    If Decrescente Then sql.Append(" desc")

    tab = Consultas.RetornaTabela(sql.ToString)

      ' The logo follows the company of the first row. An empty result falls back to company 1.
      If tab.Rows.Count > 0 Then
        empresaID = (CType(tab.Rows(0).Item("empresa_id"), Integer))
      Else
        empresaID = 1
      End If

      ' Removed only after the first row's value has been read, because the report itself must not
      ' show this column.
      tab.Columns.Remove("empresa_id")

    Resultado.DT = tab

    Resultado.Subtitulo = sqlSUBTITULO.ToString
    Resultado.Logo = empresas.RetornaLogo(empresaID)
    Return Resultado

  End Function

  ''' <summary>
  ''' Returns one row per product with the receivable count, their total value, how many are
  ''' settled, and the amount paid. It uses the same parameters and filters as
  ''' DtRelContasReceberProdutoCompleto, except that Ordem and Decrescente are not used, since rows
  ''' are always sorted by product description.
  ''' </summary>
  Public Function DtRelContasReceberProdutoResumido(
    ByVal DataIni As Date,
    ByVal DataFim As Date,
    ByVal PessoaID As Integer,
    ByVal PessoaNome As String,
    ByVal ProdutoID As Integer,
    ByVal ProdutoNome As String,
    ByVal ClassificacaoID As Integer,
    ByVal ClassificacaoNome As String,
    ByVal TipoProdutoID As Integer,
    ByVal TipoProdutoNome As String,
    ByVal TipoPagamentoID As Integer,
    ByVal TipoPagamentoNome As String,
    ByVal Status As Integer,
    ByVal TipoData As Integer,
    ByVal UsuarioID As Integer,
    ByVal UsuarioPagamento As Boolean,
    ByVal Ordem As TipoOrdenacaoContasReceber,
    ByVal Decrescente As Boolean,
    ByVal PessoasDesligadas As Boolean) As stuRELATORIO

    Dim Resultado As New stuRELATORIO
    Dim Consultas As New Consultas(minhaSESSAO)
    Dim tab As DataTable
    Dim empresas As New Empresas(minhaSESSAO, False, False)
    Dim ClassifRestrita As String
    Dim sql As New Text.StringBuilder
    Dim sqlW As New Text.StringBuilder
    Dim sqlSUBTITULO As New StringBuilder
    Dim usuario As New Galnelia.Comum.Usuarios(minhaSESSAO)

    ' The outer query joins products to a per-product totals subquery. The inner join leaves out
    ' products with no receivables matching the filters.
    sql.Append("select pr.descricao as produto, totais.quantidade, totais.valor, totais.quitados, totais.pagto_valor ")
    sql.Append("from produtos pr ")
    ' quitados counts settled receivables through a CASE. For example, three receivables with two
    ' settled give quantidade 3 and quitados 2.
    sql.Append("inner join (select cr.produto_id, count(cr.id) as quantidade, sum(cr.valor) as valor, sum(case when cr.quitado = ")
    sql.Append(Consultas.BooleanSQL(True))
    ' With the left join, unpaid receivables contribute null, which SUM skips. A product with no
    ' payments at all gets a null pagto_valor rather than zero.
    sql.Append(" then 1 else 0 end) as quitados, sum(crp.pagto_valor) as pagto_valor ")
    sql.Append("from contas_receber cr ")

    If TipoPagamentoID > 0 Or TipoData = 1 Or (UsuarioID > 0 And UsuarioPagamento) Then
      sql.Append(" inner join ")
    Else
      sql.Append(" left join ")
    End If
    sql.Append(" (select max(crp.pagto_data) as pagto_data, sum(crp.pagto_valor) as pagto_valor, conta_receber_id ")
    sql.Append("from contas_receber_pagtos crp WHERE ")

    If UsuarioID > 0 And UsuarioPagamento Then
      sql.Append(" crp.alteracao_usu_id = ")
      sql.Append(UsuarioID.ToString)
      sql.Append(" and ")
    End If

    If TipoData = 0 Then
      sql.Append(" crp.conta_receber_id in ( ")
      sql.Append(" SELECT i.id FROM contas_receber i WHERE  ")
      sql.Append(" i.vencimento >= ")
      sql.Append(Consultas.DataSQL(DataIni))
      sql.Append(" and i.vencimento <= ")
      sql.Append(Consultas.DataSQL(DataFim))
      sql.Append(" ) ")
    Else
      sql.Append(" crp.pagto_data >= ")
      sql.Append(Consultas.DataSQL(DataIni))
      sql.Append(" and crp.pagto_data <= ")
      sql.Append(Consultas.DataSQL(DataFim))
    End If

    If TipoPagamentoID > 0 Then
      sql.Append(" AND crp.pagto_tipo = ")
      sql.Append((TipoPagamentoID - 1).ToString)

    End If
    sql.Append(" group by conta_receber_id) crp on crp.conta_receber_id = cr.id ")
    ' produtos is not joined inside this subquery, so the product-type filter below uses a nested
    ' select instead of pr.tipo_produto_id.
    sql.Append("inner join pessoas p on cr.pessoa_id = p.id ")

    If TipoData = 0 Then
      sqlW.Append(" and cr.vencimento >= ")
      sqlW.Append(Consultas.DataSQL(DataIni))
      sqlW.Append(" and cr.vencimento <= ")
      sqlW.Append(Consultas.DataSQL(DataFim))

      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Vencimento"))
    Else
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Pagamento"))
    End If

    sqlSUBTITULO.Append(" ")
    sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("De").ToLower)
    sqlSUBTITULO.Append(" ")
    sqlSUBTITULO.Append(DataIni.ToString("dd/MM/yyyy"))
    sqlSUBTITULO.Append(" ")
    sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("até").ToLower)
    sqlSUBTITULO.Append(" ")
    sqlSUBTITULO.Append(DataFim.ToString("dd/MM/yyyy"))
    sqlSUBTITULO.Append(". ")

    If PessoaID > 0 Then
      sqlW.Append(" and p.id = ")
      sqlW.Append(PessoaID.ToString)
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Pessoa"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(PessoaNome)
      sqlSUBTITULO.Append(". ")
    End If

    If ProdutoID > 0 Then
      sqlW.Append(" and cr.produto_id = ")
      sqlW.Append(ProdutoID.ToString)
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Produto"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(ProdutoNome)
      sqlSUBTITULO.Append(". ")
    End If

    If ClassificacaoID > 0 Then
      sqlW.Append(" and p.classificacao_id = ")
      sqlW.Append(ClassificacaoID.ToString)
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Classificação"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(ClassificacaoNome)
      sqlSUBTITULO.Append(". ")
    Else
      ClassifRestrita = usuario.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
      If ClassifRestrita.Length > 0 Then
        sqlW.Append(" and p.classificacao_id in ")
        sqlW.Append(ClassifRestrita)
      End If
    End If


    If TipoProdutoID > 0 Then
      sqlW.Append(" and cr.produto_id in (select tp.id from produtos tp where tp.tipo_produto_id = ")
      sqlW.Append(TipoProdutoID.ToString & ")")
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Tipo de Produto"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(TipoProdutoNome)
      sqlSUBTITULO.Append(". ")
    End If

    If TipoPagamentoID > 0 Then
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Tipo de Pagamento"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(TipoPagamentoNome)
      sqlSUBTITULO.Append(". ")
    End If

    If UsuarioID > 0 And Not UsuarioPagamento Then
      sqlW.Append(" and cr.alteracao_usu_id = ")
      sqlW.Append(UsuarioID.ToString)
    End If

    If UsuarioID > 0 Then
      If UsuarioPagamento Then
        sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Pagamentos"))
        sqlSUBTITULO.Append(" ")
      End If
      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Usuário"))
      sqlSUBTITULO.Append(": ")
      sqlSUBTITULO.Append(New Usuarios(minhaSESSAO).RetornaNome(UsuarioID))
      sqlSUBTITULO.Append(". ")
    End If

    ClassifRestrita = usuario.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
    If ClassifRestrita.Length > 0 Then
      sqlW.Append(" and p.empresa_id in ")
      sqlW.Append(ClassifRestrita)
    End If

    If Status > 0 Then
      sqlW.Append(" and cr.quitado = ")

      sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Status"))
      sqlSUBTITULO.Append(": ")
      If Status = 1 Then
        sqlW.Append(Consultas.BooleanSQL(True))
        sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("Quitados"))
      ElseIf Status = 2 Then
        sqlW.Append(Consultas.BooleanSQL(False))
        sqlSUBTITULO.Append(minhaSESSAO.TraduzPalavra("A Quitar"))
      End If
      sqlSUBTITULO.Append(". ")
    End If

    If Not PessoasDesligadas Then
      sqlW.Append(" AND p.estado <> ")
      sqlW.Append(3)
    End If

    ' This WHERE sits inside the totals subquery, before its GROUP BY, so the filters limit which
    ' receivables are counted.
    If sqlW.Length > 0 Then
      sql.Append(" WHERE " & sqlW.ToString.Substring(5))
    End If

    sql.Append(" group by cr.produto_id) totais on totais.produto_id = pr.id ")
    sql.Append("order by pr.descricao")

    tab = Consultas.RetornaTabela(sql.ToString)
    Resultado.DT = tab

    Resultado.Subtitulo = sqlSUBTITULO.ToString
    ' Always company 1's logo, because the grouped rows carry no empresa_id.
    Resultado.Logo = empresas.RetornaLogo(1)
    Return Resultado

  End Function

#End Region

#Region "Listagem de Pessoas por Turma"

  ''' <summary>
  ''' Checks the date fields of Dados with Pessoas_Valida_Datas first and returns early with that
  ''' result code if it is not OK. Otherwise it fills dt with one row per class enrollment and sets
  ''' a logo.
  ''' </summary>
  Public Function DtRelTurmas(ByRef Dados As stuREL_PESSOAS) As stuLISTAPESSOAS

    Dim Resultado As New stuLISTAPESSOAS
    Dim sql As New StringBuilder
    Dim sqlW As New StringBuilder
    Dim Consultas As New Consultas(minhaSESSAO)
    Dim empresaID As Integer
    Dim empresas As New Empresas(minhaSESSAO, False, False)
    Dim usuario As New Galnelia.Comum.Usuarios(minhaSESSAO)

    Resultado.resultado = Pessoas_Valida_Datas(Dados)
    If Resultado.resultado <> ResultadoListagemPessoas.OK Then Return Resultado

    ' One row per pessoas_turmas entry. The left joins keep classes that have no instructor or
    ' schedule.
    sql.Append("select t.id, t.nome as turma, i.nome as instrutor, h.nome as horario, p.n_folha, p.n_identificador, p.nome, p.empresa_id ")
    sql.Append("from pessoas_turmas pt ")
    sql.Append("inner join turmas t on pt.turma_id = t.id ")
    sql.Append("left join pessoas i on t.instrutor_id = i.id ")
    sql.Append("left join horarios h on t.horario_id = h.id ")
    sql.Append("inner join pessoas p on pt.pessoa_id = p.id ")

    ' The identifier is matched with LIKE but gets no wildcards added, so it matches exactly
    ' unless the user types wildcards. The name gets a trailing % for prefix matching. Single
    ' quotes are doubled to keep the literal closed.
    If Dados.n_identificador.Trim.Length <> 0 Then
      sqlW.Append(" and ucase(p.n_identificador) like '")
      sqlW.Append(Dados.n_identificador.ToUpper.Replace("'", "''"))
      sqlW.Append("'")
    End If

    If Dados.nome.Trim.Length <> 0 Then
      sqlW.Append(" and ucase(p.nome) like '")
      sqlW.Append(Dados.nome.ToUpper.Replace("'", "''"))
      sqlW.Append("%'")
    End If

    ' For these fields zero means no filter; the filtro fields only apply when positive.
    If Dados.empresa_id <> 0 Then
      sqlW.Append(" and p.empresa_id = ")
      sqlW.Append(Dados.empresa_id)
    End If

    If Dados.classificacao_id <> 0 Then
      sqlW.Append(" and p.classificacao_id = ")
      sqlW.Append(Dados.classificacao_id)
    End If

    If Dados.filtro1_id > 0 Then
      sqlW.Append(" and p.filtro1_id = ")
      sqlW.Append(Dados.filtro1_id)
    End If

    If Dados.filtro2_id > 0 Then
      sqlW.Append(" and p.filtro2_id = ")
      sqlW.Append(Dados.filtro2_id)
    End If

    If Dados.filtro3_id > 0 Then
      sqlW.Append(" and p.filtro3_id = ")
      sqlW.Append(Dados.filtro3_id)
    End If

    If Dados.filtro4_id > 0 Then
      sqlW.Append(" and p.filtro4_id = ")
      sqlW.Append(Dados.filtro4_id)
    End If

    If Dados.filtro5_id > 0 Then
      sqlW.Append(" and p.filtro5_id = ")
      sqlW.Append(Dados.filtro5_id)
    End If

    If Dados.situacao <> -1 Then
      sqlW.Append(" and p.estado = ")
      sqlW.Append(Dados.situacao)
    End If

    If Dados.horarios_id <> 0 Then
      sqlW.Append(" and p.horario_id = ")
      sqlW.Append(Dados.horarios_id)
    End If

    If Dados.nivel_id <> 0 Then
      sqlW.Append(" and p.nivel_id = ")
      sqlW.Append(Dados.nivel_id)
    End If

    If Dados.TurmaID <> 0 Then
      sqlW.Append(" and pt.turma_id = ")
      sqlW.Append(Dados.TurmaID.ToString)
    End If

    ' "__/__/____" is the empty input mask. Both ends must be filled in, and Date.Parse reads them
    ' with the current culture.
    If Dados.validade_ini <> "__/__/____" And Dados.validade_fim <> "__/__/____" Then
      sqlW.Append(" and p.validade_data_ini >= ")
      sqlW.Append(Consultas.DataSQL(Date.Parse(Dados.validade_ini)))
      sqlW.Append(" and p.validade_data_fim <= ")
      sqlW.Append(Consultas.DataSQL(Date.Parse(Dados.validade_fim)))
    End If

    ' Expects "dd/MM". Day and month are compared together as month * 100 + day. For example,
    ' 10/03 to 20/05 keeps every birthday from 10 March through 20 May.
    If Dados.aniversario_ini <> "__/__" And Dados.aniversario_fim <> "__/__" Then
      sqlW.Append(" and month(p.nascimento) * 100 + day(p.nascimento) >= ")
      sqlW.Append(CInt(Dados.aniversario_ini.Substring(3, 2)) * 100 + CInt(Dados.aniversario_ini.Substring(0, 2)))
      sqlW.Append(" and month(p.nascimento) * 100 + day(p.nascimento) <= ")
      sqlW.Append(CInt(Dados.aniversario_fim.Substring(3, 2)) * 100 + CInt(Dados.aniversario_fim.Substring(0, 2)))
    End If

    If (Dados.inclusao_inicio <> "__/__/____") And (Dados.inclusao_fim <> "__/__/____") Then
      sqlW.Append(" AND p.criacao_data >= ")
      sqlW.Append(Consultas.DataSQL(Date.Parse(Dados.inclusao_inicio)))
      sqlW.Append(" AND p.criacao_data <= ")
      sqlW.Append(Consultas.DataSQL(Date.Parse(Dados.inclusao_fim)))
    End If

    If Dados.obs.Trim.Length > 0 Then
      sqlW.Append(" and ucase(p.obs) like '%")
      sqlW.Append(Dados.obs.ToUpper.Replace("'", "''"))
      sqlW.Append("%'")
    End If

    ' The vehicle joins are added only when filtering by plate. Because they are inner joins,
    ' people without vehicles drop out, and a person with several matching vehicles appears once
    ' per vehicle.
    If Dados.placa.Trim.Length > 0 Then
      sqlW.Append(" and ucase(v.placa) like '%")
      sqlW.Append(Dados.placa.ToUpper.Replace("'", "''"))
      sqlW.Append("%'")

      sql.Append("inner join pessoas_veiculos pv on pv.pessoa_id = p.id ")
      sql.Append("inner join veiculos v on pv.veiculo_id = v.id ")

    End If


    ' Restrictions apply only when the caller chose no classification or company of their own.
    Dim ClassifRestrita As String = usuario.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
    If ClassifRestrita.Length <> 0 And Dados.classificacao_id = 0 Then
      sqlW.Append(" and p.classificacao_id in ")
      sqlW.Append(ClassifRestrita)
    End If

    ClassifRestrita = usuario.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
    If ClassifRestrita.Length <> 0 And Dados.empresa_id = 0 Then
      sqlW.Append(" and p.empresa_id in ")
      sqlW.Append(ClassifRestrita)
    End If

    ' ORDER BY is placed in sqlW because sqlW is emitted after the fixed WHERE, so every filter
    ' condition must be appended before this point.
    sqlW.Append(" order by t.nome, ")

    Select Case Dados.ordem
      Case 1 : sqlW.Append("p.n_identificador")
      Case 2
        sqlW.Append("ho.nome")
        ' Sort joins go into sql, which still precedes the WHERE. They are inner joins, so sorting
        ' by schedule, classification, level or company drops people who lack that reference.
        sql.Append("inner join horarios ho on p.horario_id = ho.id ")
      Case 3
        sqlW.Append("c.descricao")
        sql.Append("inner join classificacoes c on p.classificacao_id = c.id ")
      Case 4
        sqlW.Append("n.descricao")
        sql.Append("inner join niveis n on p.nivel_id = n.id ")
      Case 5 : sqlW.Append("p.estado")
      Case 6 : sqlW.Append("p.validade_data_fim")
      Case 7
        sqlW.Append("e.nome")
        sql.Append("inner join empresas e on p.empresa_id = e.id ")
      Case 8 : sqlW.Append("month(p.nascimento), day(p.nascimento)")
      Case Else : sqlW.Append("p.nome")
    End Select

    ' The fixed first condition lets each sqlW clause keep its leading " and " without any
    ' stripping. It also means estado 3 is excluded even when situacao asks for it.
    sql.Append("where p.estado <> ")
    sql.Append(CByte(3))
    sql.Append(sqlW.ToString)

    Resultado.dt = Consultas.RetornaTabela(sql.ToString)

    If Resultado.dt.Rows.Count > 0 Then
      ' As in the receivables report, the first row's company picks the logo, and company 1 is
      ' used when the result is empty.
      empresaID = (CType(Resultado.dt.Rows(0).Item("empresa_id"), Integer))
    Else
      empresaID = 1
    End If

    Resultado.dt.Columns.Remove("empresa_id")

    Resultado.logo = empresas.RetornaLogo(empresaID)
    ' The setting is compared with Boolean.TrueString, so only the exact text "True" hides the
    ' identifier column.
    If minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals(Boolean.TrueString) Then
      OcultaColuna(Resultado.dt, "n_identificador")
    End If
    Return Resultado

  End Function

#End Region

End Class
