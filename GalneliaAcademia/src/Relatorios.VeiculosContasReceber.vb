' Builds three report datasets in the partial Relatorios class: vehicles linked to people,
' receivable accounts with totals paid, and receivable accounts joined to their individual
' payments. Each public method grows a SQL text in a StringBuilder and, step by step, a subtitle
' that names the filters applied. It runs the SQL through Consultas.RetornaTabela, reshapes the
' resulting DataTable and returns a stuRELATORIO holding the table, the subtitle and a company
' logo. The logo comes from the caller's company or from the first row's empresa_id, and falls
' back to company id 1 when nothing was found. The session object minhaSESSAO supplies
' translations, configuration values and the logged-in user's company and classification
' restrictions. ListaIdsSQL checks and rewrites the id lists that DtContasReceber receives as
' text.
Imports System.Text
Imports Galnelia.Comum.modPUBLICO

Partial Public Class Relatorios

#Region "Variaveis Locais"

#End Region

#Region "Relatorio de Veiculos Agrupados"

    ''' <summary>
    ''' Lists vehicles joined to people through pessoas_veiculos, with company and classification
    ''' names. Each person–vehicle link is a separate row, so a vehicle linked to two people appears
    ''' twice. People whose estado is 3 are always left out. Filters narrow the SQL and add to the
    ''' subtitle, and TipoGrupo only chooses the sort order.
    ''' </summary>
    Public Function DtRelVeiculosAgrupado(ByVal Filtros As Relatorios.stuREL_VEICULOS, ByVal TipoGrupo As Integer) As Relatorios.stuRELATORIO

        Dim SbSqlText As New StringBuilder
        Dim SbSubTitulo As New StringBuilder
        Dim DT As System.Data.DataTable
        Dim EmpresaID As Integer

        Dim Cons As New Comum.Consultas(minhaSESSAO)
        Dim x As New Comum.Usuarios(minhaSESSAO)
        Dim emp As New Empresas(minhaSESSAO, False, False)

        ' Uses comma joins with the join conditions in the WHERE. Every clause added later starts
        ' with " and" so that it attaches to this WHERE.
        SbSqlText.Append("select v.placa, v.marca, v.modelo, v.cor, p.id, p.nome, p.n_folha, e.nome as empresa, c.descricao as classificacao, p.empresa_id")
        SbSqlText.Append(" from veiculos v, pessoas p, empresas e, classificacoes c, pessoas_veiculos pv")
        SbSqlText.Append(" where p.empresa_id = e.id and p.classificacao_id = c.id and pv.pessoa_id = p.id and pv.veiculo_id = v.id and p.estado <> ")
        SbSqlText.Append((3).ToString)

        'Placa
        If String.IsNullOrEmpty(Filtros.Placa) = False Then
            ' Placa is a prefix match: "ABC" becomes like 'ABC%' and matches "ABC1234". Single
            ' quotes are doubled so that a quote in the value stays inside the SQL literal, while
            ' the subtitle shows the value unchanged.
            SbSqlText.Append(" and v.placa like '")
            SbSqlText.Append(Filtros.Placa.Replace("'", "''"))
            SbSqlText.Append("%'")

            SbSubTitulo.Append("Placa: ")
            SbSubTitulo.Append(Filtros.Placa)
            SbSubTitulo.Append(". ")
        End If

        'Marca
        If String.IsNullOrEmpty(Filtros.Marca) = False Then
            ' Marca, Modelo and Cor, unlike Placa, must match exactly.
            SbSqlText.Append(" and v.marca = '")
            SbSqlText.Append(Filtros.Marca.Replace("'", "''"))
            SbSqlText.Append("'")

            SbSubTitulo.Append("Marca: ")
            SbSubTitulo.Append(Filtros.Marca)
            SbSubTitulo.Append(". ")
        End If

        'Modelo
        If String.IsNullOrEmpty(Filtros.Modelo) = False Then
            SbSqlText.Append(" and v.modelo = '")
            SbSqlText.Append(Filtros.Modelo.Replace("'", "''"))
            SbSqlText.Append("'")

            SbSubTitulo.Append("Modelo: ")
            SbSubTitulo.Append(Filtros.Modelo)
            SbSubTitulo.Append(". ")
        End If

        'Cor
        If String.IsNullOrEmpty(Filtros.Cor) = False Then
            SbSqlText.Append(" and v.cor = '")
            SbSqlText.Append(Filtros.Cor.Replace("'", "''"))
            SbSqlText.Append("'")

            SbSubTitulo.Append("Cor: ")
            SbSubTitulo.Append(Filtros.Cor)
            SbSubTitulo.Append(". ")
        End If

        'PessoaID
        If Filtros.PessoaID Is Nothing = False Then
            ' This applies whenever PessoaID is set. The subtitle shows PessoaNome from the same
            ' struct, which is not looked up here, so the caller must fill it in.
            SbSqlText.Append(" and p.id = ")
            SbSqlText.Append(Filtros.PessoaID.ToString)

            SbSubTitulo.Append("Pessoa: ")
            SbSubTitulo.Append(Filtros.PessoaNome)
            SbSubTitulo.Append(". ")
        End If

        ' Restrição Empresa
        Dim RestricaoEmpresa As String

        'EmpresaID
        If Filtros.EmpresaID > 0 Then
            ' An explicit company replaces the user's company restriction. With EmpresaID 0 or
            ' less, the restriction for the logged-in user is appended right after "in", so it
            ' must already be a parenthesized list. An empty restriction adds no clause, and that
            ' branch adds nothing to the subtitle.
            SbSqlText.Append(" and p.empresa_id = ")
            SbSqlText.Append(Filtros.EmpresaID.ToString)

            SbSubTitulo.Append("Empresa: ")
            SbSubTitulo.Append(Filtros.EmpresaNome)
            SbSubTitulo.Append(". ")
        Else
            RestricaoEmpresa = x.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If String.IsNullOrEmpty(RestricaoEmpresa) = False Then
                SbSqlText.Append(" and p.empresa_id in ")
                SbSqlText.Append(RestricaoEmpresa)
            End If
        End If

        ' Restrição Classificação
        Dim RestricaoClassif As String

        'ClassificacaoID
        If Filtros.ClassificacaoID > 0 Then
            ' Works like the company filter: an explicit classification wins, and otherwise the
            ' user's classification restriction is applied when it is not empty.
            SbSqlText.Append(" and p.classificacao_id = ")
            SbSqlText.Append(Filtros.ClassificacaoID.ToString)

            SbSubTitulo.Append("Classificação: ")
            SbSubTitulo.Append(Filtros.ClassificacaoNome)
            SbSubTitulo.Append(". ")
        Else
            RestricaoClassif = x.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            If String.IsNullOrEmpty(RestricaoClassif) = False Then
                SbSqlText.Append(" and p.classificacao_id in ")
                SbSqlText.Append(RestricaoClassif)
            End If
        End If

        'Ordenação
        If TipoGrupo = 0 Then
            ' TipoGrupo 0 sorts by plate and then by person name. Any other value sorts by person
            ' name and then by plate, so rows arrive ordered by the key the caller groups on.
            SbSqlText.Append(" order by v.placa, p.nome")
        Else
            SbSqlText.Append(" order by p.nome, v.placa")
        End If

        DT = Cons.RetornaTabela(SbSqlText.ToString, 0, False)

        ' The logo is taken from the first row's company, or from company 1 when there are no
        ' rows. Unlike the two receivables reports, this one keeps empresa_id in the returned
        ' table.
        If DT.Rows.Count > 0 Then
            EmpresaID = DT.Rows(0).Item("empresa_id")
        Else
            EmpresaID = 1
        End If

        Dim novo As New Relatorios.stuRELATORIO

        novo.DT = DT
        novo.Subtitulo = SbSubTitulo.ToString
        novo.Logo = emp.RetornaLogo(EmpresaID)

        Return novo

    End Function

#End Region

#Region "Relatoio de Contas a Receber"

    ''' <summary>
    ''' Lists receivable accounts due between DataIni and DataFim, both ends included. Optional
    ''' filters cover person, company, classification, service and product type lists, payment
    ''' status and five generic person filters; 0 or an empty string means no filter. Names shown in
    ''' the subtitle are looked up here from the ids. After the query, each row gets its last
    ''' payment date and total paid from a separate query.
    ''' </summary>
    Public Function DtContasReceber(ByVal DataIni As DateTime, ByVal DataFim As DateTime, Optional ByVal PessoaID As Integer = 0, Optional ByVal EmpresaID As Integer = 0, Optional ByVal ClassificacaoID As Integer = 0, Optional ByVal TiposServicos As String = "", Optional ByVal TiposProdutos As String = "", Optional ByVal StatusConta As Integer = 0, Optional ByVal Filtro1ID As Integer = 0, Optional ByVal Filtro2ID As Integer = 0, Optional Filtro3ID As Integer = 0, Optional Filtro4ID As Integer = 0, Optional Filtro5ID As Integer = 0) As Relatorios.stuRELATORIO

        Dim novo As New Relatorios.stuRELATORIO
        Dim SbSqlText As New StringBuilder
        Dim DT As System.Data.DataTable
        Dim SbSubTitulo As New StringBuilder
        Dim x As System.Data.DataTable

        Dim Cons As New Comum.Consultas(minhaSESSAO)
        Dim pessoas As New Pessoas(minhaSESSAO)
        Dim emp As New Empresas(minhaSESSAO, False, False)
        Dim clas As New Comum.Classificacoes(minhaSESSAO)
        Dim filtro1 As New Comum.Filtro1(minhaSESSAO)
        Dim filtro2 As New Comum.Filtro2(minhaSESSAO)
        Dim filtro3 As New Comum.Filtro3(minhaSESSAO)
        Dim filtro4 As New Comum.Filtro4(minhaSESSAO)
        Dim filtro5 As New Comum.Filtro5(minhaSESSAO)

        ' The servico column shows the product description when the account has a product, and the
        ' service description otherwise. Services and products are left joined, so an account with
        ' neither still appears. pessoas is comma-joined and bound through the WHERE.
        SbSqlText.Append("select cr.id, case when cr.produto_id is null then s.descricao else prod.descricao end as servico, cr.vencimento, cr.valor, cr.observacao, cr.quitado, p.empresa_id, prod.id as produto_id, s.id as servico_id ")
        SbSqlText.Append("from contas_receber cr left join servicos s on cr.servico_id = s.id left join produtos prod on prod.id = cr.produto_id, pessoas p ")
        SbSqlText.Append("where cr.pessoa_id = p.id")

        ' Because the bounds use >= and <=, accounts due exactly on DataIni or DataFim are
        ' included. DataSQL renders each date for the SQL text.
        SbSqlText.Append(" and cr.vencimento >= ")
        SbSqlText.Append(Cons.DataSQL(DataIni))
        SbSqlText.Append(" and cr.vencimento <= ")
        SbSqlText.Append(Cons.DataSQL(DataFim))

        SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("De", False, False))
        SbSubTitulo.Append(" ")
        SbSubTitulo.Append(DataIni.ToString("dd/MM/yyyy"))
        SbSubTitulo.Append(" ")
        SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("até", False, False).ToLower)
        SbSubTitulo.Append(" ")
        SbSubTitulo.Append(DataFim.ToString("dd/MM/yyyy"))
        SbSubTitulo.Append(". ")

        ' Person, company and classification names come from their own lookups, so the caller
        ' passes only ids.
        If PessoaID > 0 Then
            SbSqlText.Append(" and p.id = ")
            SbSqlText.Append(PessoaID.ToString)

            SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("Pessoa", False, False))
            SbSubTitulo.Append(": ")
            SbSubTitulo.Append(pessoas.RetornaNome(PessoaID))
            SbSubTitulo.Append(". ")
        End If

        If EmpresaID > 0 Then
            SbSqlText.Append(" and p.empresa_id = ")
            SbSqlText.Append(EmpresaID.ToString)

            SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("Empresa", False, False))
            SbSubTitulo.Append(": ")
            SbSubTitulo.Append(emp.RetornaNome(EmpresaID))
            SbSubTitulo.Append(". ")
        End If

        If ClassificacaoID > 0 Then
            SbSqlText.Append(" and p.classificacao_id = ")
            SbSqlText.Append(ClassificacaoID.ToString)

            SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("Classificação", False, False))
            SbSubTitulo.Append(": ")
            SbSubTitulo.Append(clas.RetornaDescricao(ClassificacaoID))
            SbSubTitulo.Append(". ")
        End If

        ' s is left joined, so an account with no service has a null tipo_servico_id and drops out
        ' once this filter is set. TiposProdutos removes accounts with no product in the same way.
        ' Both lists go through ListaIdsSQL, which throws ArgumentException for anything but a
        ' parenthesized list of integers.
        If String.IsNullOrEmpty(TiposServicos) = False Then
            SbSqlText.Append(" and s.tipo_servico_id in ")
            SbSqlText.Append(ListaIdsSQL(TiposServicos, "TiposServicos"))

        End If

        If String.IsNullOrEmpty(TiposProdutos) = False Then
            SbSqlText.Append(" and prod.tipo_produto_id in ")
            SbSqlText.Append(ListaIdsSQL(TiposProdutos, "TiposProdutos"))

        End If

        ' Status is judged against today's date. 1 keeps unpaid accounts due today or later, 2
        ' keeps unpaid accounts due before today, and 3 keeps paid accounts whatever their date.
        ' An unpaid account due today counts under 1, not 2. These conditions narrow the date
        ' range and do not replace it.
        If StatusConta > 0 Then

            SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("Somente", False, False))
            SbSubTitulo.Append(" ")
            SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("Contas", False, False).ToLower)
            SbSubTitulo.Append(" ")

            Select Case StatusConta
                Case 1
                    SbSqlText.Append(" and cr.quitado = ")
                    SbSqlText.Append(Cons.BooleanSQL(False))
                    SbSqlText.Append(" and cr.vencimento >= ")
                    SbSqlText.Append(Cons.DataSQL(Now.Date))

                    SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("A Vencer", False, False).ToLower)
                Case 2
                    SbSqlText.Append(" and cr.quitado = ")
                    SbSqlText.Append(Cons.BooleanSQL(False))
                    SbSqlText.Append(" and cr.vencimento < ")
                    SbSqlText.Append(Cons.DataSQL(Now.Date))

                    SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("Em Atraso", False, False).ToLower)
                Case 3
                    SbSqlText.Append(" and cr.quitado = ")
                    SbSqlText.Append(Cons.BooleanSQL(True))

                    SbSubTitulo.Append(minhaSESSAO.TraduzPalavra("Quitadas", False, False).ToLower)
            End Select

            SbSubTitulo.Append(". ")

        End If

        ' The five generic filters compare p.filtro1_id to p.filtro5_id. Their subtitle labels are
        ' read from the config entries Nome_Filtro1 to Nome_Filtro5.
        If Filtro1ID > 0 Then
            SbSqlText.Append(" and p.filtro1_id = ")
            SbSqlText.Append(Filtro1ID.ToString)

            SbSubTitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro1"))
            SbSubTitulo.Append(": ")
            SbSubTitulo.Append(filtro1.RetornaDescricao(Filtro1ID))
            SbSubTitulo.Append(". ")
        End If

        If Filtro2ID > 0 Then
            SbSqlText.Append(" and p.filtro2_id = ")
            SbSqlText.Append(Filtro2ID.ToString)

            SbSubTitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro2"))
            SbSubTitulo.Append(": ")
            SbSubTitulo.Append(filtro2.RetornaDescricao(Filtro2ID))
            SbSubTitulo.Append(". ")
        End If

        If Filtro3ID > 0 Then
            SbSqlText.Append(" and p.filtro3_id = ")
            SbSqlText.Append(Filtro3ID.ToString)

            SbSubTitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro3"))
            SbSubTitulo.Append(": ")
            SbSubTitulo.Append(filtro3.RetornaDescricao(Filtro3ID))
            SbSubTitulo.Append(". ")
        End If

        If Filtro4ID > 0 Then
            SbSqlText.Append(" and p.filtro4_id = ")
            SbSqlText.Append(Filtro4ID.ToString)

            SbSubTitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro4"))
            SbSubTitulo.Append(": ")
            SbSubTitulo.Append(filtro4.RetornaDescricao(Filtro4ID))
            SbSubTitulo.Append(". ")
        End If

        If Filtro5ID > 0 Then
            SbSqlText.Append(" and p.filtro5_id = ")
            SbSqlText.Append(Filtro5ID.ToString)

            SbSubTitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro5"))
            SbSubTitulo.Append(": ")
            SbSubTitulo.Append(filtro5.RetornaDescricao(Filtro5ID))
            SbSubTitulo.Append(". ")
        End If


        SbSqlText.Append(" order by p.nome, cr.vencimento")

        DT = Cons.RetornaTabela(SbSqlText.ToString, 0, False)

        ' These two columns start empty and are filled row by row in the loop below.
        DT.Columns.Add("data_pago", GetType(DateTime))
        DT.Columns.Add("valor_pago", GetType(Double))

        For Each linha As DataRow In DT.Rows()

            ' An aggregate without GROUP BY returns exactly one row, so Rows(0) exists even for an
            ' account with no payments; both values are then DBNull. Example: payments of 50 and
            ' 30 give valor_pago 80 and the later of the two dates. This runs one query per
            ' account row.
            x = Cons.RetornaTabela("select max(pagto_data) as data_pago, sum(pagto_valor) as valor_pago from contas_receber_pagtos where conta_receber_id = " & linha.Item("id").ToString, 0, False)

            ' Finally disposes the per-row table even when copying a value throws.
            Try
                linha.Item("data_pago") = x.Rows(0).Item("data_pago")
                linha.Item("valor_pago") = x.Rows(0).Item("valor_pago")

            Finally
                If x IsNot Nothing Then
                    x.Dispose()
                End If
            End Try

        Next

        ' A company passed by the caller decides the logo. Otherwise the first row's company is
        ' used, or company 1 when there are no rows. empresa_id must be read here, before the
        ' column is removed just below.
        If EmpresaID = 0 Then
            If DT.Rows.Count > 0 Then
                EmpresaID = DT.Rows(0).Item("empresa_id")
            Else
                EmpresaID = 1
            End If
        End If

        ' Removing the column keeps the company id out of the returned table.
        DT.Columns.Remove("empresa_id")

        novo.DT = DT
        novo.Subtitulo = SbSubTitulo.ToString
        novo.Logo = emp.RetornaLogo(EmpresaID)

        Return novo

    End Function

    ''' <summary>
    ''' Checks that Lista is a parenthesized list of integers and rebuilds it from the parsed
    ''' numbers. Example: " ( 3, 07 ,12 ) " is trimmed, stripped to " 3, 07 ,12 ", split and parsed,
    ''' and returned as "(3,7,12)". Any item that is not an integer, including empty ones, throws
    ''' ArgumentException naming NomeParametro. So "()" throws, because its single empty item fails
    ''' to parse. NumberStyles.Integer accepts a leading sign, so "-5" is kept as "-5".
    ''' </summary>
    Private Shared Function ListaIdsSQL(ByVal Lista As String, ByVal NomeParametro As String) As String

        Dim texto As String = Lista.Trim()

        If texto.StartsWith("(") = False OrElse texto.EndsWith(")") = False OrElse texto.Length < 2 Then
            Throw New ArgumentException("Lista de códigos inválida.", NomeParametro)
        End If

        Dim ids As New System.Collections.Generic.List(Of String)

        ' Substring drops the first and last characters, which the earlier check proved to be the
        ' parentheses. Split then yields at least one item, possibly empty.
        For Each item As String In texto.Substring(1, texto.Length - 2).Split(","c)
            Dim valor As Long
            If Long.TryParse(item.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, valor) = False Then
                Throw New ArgumentException("Lista de códigos inválida.", NomeParametro)
            End If
            ' Rewriting each id from the parsed Long drops spaces and leading zeros. Values
            ' outside the Long range already failed TryParse.
            ids.Add(valor.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next

        Return "(" & String.Join(",", ids) & ")"

    End Function

#End Region

#Region "Relatorio Recebimentos"

    ''' <summary>
    ''' Lists receivable accounts joined to their individual payments. An account without payments
    ''' appears once with null payment columns. TipoData chooses whether the date range applies to
    ''' the due date or to the payment date. Most subtitle names come from the caller, not from
    ''' lookups. Ordem and Decrescente set the ORDER BY, and the numeric payment type is turned into
    ''' translated text.
    ''' </summary>
    Public Function DtRelContasReceber(ByVal DataIni As DateTime,
                               ByVal DataFim As DateTime,
                               ByVal PessoaID As Integer,
                               ByVal PessoaNome As String,
                               ByVal ServicoID As Integer,
                               ByVal ServicoNome As String,
                               ByVal ProdutoID As Integer,
                               ByVal ProdutoNome As String,
                               ByVal ClassificacaoID As Integer,
                               ByVal ClassificacaoNome As String,
                               ByVal Status As Integer,
                               ByVal TipoData As Integer,
                               ByVal TurmaID As Integer,
                               ByVal Ordem As TipoOrdenacaoContasReceber,
                               ByVal Decrescente As Boolean,
                               ByVal TipoServicoID As Integer,
                               ByVal TipoServicoNome As String,
                               ByVal TipoProdutoID As Integer,
                               ByVal TipoProdutoNome As String,
                               ByVal UsuarioID As Integer,
                               ByVal UsuarioPagamento As Boolean,
                               ByVal TipoPagamentoID As Integer,
                               ByVal TipoPagamentoNome As String,
                               ByVal PessoasDesligadas As Boolean) As Relatorios.stuRELATORIO

        Dim SbSqlText As New StringBuilder
        Dim Cons As New Comum.Consultas(minhaSESSAO)
        Dim SbSqlTextSubTitulo As New StringBuilder
        Dim EmpresaID As Integer = 0
        Dim RestricaoClassif As String

        Dim emp As New Empresas(minhaSESSAO, False, False)

        Dim x As New Comum.Usuarios(minhaSESSAO)

        SbSqlText.Append("select p.id, p.n_folha, p.n_identificador, p.nome, c.descricao as classificacao, p.empresa_id, ")
        SbSqlText.Append("cr.id as crid, cr.vencimento as data, case when cr.produto_id is null then s.descricao else pr.descricao end as servico, cr.valor, cr.quitado, cr.observacao, ")
        SbSqlText.Append("crp.pagto_data, crp.pagto_valor, crp.pagto_tipo, cc.descricao as conta_corrente ")
        SbSqlText.Append("from contas_receber cr ")

        ' The left join gives one row per payment. An account paid in three parts yields three
        ' rows, each repeating the account's fields and value.
        SbSqlText.Append("left join contas_receber_pagtos crp on cr.id = crp.conta_receber_id ")
        SbSqlText.Append("left join contas_correntes cc on crp.conta_corrente_id = cc.id ")
        SbSqlText.Append("left join servicos s on cr.servico_id = s.id ")
        SbSqlText.Append("left join produtos pr on cr.produto_id = pr.id ")

        SbSqlText.Append("inner join pessoas p on cr.pessoa_id = p.id ")
        SbSqlText.Append("inner join classificacoes c on p.classificacao_id = c.id ")

        If TurmaID > 0 Then
            ' The inner join keeps only accounts of people enrolled in TurmaID. The turma
            ' condition sits in the ON clause, so the WHERE built below is unaffected.
            SbSqlText.Append("inner join pessoas_turmas pt on pt.pessoa_id = cr.pessoa_id ")
            SbSqlText.Append("and pt.turma_id = ")
            SbSqlText.Append(TurmaID.ToString)
            SbSqlText.Append(" ")
        End If

        ' The optional user clause ends with " and ", and the date clause that is always added
        ' completes it. Every clause after that starts with " and".
        SbSqlText.Append(" WHERE ")

        If UsuarioID > 0 And UsuarioPagamento = True Then
            ' With UsuarioPagamento True, the filter is on the user who last changed the payment
            ' row. Because this is a crp column in the WHERE, accounts without payments drop out.
            ' With False, cr.alteracao_usu_id is filtered further below.
            SbSqlText.Append(" crp.alteracao_usu_id = ")
            SbSqlText.Append(UsuarioID.ToString)
            SbSqlText.Append(" and ")

        End If

        ' TipoData 0 filters on the due date. Any other value filters on the payment date, which
        ' also drops accounts with no payment, since their null pagto_data fails both comparisons.
        If TipoData = 0 Then
            SbSqlText.Append(" cr.vencimento >= ")
            SbSqlText.Append(Cons.DataSQL(DataIni))
            SbSqlText.Append(" and cr.vencimento <= ")
            SbSqlText.Append(Cons.DataSQL(DataFim))

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Vencimento", False, False))
        Else
            SbSqlText.Append(" crp.pagto_data >= ")
            SbSqlText.Append(Cons.DataSQL(DataIni))
            SbSqlText.Append(" and crp.pagto_data <= ")
            SbSqlText.Append(Cons.DataSQL(DataFim))

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Pagamento", False, False))
        End If

        SbSqlTextSubTitulo.Append(" ")
        SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("De", False, False).ToLower)
        SbSqlTextSubTitulo.Append(" ")
        SbSqlTextSubTitulo.Append(DataIni.ToString("dd/MM/yyyy"))
        SbSqlTextSubTitulo.Append(" ")
        SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("até", False, False).ToLower)
        SbSqlTextSubTitulo.Append(" ")
        SbSqlTextSubTitulo.Append(DataFim.ToString("dd/MM/yyyy"))
        SbSqlTextSubTitulo.Append(". ")

        If PessoaID > 0 Then
            SbSqlText.Append(" and p.id = ")
            SbSqlText.Append(PessoaID.ToString)

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Pessoa", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(PessoaNome)
            SbSqlTextSubTitulo.Append(". ")
        End If

        If ServicoID > 0 Then
            SbSqlText.Append(" and cr.servico_id = ")
            SbSqlText.Append(ServicoID.ToString)

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Serviço", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(ServicoNome)
            SbSqlTextSubTitulo.Append(". ")
        End If

        If TipoServicoID > 0 Then
            SbSqlText.Append(" and s.tipo_servico_id = ")
            SbSqlText.Append(TipoServicoID.ToString)

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Serviço", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(TipoServicoNome)
            SbSqlTextSubTitulo.Append(". ")
        End If

        If ProdutoID > 0 Then
            SbSqlText.Append(" and cr.produto_id = ")
            SbSqlText.Append(ProdutoID.ToString)

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Produto", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(ProdutoNome)
            SbSqlTextSubTitulo.Append(". ")
        End If

        If TipoProdutoID > 0 Then
            SbSqlText.Append(" and pr.tipo_produto_id = ")
            SbSqlText.Append(TipoProdutoID.ToString)

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Produto", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(TipoProdutoNome)
            SbSqlTextSubTitulo.Append(". ")
        End If

        If TipoPagamentoID > 0 Then
            SbSqlText.Append(" and crp.pagto_tipo = ")
            ' TipoPagamentoID is one above the stored pagto_tipo. Selecting 1 filters on 0, which
            ' the loop below labels "Dinheiro", and 0 means no filter.
            SbSqlText.Append((TipoPagamentoID - 1).ToString)

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Pagamento", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(TipoPagamentoNome)
            SbSqlTextSubTitulo.Append(". ")
        End If

        If ClassificacaoID > 0 Then
            ' An explicit classification replaces the user's classification restriction. Otherwise
            ' the restriction is appended after "in" when it is not empty.
            SbSqlText.Append(" and p.classificacao_id = ")
            SbSqlText.Append(ClassificacaoID.ToString)

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Classificação", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(ClassificacaoNome)
            SbSqlTextSubTitulo.Append(". ")

        Else


            RestricaoClassif = x.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)

            If RestricaoClassif.Length > 0 Then
                SbSqlText.Append(" and p.classificacao_id in ")
                SbSqlText.Append(RestricaoClassif)

            End If

        End If

        If TurmaID > 0 Then
            ' The class name for the subtitle is read from the first row without a count check, so
            ' TurmaID must exist in turmas.
            Dim consultaPorNome As System.Data.DataTable = Cons.RetornaTabela("select nome from turmas where id = " & TurmaID.ToString, 0, False)
            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Turma", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(consultaPorNome.Rows(0).Item(0).ToString)
            SbSqlTextSubTitulo.Append(". ")

        End If

        If UsuarioID > 0 And UsuarioPagamento = False Then
            SbSqlText.Append(" and cr.alteracao_usu_id = ")
            SbSqlText.Append(UsuarioID.ToString)


        End If

        ' The subtitle names the user in both filter modes, adding "Pagamentos" first when the
        ' filter is on payments.
        If UsuarioID > 0 Then
            If UsuarioPagamento = True Then
                SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Pagamentos", False, False))
                SbSqlTextSubTitulo.Append(" ")
            End If

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Usuário", False, False))
            SbSqlTextSubTitulo.Append(": ")
            SbSqlTextSubTitulo.Append(New Comum.Usuarios(minhaSESSAO).RetornaNome(UsuarioID))
            SbSqlTextSubTitulo.Append(". ")

        End If

        ' Restrição Empresa
        Dim RestricaoEmpresa As String

        ' This report has no company parameter, so the logged-in user's company restriction is
        ' always applied when it is not empty.
        RestricaoEmpresa = x.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)


        If RestricaoEmpresa.Length > 0 Then
            SbSqlText.Append(" and p.empresa_id in ")
            SbSqlText.Append(RestricaoEmpresa)

        End If

        ' Status 1 keeps paid accounts and 2 keeps unpaid ones; 0 adds no condition.
        If Status > 0 Then

            SbSqlText.Append(" and cr.quitado = ")

            SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Status", False, False))
            SbSqlTextSubTitulo.Append(": ")

            If Status = 1 Then
                SbSqlText.Append(Cons.BooleanSQL(True))
                SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("Quitados", False, False))

            ElseIf Status = 2 Then
                SbSqlText.Append(Cons.BooleanSQL(False))
                SbSqlTextSubTitulo.Append(minhaSESSAO.TraduzPalavra("A Quitar", False, False))

            End If

            SbSqlTextSubTitulo.Append(". ")

        End If

        If PessoasDesligadas = False Then
            ' When PessoasDesligadas is False, people whose estado is 3 are left out. True leaves
            ' estado unfiltered.
            SbSqlText.Append(" AND p.estado <> ")
            SbSqlText.Append(3)
        End If

        SbSqlText.Append(" order by ")

        ' Except when ordering by Pessoa or Matricula, rows are sorted by person name first and
        ' then by the chosen key. Desc applies only to that last key. Example: ValorPrevisto with
        ' Decrescente gives "order by p.nome, cr.valor desc".
        If Ordem <> TipoOrdenacaoContasReceber.Pessoa And Ordem <> TipoOrdenacaoContasReceber.Matricula Then
            SbSqlText.Append("p.nome, ")
        End If

        Select Case Ordem
            Case TipoOrdenacaoContasReceber.DataPrevisto
                SbSqlText.Append("cr.vencimento")
            Case TipoOrdenacaoContasReceber.DataRealizado
                SbSqlText.Append("crp.pagto_data")
            Case TipoOrdenacaoContasReceber.Pessoa
                SbSqlText.Append("p.nome")
            Case TipoOrdenacaoContasReceber.Matricula
                SbSqlText.Append("p.n_folha")
            Case TipoOrdenacaoContasReceber.Servico
                SbSqlText.Append("s.descricao")
            Case TipoOrdenacaoContasReceber.Produto
                SbSqlText.Append("pr.descricao")
            Case TipoOrdenacaoContasReceber.NConta
                SbSqlText.Append("cr.id")
            Case TipoOrdenacaoContasReceber.ValorPrevisto
                SbSqlText.Append("cr.valor")
            Case TipoOrdenacaoContasReceber.ValorRealizado
                SbSqlText.Append("crp.pagto_valor")
        End Select

        If Decrescente = True Then
            SbSqlText.Append(" desc")
        End If

        Dim dt As System.Data.DataTable = Cons.RetornaTabela(SbSqlText.ToString, 0, False)

        ' The numeric payment type becomes translated text in a new column. Rows without a payment
        ' (DBNull) are skipped, and values outside 0 to 5 leave the text null.
        dt.Columns.Add("pagto_tipo_nome", GetType(String))

        For Each linha As DataRow In dt.Rows()
            If linha.Item("pagto_tipo") Is System.DBNull.Value = False Then
                Select Case CByte(linha.Item("pagto_tipo"))
                    Case 0
                        linha.Item("pagto_tipo_nome") = minhaSESSAO.TraduzPalavra("Dinheiro", False, False)
                    Case 1
                        linha.Item("pagto_tipo_nome") = minhaSESSAO.TraduzPalavra("Cheque", False, False)
                    Case 2
                        linha.Item("pagto_tipo_nome") = minhaSESSAO.TraduzPalavra("Cartão de Crédito", False, False)
                    Case 3
                        linha.Item("pagto_tipo_nome") = minhaSESSAO.TraduzPalavra("Cartão de Débito", False, False)
                    Case 4
                        linha.Item("pagto_tipo_nome") = minhaSESSAO.TraduzPalavra("Transferência Bancária", False, False)
                    Case 5
                        linha.Item("pagto_tipo_nome") = minhaSESSAO.TraduzPalavra("Outro", False, False)
                End Select
            End If
        Next

        ' Removing the numeric column and renaming the text column keeps the name pagto_tipo for
        ' the report, now holding text.
        dt.Columns.Remove("pagto_tipo")

        dt.Columns("pagto_tipo_nome").ColumnName = "pagto_tipo"

        ' The logo comes from the first row's company, or from company 1 when there are no rows.
        ' The column is removed only after this read.
        If dt.Rows.Count > 0 Then
            EmpresaID = dt.Rows(0).Item("empresa_id")
        Else
            EmpresaID = 1
        End If

        dt.Columns.Remove("empresa_id")

        ' The config value must equal "True" exactly, case included, for n_identificador to be
        ' passed to OcultaColuna.
        If minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
            OcultaColuna(dt, "n_identificador")
        End If

        Dim novo As New Relatorios.stuRELATORIO
        novo.DT = dt
        novo.Subtitulo = SbSqlTextSubTitulo.ToString
        novo.Logo = emp.RetornaLogo(EmpresaID)

        Return novo

    End Function

#End Region

End Class
