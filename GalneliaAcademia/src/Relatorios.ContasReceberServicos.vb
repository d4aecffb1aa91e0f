' Builds three accounts-receivable reports by assembling SQL text in StringBuilders, running it
' through Consultas.RetornaTabela and packing the resulting DataTable, a translated subtitle and a
' company logo into a stuRELATORIO. Every method follows the same path. It opens a subquery that
' totals the payments of each account, adds joins, and gathers the optional filters into a
' separate builder whose fragments each start with " and ". It then turns that builder into a
' WHERE clause and appends the ordering. The subtitle is built in step with the filters, so each
' active filter also appears as a "Label: value. " segment in the report header.
Imports System.Text
Imports Galnelia.Comum

Partial Public Class Relatorios

#Region "Contas a receber"

   ''' <summary>
   ''' Returns one row per receivable account (service or product) with its payment totals, filtered
   ''' by the given IDs, where 0 means no filter. TipoData 0 filters by due date and any other value
   ''' by payment date. The logo comes from the company of the first row returned.
   ''' </summary>
   Public Function DtRelContasReceberResumido(ByVal DataIni As Date, ByVal DataFim As Date, ByVal PessoaID As Integer, _
                                              ByVal PessoaNome As String, ByVal ServicoID As Integer, ByVal ServicoNome As String, _
                                              ByVal ProdutoID As Integer, ByVal ProdutoNome As String, ByVal ClassificacaoID As Integer, _
                                              ByVal ClassificacaoNome As String, ByVal Status As Integer, ByVal TipoData As Integer, _
                                              ByVal TurmaID As Integer, ByVal Ordem As TipoOrdenacaoContasReceber, _
                                              ByVal Decrescente As Boolean, ByVal TipoServicoID As Integer, ByVal TipoServicoNome As String, _
                                              ByVal TipoProdutoID As Integer, ByVal TipoProdutoNome As String, ByVal UsuarioID As Integer, _
                                              ByVal UsuarioPagamento As Boolean, ByVal TipoPagamentoID As Integer, ByVal TipoPagamentoNome As String, _
                                              ByVal PessoasDesligadas As Boolean) As stuRELATORIO

      Dim stuRel As New stuRELATORIO
      Dim cm As New Consultas(minhaSESSAO)
      Dim tb As DataTable
      Dim empresas As New Empresas(minhaSESSAO, False, False)
      Dim empresa As Integer = 0
      Dim cmdTxt As New StringBuilder
      Dim cmdTxtFiltros As New StringBuilder
      Dim sbSubtitulo As New StringBuilder
      Dim CodigoEmpresas As String
      Dim usu As New Usuarios(minhaSESSAO)

      ' The description comes from the service when the account has no product, otherwise from the
      ' product. crp.* adds the aggregated pagto_data, pagto_valor and conta_receber_id columns of
      ' the payment subquery.
      cmdTxt.Append("select p.empresa_id, p.n_folha, p.nome, cr.id as conta_numero, case when cr.produto_id is null then s.descricao else pr.descricao end as servico, cr.vencimento, cr.valor, crp.* ")
      cmdTxt.Append("from contas_receber cr ")
      cmdTxt.Append("inner join pessoas p on p.id = cr.pessoa_id ")
      cmdTxt.Append("left join servicos s on s.id = cr.servico_id ")
      cmdTxt.Append("left join produtos pr on pr.id = cr.produto_id ")

      'Para totalizar seleciona somente as ja baixadas
      If TipoPagamentoID > 0 Or TipoData = 1 Or (UsuarioID > 0 And UsuarioPagamento) Then
         ' An inner join keeps only accounts that have at least one matching payment. It is used
         ' whenever the report filters on payments (payment type, payment date or the paying
         ' user). Otherwise a left join keeps unpaid accounts, with null payment columns.
         cmdTxt.Append(" inner join ")
      Else
         cmdTxt.Append(" left join ")
      End If

      ' Collapses all payments of an account into one row: the latest payment date and the summed
      ' amount, so each account appears once in the outer query.
      cmdTxt.Append(" (select max(crp.pagto_data) as pagto_data, sum(crp.pagto_valor) as pagto_valor, conta_receber_id ")
      cmdTxt.Append("from contas_receber_pagtos crp WHERE ")

      ' This fragment ends with " and ", so it depends on the date condition below always being
      ' appended right after it. Reordering these blocks would leave a dangling "and".
      If UsuarioID > 0 And UsuarioPagamento Then
         cmdTxt.Append(" crp.alteracao_usu_id = ")
         cmdTxt.Append(UsuarioID.ToString)
         cmdTxt.Append(" and ")
      End If

      ' With TipoData 0 the payments are limited to accounts due in the range, through the inner
      ' select over contas_receber. Any other TipoData value limits the payments themselves by
      ' their payment date. Only TipoData 1, though, forces the inner join above.
      If TipoData = 0 Then
         cmdTxt.Append(" crp.conta_receber_id in ( ")
         cmdTxt.Append(" SELECT i.id FROM contas_receber i WHERE  ")
         cmdTxt.Append(" i.vencimento >= ")
         cmdTxt.Append(cm.DataSQL(DataIni))
         cmdTxt.Append(" and i.vencimento <= ")
         cmdTxt.Append(cm.DataSQL(DataFim))
         cmdTxt.Append(" ) ")
      Else
         cmdTxt.Append(" crp.pagto_data >= ")
         cmdTxt.Append(cm.DataSQL(DataIni))
         cmdTxt.Append(" and crp.pagto_data <= ")
         cmdTxt.Append(cm.DataSQL(DataFim))
      End If

      ' The stored payment type is one less than the ID passed in. For example, TipoPagamentoID 3
      ' filters pagto_tipo = 2, and 0 applies no filter.
      If TipoPagamentoID > 0 Then
         cmdTxt.Append(" AND crp.pagto_tipo = ")
         cmdTxt.Append((TipoPagamentoID - 1).ToString)
      End If

      cmdTxt.Append(" group by conta_receber_id) crp on crp.conta_receber_id = cr.id ")

      ' The class filter sits in the join condition, so a person not enrolled in the class drops
      ' every one of their accounts.
      If TurmaID > 0 Then
         cmdTxt.Append(" inner join pessoas_turmas pt on pt.pessoa_id = cr.pessoa_id and ")
         cmdTxt.Append(" pt.turma_id = ")
         cmdTxt.Append(TurmaID.ToString)
         cmdTxt.Append(" ")
      End If

      ' The outer due-date filter is added only for TipoData 0. For payment-date reports the date
      ' range is enforced solely inside the payment subquery, combined with the inner join.
      If TipoData = 0 Then
         cmdTxtFiltros.Append(" and cr.vencimento >= ")
         cmdTxtFiltros.Append(cm.DataSQL(DataIni))
         cmdTxtFiltros.Append(" and cr.vencimento <= ")
         cmdTxtFiltros.Append(cm.DataSQL(DataFim))
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Vencimento"))
      Else
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pagamento"))
      End If
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("De").ToLower)
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(DataIni.ToString("dd/MM/yyyy"))
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("até").ToLower)
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(DataFim.ToString("dd/MM/yyyy"))
      sbSubtitulo.Append(". ")
      ' Every filter fragment must begin with the five characters " and " (case does not matter),
      ' because the WHERE clause is formed later by cutting exactly five characters off the front.
      If PessoaID > 0 Then
         cmdTxtFiltros.Append(" and p.id = ")
         cmdTxtFiltros.Append(PessoaID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pessoa"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(PessoaNome)
         sbSubtitulo.Append(". ")
      End If

      ' UsuarioPagamento chooses which user is filtered. True matches the user who recorded the
      ' payments, inside the subquery. False matches the user who last changed the account itself.
      If UsuarioID > 0 And Not UsuarioPagamento Then
         cmdTxtFiltros.Append(" and cr.alteracao_usu_id = ")
         cmdTxtFiltros.Append(UsuarioID.ToString)
      End If

      If UsuarioID > 0 Then
         If UsuarioPagamento Then
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pagamentos"))
            sbSubtitulo.Append(" ")
         End If
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Usuário"))
         sbSubtitulo.Append(": ")
         ' The subtitle shows the user's name looked up by ID, not a name passed in by the caller.
         ' "Pagamentos " is prefixed when the filter is on payments.
         sbSubtitulo.Append(New Usuarios(minhaSESSAO).RetornaNome(UsuarioID))
         sbSubtitulo.Append(". ")
      End If

      If ServicoID > 0 Then
         cmdTxtFiltros.Append(" and cr.servico_id = ")
         cmdTxtFiltros.Append(ServicoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Serviço"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(ServicoNome)
         sbSubtitulo.Append(". ")
      End If

      If TipoServicoID > 0 Then
         cmdTxtFiltros.Append(" and s.tipo_servico_id = ")
         cmdTxtFiltros.Append(TipoServicoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Serviço"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TipoServicoNome)
         sbSubtitulo.Append(". ")
      End If

      If ProdutoID > 0 Then
         cmdTxtFiltros.Append(" and cr.produto_id = ")
         cmdTxtFiltros.Append(ProdutoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Produto"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(ProdutoNome)
         sbSubtitulo.Append(". ")
      End If

      If TipoProdutoID > 0 Then
         cmdTxtFiltros.Append(" and pr.tipo_produto_id = ")
         cmdTxtFiltros.Append(TipoProdutoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Produto"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TipoProdutoNome)
         sbSubtitulo.Append(". ")
      End If

      ' Only the subtitle is extended here, since the payment-type condition was already placed
      ' inside the payment subquery.
      If TipoPagamentoID > 0 Then
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Pagamento"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TipoPagamentoNome)
         sbSubtitulo.Append(". ")
      End If

      If ClassificacaoID > 0 Then
         cmdTxtFiltros.Append(" and p.classificacao_id = ")
         cmdTxtFiltros.Append(ClassificacaoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Classificação"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(ClassificacaoNome)
         sbSubtitulo.Append(". ")
      Else
         ' With no explicit classification, the user's classification restrictions apply instead.
         ' The returned string is appended right after "in ", so it must already be a complete
         ' parenthesised list, and an empty string means no restriction.
         CodigoEmpresas = usu.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
         If CodigoEmpresas.Length > 0 Then
            cmdTxtFiltros.Append(" and p.classificacao_id in ")
            cmdTxtFiltros.Append(CodigoEmpresas)
         End If
      End If

      If TurmaID > 0 Then
         ' The class name is read from the database for the subtitle. Rows(0) assumes the class ID
         ' exists.
         Dim tbTurma As DataTable = cm.RetornaTabela("select nome from turmas where id = " & TurmaID.ToString, 0, False)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Turma"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(tbTurma.Rows(0).Item(0).ToString)
         sbSubtitulo.Append(". ")
      End If

      ' The company restriction of the logged-in user is always applied, on top of any other
      ' filter, using the same parenthesised-list convention.
      CodigoEmpresas = usu.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)

      If CodigoEmpresas.Length > 0 Then
         cmdTxtFiltros.Append(" and p.empresa_id in ")
         cmdTxtFiltros.Append(CodigoEmpresas)
      End If

      ' Status 1 keeps only settled accounts and 2 only unsettled ones. Status 0 adds no filter
      ' and no subtitle segment.
      If Status > 0 Then
         cmdTxtFiltros.Append(" and cr.quitado = ")
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Status"))
         sbSubtitulo.Append(": ")
         If Status = 1 Then
            cmdTxtFiltros.Append(cm.BooleanSQL(True))
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Quitados"))
         ElseIf Status = 2 Then
            cmdTxtFiltros.Append(cm.BooleanSQL(False))
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("A Quitar"))
         End If
         sbSubtitulo.Append(". ")
      End If

      ' Unless PessoasDesligadas is set, people whose estado is 3 are excluded.
      If Not PessoasDesligadas Then
         cmdTxtFiltros.Append(" AND p.estado <> ")
         cmdTxtFiltros.Append(3)
      End If

      If cmdTxtFiltros.Length > 0 Then
         ' Substring(5) strips the leading " and " of the first fragment. For example, " and p.id
         ' = 7 and cr.servico_id = 2" becomes "p.id = 7 and cr.servico_id = 2". When no filter was
         ' added, no WHERE is emitted at all.
         cmdTxt.Append(" WHERE " & cmdTxtFiltros.ToString.Substring(5))
      End If

      cmdTxt.Append(" order by ")
      ' Sorting by payment date or paid value uses the aggregated subquery columns. With a left
      ' join, unpaid accounts sort by null there.
      Select Case Ordem
         Case TipoOrdenacaoContasReceber.DataPrevisto
            cmdTxt.Append("cr.vencimento")
         Case TipoOrdenacaoContasReceber.DataRealizado
            cmdTxt.Append("crp.pagto_data")
         Case TipoOrdenacaoContasReceber.Pessoa
            cmdTxt.Append("p.nome")
         Case TipoOrdenacaoContasReceber.Matricula
            cmdTxt.Append("p.n_folha")
         Case TipoOrdenacaoContasReceber.Servico
            cmdTxt.Append("s.descricao")
         Case TipoOrdenacaoContasReceber.Produto
            cmdTxt.Append("pr.descricao")
         Case TipoOrdenacaoContasReceber.NConta
            cmdTxt.Append("cr.id")
         Case TipoOrdenacaoContasReceber.ValorPrevisto
            cmdTxt.Append("cr.valor")
         Case TipoOrdenacaoContasReceber.ValorRealizado
            cmdTxt.Append("crp.pagto_valor")
      End Select

      ' " desc" applies only to the single sort key appended just above.
      If Decrescente Then cmdTxt.Append(" desc")

      tb = cm.RetornaTabela(cmdTxt.ToString)

      ' The logo belongs to the company of the first row. An empty result falls back to company 1,
      ' which keeps RetornaLogo from reading a missing row.
      If tb.Rows.Count > 0 Then
         empresa = CInt(tb.Rows(0).Item("empresa_id"))
      Else
         empresa = 1
      End If

      ' empresa_id is selected only to choose the logo and is dropped so it does not appear as a
      ' report column. It must stay in the select, or this Remove call fails.
      tb.Columns.Remove("empresa_id")

      stuRel.DT = tb
      stuRel.Subtitulo = sbSubtitulo.ToString
      stuRel.Logo = empresas.RetornaLogo(empresa)

      Return stuRel

   End Function

   ''' <summary>
   ''' Returns account-level rows for services only, with the service's instructor, sorted first by
   ''' service description so the report can group rows per service. The filters and
   ''' payment-subquery rules match the summary report above.
   ''' </summary>
   Public Function DtRelContasReceberServicoCompleto(ByVal DataIni As Date, ByVal DataFim As Date,
                                                     ByVal PessoaID As Integer, ByVal PessoaNome As String,
                                                     ByVal ServicoID As Integer, ByVal ServicoNome As String,
                                                     ByVal ClassificacaoID As Integer, ByVal ClassificacaoNome As String,
                                                     ByVal TipoServicoID As Integer, ByVal TipoServicoNome As String,
                                                     ByVal TipoPagamentoID As Integer, ByVal TipoPagamentoNome As String,
                                                     ByVal TurmaID As Integer, ByVal TurmaNome As String,
                                                     ByVal Status As Integer, ByVal TipoData As Integer,
                                                     ByVal UsuarioID As Integer, ByVal UsuarioPagamento As Boolean,
                                                     ByVal Ordem As TipoOrdenacaoContasReceber, ByVal Decrescente As Boolean,
                                                     ByVal PessoasDesligadas As Boolean) As stuRELATORIO

      Dim stuRel As New stuRELATORIO
      Dim cm As New Consultas(minhaSESSAO)
      Dim tb As DataTable
      Dim empresas As New Empresas(minhaSESSAO, False, False)
      Dim empresa As Integer = 0
      Dim cmdTxt As New StringBuilder
      Dim cmdTxtFiltros As New StringBuilder
      Dim sbSubtitulo As New StringBuilder
      Dim CodigoEmpresas As String
      Dim usu As New Usuarios(minhaSESSAO)

      ' servico_id is returned alongside the description so rows of the same service can be
      ' grouped. empresa_id is only used for the logo and removed later.
      cmdTxt.Append("select s.id as servico_id, s.descricao as servico, i.nome as instrutor, p.n_folha, ")
      cmdTxt.Append("p.nome, cr.id, cr.vencimento, cr.valor, crp.pagto_data, crp.pagto_valor, p.empresa_id ")
      cmdTxt.Append("from contas_receber cr ")

      'Para totalizar seleciona somente as ja baixadas
      If TipoPagamentoID > 0 Or TipoData = 1 Or (UsuarioID > 0 And UsuarioPagamento) Then
         ' The same join choice as in the summary report applies: payment-based filters require a
         ' payment, otherwise unpaid accounts stay with null payment columns.
         cmdTxt.Append(" inner join ")
      Else
         cmdTxt.Append(" left join ")
      End If

      cmdTxt.Append(" (select max(crp.pagto_data) as pagto_data, sum(crp.pagto_valor) as pagto_valor, conta_receber_id ")
      cmdTxt.Append("from contas_receber_pagtos crp WHERE ")

      If UsuarioID > 0 And UsuarioPagamento Then
         cmdTxt.Append(" crp.alteracao_usu_id = ")
         cmdTxt.Append(UsuarioID.ToString)
         cmdTxt.Append(" and ")
      End If

      If TipoData = 0 Then
         cmdTxt.Append(" crp.conta_receber_id in ( ")
         cmdTxt.Append(" SELECT i.id FROM contas_receber i WHERE  ")
         cmdTxt.Append(" i.vencimento >= ")
         cmdTxt.Append(cm.DataSQL(DataIni))
         cmdTxt.Append(" and i.vencimento <= ")
         cmdTxt.Append(cm.DataSQL(DataFim))
         cmdTxt.Append(" ) ")
      Else
         cmdTxt.Append(" crp.pagto_data >= ")
         cmdTxt.Append(cm.DataSQL(DataIni))
         cmdTxt.Append(" and crp.pagto_data <= ")
         cmdTxt.Append(cm.DataSQL(DataFim))
      End If

      If TipoPagamentoID > 0 Then
         cmdTxt.Append(" AND crp.pagto_tipo = ")
         cmdTxt.Append((TipoPagamentoID - 1).ToString)
      End If

      cmdTxt.Append(" group by conta_receber_id) crp on crp.conta_receber_id = cr.id ")

      ' The inner join on servicos drops accounts that have no service, such as product accounts.
      ' The instructor join is a left join, so services without an instructor still appear with a
      ' null name.
      cmdTxt.Append("inner join pessoas p on cr.pessoa_id = p.id ")
      cmdTxt.Append("inner join servicos s on cr.servico_id = s.id ")
      cmdTxt.Append("left join pessoas i on s.instrutor_id = i.id ")

      If TurmaID > 0 Then
         ' The class join has no class condition here. The turma_id filter is added to the WHERE
         ' clause further down, and TurmaNome comes from the caller instead of a lookup.
         cmdTxt.Append("inner join pessoas_turmas pt on pt.pessoa_id = cr.pessoa_id ")
      End If

      If TipoData = 0 Then
         cmdTxtFiltros.Append(" and cr.vencimento >= ")
         cmdTxtFiltros.Append(cm.DataSQL(DataIni))
         cmdTxtFiltros.Append(" and cr.vencimento <= ")
         cmdTxtFiltros.Append(cm.DataSQL(DataFim))
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Vencimento"))
      Else
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pagamento"))
      End If
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("De").ToLower)
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(DataIni.ToString("dd/MM/yyyy"))
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("até").ToLower)
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(DataFim.ToString("dd/MM/yyyy"))
      sbSubtitulo.Append(". ")
      If PessoaID > 0 Then
         cmdTxtFiltros.Append(" and p.id = ")
         cmdTxtFiltros.Append(PessoaID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pessoa"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(PessoaNome)
         sbSubtitulo.Append(". ")
      End If

      If ServicoID > 0 Then
         cmdTxtFiltros.Append(" and cr.servico_id = ")
         cmdTxtFiltros.Append(ServicoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Serviço"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(ServicoNome)
         sbSubtitulo.Append(". ")
      End If

      If ClassificacaoID > 0 Then
         cmdTxtFiltros.Append(" and p.classificacao_id = ")
         cmdTxtFiltros.Append(ClassificacaoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Classificação"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(ClassificacaoNome)
         sbSubtitulo.Append(". ")
      Else
         CodigoEmpresas = usu.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
         If CodigoEmpresas.Length > 0 Then
            cmdTxtFiltros.Append(" and p.classificacao_id in ")
            cmdTxtFiltros.Append(CodigoEmpresas)
         End If
      End If

      If TipoServicoID > 0 Then
         cmdTxtFiltros.Append(" and s.tipo_servico_id = ")
         cmdTxtFiltros.Append(TipoServicoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Serviço"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TipoServicoNome)
         sbSubtitulo.Append(". ")
      End If

      If TipoPagamentoID > 0 Then
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Pagamento"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TipoPagamentoNome)
         sbSubtitulo.Append(". ")
      End If

      If TurmaID > 0 Then
         ' Restricts the unconditioned pessoas_turmas join above to the requested class.
         cmdTxtFiltros.Append(" and pt.turma_id = ")
         cmdTxtFiltros.Append(TurmaID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Turma"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TurmaNome)
         sbSubtitulo.Append(". ")
      End If

      ' As in the other reports, the user's company restriction is applied regardless of the other
      ' filters.
      CodigoEmpresas = usu.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)

      If CodigoEmpresas.Length > 0 Then
         cmdTxtFiltros.Append(" and p.empresa_id in ")
         cmdTxtFiltros.Append(CodigoEmpresas)
      End If

      If UsuarioID > 0 And Not UsuarioPagamento Then
         cmdTxtFiltros.Append(" and cr.alteracao_usu_id = ")
         cmdTxtFiltros.Append(UsuarioID.ToString)
      End If

      If UsuarioID > 0 Then
         If UsuarioPagamento Then
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pagamentos"))
            sbSubtitulo.Append(" ")
         End If
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Usuário"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(New Usuarios(minhaSESSAO).RetornaNome(UsuarioID))
         sbSubtitulo.Append(". ")
      End If

      If Status > 0 Then
         cmdTxtFiltros.Append(" and cr.quitado = ")
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Status"))
         sbSubtitulo.Append(": ")
         If Status = 1 Then
            cmdTxtFiltros.Append(cm.BooleanSQL(True))
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Quitados"))
         ElseIf Status = 2 Then
            cmdTxtFiltros.Append(cm.BooleanSQL(False))
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("A Quitar"))
         End If
         sbSubtitulo.Append(". ")
      End If

      If Not PessoasDesligadas Then
         cmdTxtFiltros.Append(" and p.estado <> ")
         cmdTxtFiltros.Append(3)
      End If

      If cmdTxtFiltros.Length > 0 Then
         ' The same five-character strip of the leading " and " forms the WHERE clause.
         cmdTxt.Append(" WHERE " & cmdTxtFiltros.ToString.Substring(5))
      End If

      cmdTxt.Append(" order by ")
      ' Service description is always the first sort key so rows stay grouped by service. It is
      ' skipped when Ordem is already Servico, to avoid listing the column twice.
      If Ordem <> TipoOrdenacaoContasReceber.Servico Then
         cmdTxt.Append("s.descricao, ")
      End If
      Select Case Ordem
         Case TipoOrdenacaoContasReceber.DataPrevisto
            cmdTxt.Append("cr.vencimento")
         Case TipoOrdenacaoContasReceber.DataRealizado
            cmdTxt.Append("crp.pagto_data")
         Case TipoOrdenacaoContasReceber.Pessoa
            cmdTxt.Append("p.nome")
         Case TipoOrdenacaoContasReceber.Matricula
            cmdTxt.Append("p.n_folha")
         Case TipoOrdenacaoContasReceber.Servico
            cmdTxt.Append("s.descricao")
         Case TipoOrdenacaoContasReceber.NConta
            cmdTxt.Append("cr.id")
         Case TipoOrdenacaoContasReceber.ValorPrevisto
            cmdTxt.Append("cr.valor")
         Case TipoOrdenacaoContasReceber.ValorRealizado
            cmdTxt.Append("crp.pagto_valor")
      End Select

      ' With a secondary key, " desc" reverses only that key, and services stay in ascending
      ' order. Only when Ordem is Servico does it reverse the service order.
      If Decrescente Then cmdTxt.Append(" desc")

      tb = cm.RetornaTabela(cmdTxt.ToString)

      ' The logo comes from the first row's company, with company 1 when nothing was returned.
      If tb.Rows.Count > 0 Then
         empresa = CInt(tb.Rows(0).Item("empresa_id"))
      Else
         empresa = 1
      End If

      tb.Columns.Remove("empresa_id")

      stuRel.DT = tb
      stuRel.Subtitulo = sbSubtitulo.ToString
      stuRel.Logo = empresas.RetornaLogo(empresa)

      Return stuRel

   End Function

   ''' <summary>
   ''' Returns one row per service with totals over its matching accounts: count, expected value,
   ''' number settled and amount paid. The same filters are applied inside an aggregate subquery
   ''' joined back to servicos.
   ''' </summary>
   Public Function DtRelContasReceberServicoResumido(ByVal DataIni As Date, ByVal DataFim As Date,
                                                     ByVal PessoaID As Integer, ByVal PessoaNome As String,
                                                     ByVal ServicoID As Integer, ByVal ServicoNome As String,
                                                     ByVal ClassificacaoID As Integer, ByVal ClassificacaoNome As String,
                                                     ByVal TipoServicoID As Integer, ByVal TipoServicoNome As String,
                                                     ByVal TipoPagamentoID As Integer, ByVal TipoPagamentoNome As String,
                                                     ByVal TurmaID As Integer, ByVal TurmaNome As String,
                                                     ByVal Status As Integer, ByVal TipoData As Integer,
                                                     ByVal UsuarioID As Integer, ByVal UsuarioPagamento As Boolean,
                                                     ByVal Ordem As TipoOrdenacaoContasReceber, ByVal Decrescente As Boolean,
                                                     ByVal PessoasDesligadas As Boolean) As stuRELATORIO

      Dim stuRel As New stuRELATORIO
      Dim cm As New Consultas(minhaSESSAO)
      Dim tb As DataTable
      Dim empresas As New Empresas(minhaSESSAO, False, False)
      Dim cmdTxt As New StringBuilder
      Dim cmdTxtFiltros As New StringBuilder
      Dim sbSubtitulo As New StringBuilder
      Dim CodigoEmpresas As String
      Dim usu As New Usuarios(minhaSESSAO)

      ' All figures come from the "totais" subquery. Only the service description and the
      ' instructor name are read outside it.
      cmdTxt.Append("select s.descricao as servico, i.nome as instrutor, totais.quantidade, totais.valor, totais.quitados, totais.pagto_valor ")
      cmdTxt.Append("from servicos s ")
      ' quitados counts settled accounts by summing 1 per row where quitado is true. For example,
      ' 5 accounts with 3 settled give quantidade 5 and quitados 3.
      cmdTxt.Append("inner join (select cr.servico_id, count(cr.id) as quantidade, sum(cr.valor) as valor, sum(case when cr.quitado = ")
      cmdTxt.Append(cm.BooleanSQL(True))
      ' pagto_valor sums the per-account payment totals from the inner payment subquery. Accounts
      ' left without payments by a left join contribute null, which SUM ignores.
      cmdTxt.Append(" then 1 else 0 end) as quitados, sum(crp.pagto_valor) as pagto_valor ")
      cmdTxt.Append("from contas_receber cr ")

      'Para totalizar seleciona somente as ja baixadas
      If TipoPagamentoID > 0 Or TipoData = 1 Or (UsuarioID > 0 And UsuarioPagamento) Then
         cmdTxt.Append(" inner join ")
      Else
         cmdTxt.Append(" left join ")
      End If

      ' This payment subquery is nested inside totais and follows the same filter rules as in the
      ' account-level reports.
      cmdTxt.Append(" (select max(crp.pagto_data) as pagto_data, sum(crp.pagto_valor) as pagto_valor, conta_receber_id ")
      cmdTxt.Append("from contas_receber_pagtos crp WHERE ")

      If UsuarioID > 0 And UsuarioPagamento Then
         cmdTxt.Append(" crp.alteracao_usu_id = ")
         cmdTxt.Append(UsuarioID.ToString)
         cmdTxt.Append(" and ")
      End If

      If TipoData = 0 Then
         cmdTxt.Append(" crp.conta_receber_id in ( ")
         cmdTxt.Append(" SELECT i.id FROM contas_receber i WHERE  ")
         cmdTxt.Append(" i.vencimento >= ")
         cmdTxt.Append(cm.DataSQL(DataIni))
         cmdTxt.Append(" and i.vencimento <= ")
         cmdTxt.Append(cm.DataSQL(DataFim))
         cmdTxt.Append(" ) ")
      Else
         cmdTxt.Append(" crp.pagto_data >= ")
         cmdTxt.Append(cm.DataSQL(DataIni))
         cmdTxt.Append(" and crp.pagto_data <= ")
         cmdTxt.Append(cm.DataSQL(DataFim))
      End If

      If TipoPagamentoID > 0 Then
         cmdTxt.Append(" AND crp.pagto_tipo = ")
         cmdTxt.Append((TipoPagamentoID - 1).ToString)
      End If

      cmdTxt.Append(" group by conta_receber_id) crp on crp.conta_receber_id = cr.id ")

      ' The people join is needed only for the person, classification, company and estado filters.
      ' No person column is selected.
      cmdTxt.Append("inner join pessoas p on cr.pessoa_id = p.id ")

      If TurmaID > 0 Then
         ' As in the detailed report, the class condition is applied later in the WHERE clause
         ' through pt.turma_id.
         cmdTxt.Append("inner join pessoas_turmas pt on pt.pessoa_id = p.id ")
      End If

      If TipoData = 0 Then
         cmdTxtFiltros.Append(" and cr.vencimento >= ")
         cmdTxtFiltros.Append(cm.DataSQL(DataIni))
         cmdTxtFiltros.Append(" and cr.vencimento <= ")
         cmdTxtFiltros.Append(cm.DataSQL(DataFim))
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Vencimento"))
      Else
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pagamento"))
      End If
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("De").ToLower)
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(DataIni.ToString("dd/MM/yyyy"))
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("até").ToLower)
      sbSubtitulo.Append(" ")
      sbSubtitulo.Append(DataFim.ToString("dd/MM/yyyy"))
      sbSubtitulo.Append(". ")

      If PessoaID > 0 Then
         cmdTxtFiltros.Append(" and p.id = ")
         cmdTxtFiltros.Append(PessoaID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pessoa"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(PessoaNome)
         sbSubtitulo.Append(". ")
      End If

      If ServicoID > 0 Then
         cmdTxtFiltros.Append(" and cr.servico_id = ")
         cmdTxtFiltros.Append(ServicoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Serviço"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(ServicoNome)
         sbSubtitulo.Append(". ")
      End If

      If ClassificacaoID > 0 Then
         cmdTxtFiltros.Append(" and p.classificacao_id = ")
         cmdTxtFiltros.Append(ClassificacaoID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Classificação"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(ClassificacaoNome)
         sbSubtitulo.Append(". ")
      Else
         CodigoEmpresas = usu.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
         If CodigoEmpresas.Length > 0 Then
            cmdTxtFiltros.Append(" and p.classificacao_id in ")
            cmdTxtFiltros.Append(CodigoEmpresas)
         End If
      End If

      If TipoServicoID > 0 Then
         ' Service type is checked through a subquery on servicos, because servicos is joined only
         ' outside totais and is not visible in this WHERE clause.
         cmdTxtFiltros.Append(" and cr.servico_id in (select id from servicos where tipo_servico_id = ")
         cmdTxtFiltros.Append(TipoServicoID.ToString)
         cmdTxtFiltros.Append(") ")
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Serviço"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TipoServicoNome)
         sbSubtitulo.Append(". ")
      End If

      If TipoPagamentoID > 0 Then
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Pagamento"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TipoPagamentoNome)
         sbSubtitulo.Append(". ")
      End If

      If TurmaID > 0 Then
         cmdTxtFiltros.Append(" and pt.turma_id = ")
         cmdTxtFiltros.Append(TurmaID.ToString)
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Turma"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(TurmaNome)
         sbSubtitulo.Append(". ")
      End If

      CodigoEmpresas = usu.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)

      If CodigoEmpresas.Length > 0 Then
         cmdTxtFiltros.Append(" and p.empresa_id in ")
         cmdTxtFiltros.Append(CodigoEmpresas)
      End If

      If UsuarioID > 0 And Not UsuarioPagamento Then
         cmdTxtFiltros.Append(" and cr.alteracao_usu_id = ")
         cmdTxtFiltros.Append(UsuarioID.ToString)
      End If

      If UsuarioID > 0 Then
         If UsuarioPagamento Then
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Pagamentos"))
            sbSubtitulo.Append(" ")
         End If
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Usuário"))
         sbSubtitulo.Append(": ")
         sbSubtitulo.Append(New Usuarios(minhaSESSAO).RetornaNome(UsuarioID))
         sbSubtitulo.Append(". ")
      End If

      If Status > 0 Then
         cmdTxtFiltros.Append(" and cr.quitado = ")
         sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Status"))
         sbSubtitulo.Append(": ")
         If Status = 1 Then
            cmdTxtFiltros.Append(cm.BooleanSQL(True))
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("Quitados"))
         ElseIf Status = 2 Then
            cmdTxtFiltros.Append(cm.BooleanSQL(False))
            sbSubtitulo.Append(minhaSESSAO.TraduzPalavra("A Quitar"))
         End If
         sbSubtitulo.Append(". ")
      End If

      If Not PessoasDesligadas Then
         cmdTxtFiltros.Append(" AND p.estado <> ")
         cmdTxtFiltros.Append(3)
      End If

      If cmdTxtFiltros.Length > 0 Then
         ' This WHERE belongs to the totais subquery and must come before its group by. Every
         ' filter therefore restricts which accounts are counted, not which services are listed.
         cmdTxt.Append(" WHERE " & cmdTxtFiltros.ToString.Substring(5))
      End If

      ' The inner join lists only services that have at least one matching account. Accounts
      ' without a service form a null group that matches no service and is dropped.
      cmdTxt.Append(" group by cr.servico_id) totais on totais.servico_id = s.id ")
      cmdTxt.Append("left join pessoas i on s.instrutor_id = i.id ")

      ' Ordering is fixed by service description. The Ordem and Decrescente arguments are not used
      ' in this report.
      cmdTxt.Append("order by s.descricao")

      tb = cm.RetornaTabela(cmdTxt.ToString)

      stuRel.DT = tb
      stuRel.Subtitulo = sbSubtitulo.ToString
      ' This report always uses company 1's logo, since no company column is selected.
      stuRel.Logo = empresas.RetornaLogo(1)

      Return stuRel

   End Function

#End Region

End Class
