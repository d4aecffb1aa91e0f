' Builds the data behind several printed reports: each person's most recent access event, stock
' movement flow, current stock position, consumption per user, and a price list. Every method
' follows the same path. It builds a SQL string and a readable subtitle side by side, adding one
' condition and one translated phrase per active filter. It runs the SQL through
' Consultas.RetornaTabela, adjusts some rows in memory, and packs the table, subtitle and a
' company logo into a stuRELATORIO. The class's minhaSESSAO object is shared by all of them for
' translation, configuration lookups and the current user's data.
Imports System.Drawing
Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Comum.modPUBLICO

Partial Public Class Relatorios

    ''' <summary>
    ''' Returns one row per person holding their latest access event, with company, classification
    ''' and optional filter conditions added to the SQL. If listarSemAcesso is set, people with no
    ''' access at all are kept, with null data and hora. The "last access older/newer than N units"
    ''' condition is not part of the SQL. It is applied afterwards to the loaded rows, so rows the
    ''' query returns can still be dropped before the report is built.
    ''' </summary>
    Public Function RelatorioUltimoAcesso( _
        ByVal empresaId As Integer, _
        ByVal classificacaoId As Integer, _
        ByVal filtro1Id As Integer, _
        ByVal filtro2Id As Integer,
        ByVal filtro3Id As Integer,
        ByVal filtro4Id As Integer,
        ByVal filtro5Id As Integer,
        ByVal listarSemAcesso As Boolean, _
        ByVal operadorUltimoAcesso As Integer, _
        ByVal quantidadeUltimoAcesso As Integer?, _
        ByVal unidadeUltimoAcesso As Integer) As stuRELATORIO

        Dim consultas = New Consultas(minhaSESSAO)
        Dim tabela As DataTable

        Dim sql As New StringBuilder
        Dim restricoes As String
        Dim subtitulo As New StringBuilder
        Dim usuGlobal As New Usuarios(minhaSESSAO)
        ' The same instance supplies the company name for the subtitle and, at the end, the logo.
        Dim Empresas As New Empresas(minhaSESSAO, False, False)
        Dim classificacoes As New Classificacoes(minhaSESSAO)
        Dim filtro1 As New Filtro1(minhaSESSAO)
        Dim filtro2 As New Filtro2(minhaSESSAO)
        Dim filtro3 As New Filtro3(minhaSESSAO)
        Dim filtro4 As New Filtro4(minhaSESSAO)
        Dim filtro5 As New Filtro5(minhaSESSAO)

        'filtros restrição
        sql.Append("select p.n_identificador, p.nome, c.descricao as classificacao, e.nome as empresa, p.obs, p.empresa_id, ua.data, ua.hora, eq.descricao as equipamento, p.email ")
        ' The derived table ua resolves each person's latest event in three levels. The innermost
        ' level takes the maximum date per pessoa_id. The middle level takes the maximum hora on
        ' that date. This level takes max(id) among events at that exact date and hora, so ties
        ' collapse to a single event id. Example: events at hora 28800 and 30600 on the latest day
        ' give hora 30600; two events both at 30600 resolve to the higher id.
        sql.Append("from (")
        sql.Append("select uah.pessoa_id, uah.data, uah.hora, max(ua.id) as id ")
        sql.Append("from eventos_acessos ua ")
        sql.Append("inner join (")
        sql.Append("select uad.pessoa_id, uad.data, max(uah.hora) as hora ")
        sql.Append("from eventos_acessos uah ")
        sql.Append("inner join (select uad.pessoa_id, max(uad.data) as data from eventos_acessos uad group by uad.pessoa_id) uad on uad.pessoa_id = uah.pessoa_id and uad.data = uah.data ")
        sql.Append("group by uad.pessoa_id, uad.data")
        sql.Append(") uah on ua.pessoa_id = uah.pessoa_id and ua.data = uah.data and ua.hora = uah.hora ")
        sql.Append("group by uah.pessoa_id, uah.data, uah.hora ")
        sql.Append(") ua ")
        ' Joining back by id recovers the chosen event's equipamento_id, which the resolved ua row
        ' does not carry.
        sql.Append("inner join eventos_acessos a on a.id = ua.id ")
        sql.Append("inner join equipamentos eq on eq.id = a.equipamento_id ")
        ' A right join keeps every pessoas row even without a matching event; the ua, a and eq
        ' columns then come back null. An inner join drops people who have never had an access
        ' event.
        If listarSemAcesso Then
            sql.Append("right ")
        Else
            sql.Append("inner ")
        End If
        sql.Append("join pessoas p on p.id = ua.pessoa_id ")
        sql.Append("inner join classificacoes c on c.id = p.classificacao_id ")
        sql.Append("inner join empresas e on e.id = p.empresa_id ")
        ' This where clause is always emitted, so every later condition can safely start with "
        ' and ".
        sql.Append("where p.estado <> ")
        sql.Append(3)

        If empresaId > 0 Then
            sql.Append(" and p.empresa_id = ")
            sql.Append(empresaId)
            subtitulo.Append(minhaSESSAO.TraduzPalavra("Empresa", False, False))
            subtitulo.Append(": ")
            subtitulo.Append(Empresas.RetornaNome(empresaId))
            subtitulo.Append(". ")
        Else
            ' Without a specific company, the user's company restrictions are appended verbatim
            ' after "in", so the returned string has to be a complete SQL value list. An empty or
            ' null string adds no restriction.
            restricoes = usuGlobal.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If Not String.IsNullOrEmpty(restricoes) Then
                sql.Append(" and p.empresa_id in ")
                sql.Append(restricoes)
            End If
        End If

        If classificacaoId > 0 Then
            sql.Append(" and p.classificacao_id = ")
            sql.Append(classificacaoId)
            subtitulo.Append(minhaSESSAO.TraduzPalavra("Classificação", False, False))
            subtitulo.Append(": ")
            subtitulo.Append(classificacoes.RetornaDescricao(classificacaoId))
            subtitulo.Append(". ")
        Else
            ' Same rule as for companies: the restriction string goes straight after "in", and
            ' empty means unrestricted.
            restricoes = usuGlobal.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            If Not String.IsNullOrEmpty(restricoes) Then
                sql.Append(" and p.classificacao_id in ")
                sql.Append(restricoes)
            End If
        End If

        ' Only the subtitle is written here. Operator 0 reads "greater than" and 1 reads "less
        ' than"; unit 0, 1 and 2 read days, hours and minutes. Any other value adds no wording.
        ' The actual filtering happens in the loop after the query.
        If quantidadeUltimoAcesso.HasValue Then
            subtitulo.Append(minhaSESSAO.TraduzPalavra("Último Acesso", False, False))
            subtitulo.Append(" ")

            Select Case operadorUltimoAcesso
                Case 0
                    subtitulo.Append(minhaSESSAO.TraduzPalavra("Maior que", False, False).ToLower())
                Case 1
                    subtitulo.Append(minhaSESSAO.TraduzPalavra("Menor que", False, False).ToLower())
            End Select

            subtitulo.Append(" ")
            subtitulo.Append(quantidadeUltimoAcesso.Value)
            subtitulo.Append(" ")

            Select Case unidadeUltimoAcesso
                Case 0
                    subtitulo.Append(minhaSESSAO.TraduzPalavra("Dias", False, False).ToLower())
                Case 1
                    subtitulo.Append(minhaSESSAO.TraduzPalavra("Horas", False, False).ToLower())
                Case 2
                    subtitulo.Append(minhaSESSAO.TraduzPalavra("Minutos", False, False).ToLower())
            End Select

            subtitulo.Append(". ")
        End If

        'filtros
        If filtro1Id > 0 Then
            sql.Append(" and p.filtro1_id = ")
            sql.Append(filtro1Id)
            subtitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro1"))
            subtitulo.Append(": ")
            subtitulo.Append(filtro1.RetornaDescricao(filtro1Id))
            subtitulo.Append(". ")
        End If

        If filtro2Id > 0 Then
            sql.Append(" and p.filtro2_id = ")
            sql.Append(filtro2Id)
            subtitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro2"))
            subtitulo.Append(": ")
            subtitulo.Append(filtro2.RetornaDescricao(filtro2Id))
            subtitulo.Append(". ")
        End If

        If filtro3Id > 0 Then
            sql.Append(" and p.filtro3_id = ")
            sql.Append(filtro3Id)
            subtitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro3"))
            subtitulo.Append(": ")
            subtitulo.Append(filtro3.RetornaDescricao(filtro3Id))
            subtitulo.Append(". ")
        End If

        If filtro4Id > 0 Then
            sql.Append(" and p.filtro4_id = ")
            sql.Append(filtro4Id)
            subtitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro4"))
            subtitulo.Append(": ")
            subtitulo.Append(filtro4.RetornaDescricao(filtro4Id))
            subtitulo.Append(". ")
        End If

        If filtro5Id > 0 Then
            sql.Append(" and p.filtro5_id = ")
            sql.Append(filtro5Id)
            subtitulo.Append(minhaSESSAO.LerConfig("Nome_Filtro5"))
            subtitulo.Append(": ")
            subtitulo.Append(filtro5.RetornaDescricao(filtro5Id))
            subtitulo.Append(". ")
        End If

        sql.Append(" order by p.nome")

        tabela = consultas.RetornaTabela(sql.ToString, 0, False)

        ' Text column filled by the loop below with date, time and equipment, or an empty string.
        tabela.Columns.Add("ultimo_acesso", GetType(String))

        ' Recupera o último acesso
        For i As Integer = tabela.Rows.Count - 1 To 0 Step -1
            ' A null data only occurs for people kept by the right join. Such rows skip the time
            ' filter entirely, so they stay in the result whatever quantidadeUltimoAcesso is, and
            ' get an empty text.
            If tabela.Rows(i).Item("data") IsNot DBNull.Value Then
                If quantidadeUltimoAcesso.HasValue Then
                    Dim ultimoAcessoNumerico As Double = 0
                    Dim ultimoAcessoData As Date = Now
                    ' hora is treated as seconds after midnight and added to the date. Example:
                    ' hora 30600 gives 08:30:00 on that day. Subtracting this from Now gives the
                    ' elapsed time since the access.
                    Dim ultimoAcessoHora As Date = CDate(tabela.Rows(i).Item("data")).AddSeconds(CDbl(tabela.Rows(i).Item("hora")))
                    Dim ultimoAcesso As TimeSpan = ultimoAcessoData - ultimoAcessoHora

                    ' If the unit matches none of the cases, the elapsed value stays 0 and the
                    ' comparison below runs against zero.
                    Select Case unidadeUltimoAcesso
                        Case 0
                            ultimoAcessoNumerico = ultimoAcesso.TotalDays
                        Case 1
                            ultimoAcessoNumerico = ultimoAcesso.TotalHours
                        Case 2
                            ultimoAcessoNumerico = ultimoAcesso.TotalMinutes
                    End Select

                    ' Operator 0 keeps only rows strictly above the limit. With 7 days, an access
                    ' 7.5 days ago stays and one 3 days ago is removed. Any other operator value
                    ' keeps only rows strictly below the limit. In both branches, a value exactly
                    ' equal to the limit is removed.
                    If operadorUltimoAcesso = 0 Then
                        If ultimoAcessoNumerico <= quantidadeUltimoAcesso.Value Then
                            tabela.Rows.RemoveAt(i)
                            Continue For
                        End If
                    Else
                        If ultimoAcessoNumerico >= quantidadeUltimoAcesso.Value Then
                            tabela.Rows.RemoveAt(i)
                            Continue For
                        End If
                    End If
                End If

                ' The hora value is read with CDbl above and with CInt here before being passed to
                ' HoraSegundos. The equipment description is appended after a dash.
                tabela.Rows(i).Item("ultimo_acesso") = CDate(tabela.Rows(i).Item("data")).ToString("dd/MM/yyyy") & " " &
                                                       Comum.modPUBLICO.HoraSegundos(CInt(tabela.Rows(i).Item("hora"))) & " - " &
                                                       tabela.Rows(i).Item("equipamento").ToString()
            Else
                tabela.Rows(i).Item("ultimo_acesso") = ""
            End If
        Next

        ' With no company chosen, the logo comes from the company of the first remaining row. If
        ' every row was filtered out, empresaId stays 0 and that value is passed to RetornaLogo.
        If empresaId = 0 AndAlso tabela.Rows.Count > 0 Then
            empresaId = CInt(tabela.Rows(0).Item("empresa_id"))
        End If

        RelatorioUltimoAcesso = New stuRELATORIO() With {
            .DT = tabela,
            .Subtitulo = subtitulo.ToString(),
            .Logo = Empresas.RetornaLogo(empresaId)
        }
    End Function

    ''' <summary>
    ''' Lists every stock movement of the selected products between the start and end dates, grouped
    ''' by product. Before each product's first movement it inserts a synthetic "Estoque Inicial"
    ''' row whose quantidade is the sum of all that product's movements dated before the start date.
    ''' Products with no movement inside the range are not returned at all, so they get no opening
    ''' row either.
    ''' </summary>
    Function DtRelConsumoFluxoEstoque(Filtros As stuFILTROS_CONSUMO) As stuRELATORIO

        Dim Rel As New stuRELATORIO
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim Tabela As DataTable
        Dim Empresa As Empresas
        Dim Logo As Image
        Dim Sql As New StringBuilder
        Dim Sub_Titulo As New StringBuilder
        Dim produtoAtual As Integer
        Dim estoqueInicial As Double
        Dim Listas As New List(Of Object())

        'Carrega a empresa
        Empresa = New Empresas(minhaSESSAO, False, False)

        ' 0 acts as the "no product seen yet" marker, so the first row always starts a new product
        ' group.
        produtoAtual = 0

        'Monta os inserts de estoque inicial

        'filtros restrição
        Sql.Append("select p.id, p.codigo, p.descricao, t.descricao as tipo, p.qt_minimo, p.qt_disponivel, ")
        Sql.Append("c.data, c.hora, c.obs, c.quantidade ")
        ' The comma-separated from list with where conditions is an inner join. A product appears
        ' only if it has at least one movement inside the date range.
        Sql.Append("from produtos p, produtos_tipos t, produtos_estoque c ")
        Sql.Append("where p.tipo_produto_id = t.id and c.produto_id = p.id")
        ' Both bounds are inclusive: movements dated exactly on the start or end date are listed.
        Sql.Append(" and c.data >= ")
        Sql.Append(Consultas.DataSQL(Filtros.FluxoEstoqueDataIni))
        Sql.Append(" and c.data <= ")
        Sql.Append(Consultas.DataSQL(Filtros.FluxoEstoqueDataFim))

        Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("De", False, False))
        Sub_Titulo.Append(" ")
        Sub_Titulo.Append(Filtros.FluxoEstoqueDataIni.ToString("dd/MM/yyyy"))
        Sub_Titulo.Append(" ")
        Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("até", False, False).ToLower())
        Sub_Titulo.Append(" ")
        Sub_Titulo.Append(Filtros.FluxoEstoqueDataFim.ToString("dd/MM/yyyy"))
        Sub_Titulo.Append(". ")

        'filtros
        If Filtros.FluxoEstoqueUsuarioCriacaoID > 0 Then
            Sql.Append(" and c.criacao_usu_id = ")
            Sql.Append(Filtros.FluxoEstoqueUsuarioCriacaoID.ToString)

            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Usuário", False, False) & ": ")
            Sub_Titulo.Append(Filtros.FluxoEstoqueUsuarioCriacaoNome)
            Sub_Titulo.Append(". ")
        End If

        ' Double.MinValue marks "no stock filter". Any other value adds a comparison against
        ' qt_disponivel, the current available quantity, not the quantity moved.
        If Filtros.Estoque > Double.MinValue Then
            Sql.Append(" and p.qt_disponivel")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Estoque", False, False))

            Select Case Filtros.EstoqueOperador
                Case ConsumoTipoOperador.Igual
                    Sql.Append(" = ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MenorIgual
                    Sql.Append(" <= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("menor ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MaiorIgual
                    Sql.Append(" >= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("maior ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
            End Select

            ' The SQL gets the value through ValorSQL, while the subtitle shows it through
            ' AcertaSeparador, so the two texts are formatted separately.
            Sql.Append(Consultas.ValorSQL(Filtros.Estoque.ToString))
            Sub_Titulo.Append(AcertaSeparador(Filtros.Estoque))
            Sub_Titulo.Append(". ")
        End If

        ' Same sentinel rule as the stock filter, applied to the product's sale price.
        If Filtros.Preco > Double.MinValue Then
            Sql.Append(" and p.valor_venda")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Preço", False, False))

            Select Case Filtros.PrecoOperador
                Case ConsumoTipoOperador.Igual
                    Sql.Append(" = ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MenorIgual
                    Sql.Append(" <= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("menor ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MaiorIgual
                    Sql.Append(" >= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("maior ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
            End Select

            Sql.Append(Consultas.ValorSQL(Filtros.Preco.ToString))
            Sub_Titulo.Append(AcertaSeparador(Filtros.Preco))
            Sub_Titulo.Append(". ")
        End If

        If Filtros.ProdutoID > 0 Then
            Sql.Append(" and p.id = ")
            Sql.Append(Filtros.ProdutoID.ToString)

            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Produto", True, False))
            Sub_Titulo.Append(":")
            Sub_Titulo.Append(Filtros.ProdutoNome)
            Sub_Titulo.Append(". ")
        End If

        If Filtros.TipoProdutoID > 0 Then
            Sql.Append(" and t.id = ")
            Sql.Append(Filtros.TipoProdutoID.ToString)

            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Produto", True, False))
            Sub_Titulo.Append(":")
            Sub_Titulo.Append(Filtros.TipoProdutoNome)
            Sub_Titulo.Append(". ")
        End If

        ' Restricts the report to products whose available quantity is already below their
        ' minimum.
        If Filtros.SomenteProdutosParaReposicao Then
            Sql.Append(" and p.qt_disponivel < p.qt_minimo")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Somente produtos para reposição", False, False))
            Sub_Titulo.Append(". ")
        End If

        Select Case Filtros.Ordenacao
            Case ConsumoTipoOrdem.Codigo : Sql.Append(" order by p.codigo")
            Case ConsumoTipoOrdem.Descricao : Sql.Append(" order by p.descricao")
        End Select

        ' Sorting by date and hour after the product key keeps each product's movements together
        ' and in time order. The grouping loop below relies on this: it starts a new group
        ' whenever the id changes from the previous row.
        Sql.Append(", c.data, c.hora")

        'Executa o sql
        Tabela = Consultas.RetornaTabela(Sql.ToString, 0, False)

        ' Synthetic opening rows store DBNull in data and hora. The schema loaded from the query
        ' may not allow nulls there, so the inserts would fail without these two lines.
        Tabela.Columns("data").AllowDBNull = True
        Tabela.Columns("hora").AllowDBNull = True

        ' On each change of product id, this runs a separate sum query over movements strictly
        ' before the start date. Example: earlier movements of +10 and -3 give an opening balance
        ' of 7. With no earlier movement, the sum comes back null and is treated as 0.
        For i As Integer = 0 To Tabela.Rows.Count - 1

            If CInt(Tabela.Rows(i)("id")) <> produtoAtual Then

                produtoAtual = CInt(Tabela.Rows(i)("id"))
                ' The same StringBuilder is reused; resetting Length clears the main query text
                ' before building the sum query.
                Sql.Length = 0

                Sql.Append("select sum(quantidade) as estoque_inicial from produtos_estoque where produto_id = ")
                Sql.Append(produtoAtual.ToString)
                Sql.Append(" and data < ")
                Sql.Append(Consultas.DataSQL(Filtros.FluxoEstoqueDataIni))
                Using TabelaEstoque As DataTable = Consultas.RetornaTabela(Sql.ToString, 0, False)
                    If TabelaEstoque.Rows(0)("estoque_inicial") Is DBNull.Value Then
                        estoqueInicial = 0
                    Else
                        estoqueInicial = CDbl(TabelaEstoque.Rows(0)("estoque_inicial"))
                    End If

                    Dim newRow As DataRow = Tabela.NewRow()
                    ' Copying the whole ItemArray carries over the product columns (id, code,
                    ' description, type, minimum and available quantity). Only the movement
                    ' columns are then overwritten.
                    newRow.ItemArray = Tabela.Rows(i).ItemArray
                    newRow("data") = DBNull.Value
                    newRow("hora") = DBNull.Value
                    newRow("obs") = minhaSESSAO.TraduzPalavra("Estoque Inicial", False, False)
                    newRow("quantidade") = estoqueInicial

                    ' The new row is stored with i, the index of the product's first movement.
                    ' Insertion is deferred because inserting during this forward loop would shift
                    ' the rows still to be visited and make the same product appear again at the
                    ' next index.
                    Listas.Add(New Object() {newRow, i})
                End Using

            End If

        Next

        'Insere as linhas nos lugares
        For i As Integer = Listas.Count - 1 To 0 Step -1
            Tabela.Rows.InsertAt(CType(Listas.Item(i)(0), DataRow), CInt(Listas.Item(i)(1)))
        Next

        'Recupera a logomarca
        Logo = Empresa.RetornaLogo(1)

        'Carrega o resultado
        Rel.DT = Tabela
        Rel.Subtitulo = Sub_Titulo.ToString
        Rel.Logo = Logo

        'Termina
        Return Rel

    End Function

    ''' <summary>
    ''' Lists the current stock position per product, using the same stock, price, product, type and
    ''' restocking filters as the flow report but no date range. If no filter is active, the
    ''' subtitle is empty.
    ''' </summary>
    Function DtRelConsumoEstoque(Filtros As stuFILTROS_CONSUMO) As stuRELATORIO

        Dim Rel As New stuRELATORIO
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim Tabela As DataTable
        Dim Empresa As Empresas
        Dim Logo As Image
        Dim Sql As New StringBuilder
        Dim Sub_Titulo As New StringBuilder

        'Carrega a empresa
        Empresa = New Empresas(minhaSESSAO, False, False)

        'filtros restrição
        Sql.Append("select p.codigo, p.descricao, t.descricao as tipo, p.qt_minimo, p.qt_disponivel ")
        Sql.Append("from produtos p, produtos_tipos t ")
        Sql.Append("where p.tipo_produto_id = t.id")

        'filtros
        If Filtros.Estoque > Double.MinValue Then
            Sql.Append(" and p.qt_disponivel")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Estoque", False, False))

            Select Case Filtros.EstoqueOperador
                Case ConsumoTipoOperador.Igual
                    Sql.Append(" = ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MenorIgual
                    Sql.Append(" <= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("menor ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MaiorIgual
                    Sql.Append(" >= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("maior ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
            End Select

            ' The comparison value comes from ValorSQL for the SQL and from AcertaSeparador for
            ' the subtitle, the same pairing as in the flow report.
            Sql.Append(Consultas.ValorSQL(Filtros.Estoque.ToString))
            Sub_Titulo.Append(AcertaSeparador(Filtros.Estoque))
            Sub_Titulo.Append(". ")
        End If

        If Filtros.Preco > Double.MinValue Then
            Sql.Append(" and p.valor_venda")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Preço", False, False))

            Select Case Filtros.PrecoOperador
                Case ConsumoTipoOperador.Igual
                    Sql.Append(" = ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MenorIgual
                    Sql.Append(" <= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("menor ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MaiorIgual
                    Sql.Append(" >= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("maior ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
            End Select

            Sql.Append(Consultas.ValorSQL(Filtros.Preco.ToString))
            Sub_Titulo.Append(AcertaSeparador(Filtros.Preco))
            Sub_Titulo.Append(". ")
        End If

        If Filtros.ProdutoID > 0 Then
            Sql.Append(" and p.id = ")
            Sql.Append(Filtros.ProdutoID.ToString)

            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Produto", True, False))
            Sub_Titulo.Append(":")
            Sub_Titulo.Append(Filtros.ProdutoNome)
            Sub_Titulo.Append(". ")
        End If

        If Filtros.TipoProdutoID > 0 Then
            Sql.Append(" and t.id = ")
            Sql.Append(Filtros.TipoProdutoID.ToString)

            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Produto", True, False))
            Sub_Titulo.Append(":")
            Sub_Titulo.Append(Filtros.TipoProdutoNome)
            Sub_Titulo.Append(". ")
        End If

        If Filtros.SomenteProdutosParaReposicao Then
            Sql.Append(" and p.qt_disponivel < p.qt_minimo")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Somente produtos para reposição", False, False))
            Sub_Titulo.Append(". ")
        End If

        ' Only this ordering is appended, so with no matching Ordenacao value the rows come back
        ' in the database's own order.
        Select Case Filtros.Ordenacao
            Case ConsumoTipoOrdem.Codigo : Sql.Append(" order by p.codigo")
            Case ConsumoTipoOrdem.Descricao : Sql.Append(" order by p.descricao")
        End Select

        'Executa o sql
        Tabela = Consultas.RetornaTabela(Sql.ToString, 0, False)

        'Recupera a logomarca
        Logo = Empresa.RetornaLogo(1)

        'Carrega o resultado
        Rel.DT = Tabela
        Rel.Subtitulo = Sub_Titulo.ToString
        Rel.Logo = Logo

        'Termina
        Return Rel

    End Function

    ''' <summary>
    ''' Lists movements that have a pessoa_id, within an inclusive date range, created by the given
    ''' user, with an optional hour window. Quantities are turned into absolute values and a line
    ''' total is added, so the report shows consumed amounts and their value.
    ''' </summary>
    Function DtRelConsumoRelacaoConsumo(DataIni As Date, DataFim As Date, HoraIni As String, HoraFim As String, UsuarioID As Integer) As stuRELATORIO

        Dim Rel As New stuRELATORIO
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim Tabela As DataTable
        Dim Empresa As Empresas
        Dim Logo As Image
        Dim Sql As New StringBuilder
        Dim Sub_Titulo As New StringBuilder

        'Carrega a empresa
        Empresa = New Empresas(minhaSESSAO, False, False)

        'filtros restrição
        Sql.Append("select c.data, c.hora, c.quantidade, c.valor_unitario, ")
        Sql.Append("p.codigo, p.descricao, t.descricao as tipo ")
        Sql.Append("from produtos_estoque c, produtos p, produtos_tipos t ")
        ' The pessoa_id condition restricts the list to movements linked to a person, leaving out
        ' stock movements without one.
        Sql.Append("where p.tipo_produto_id = t.id and c.produto_id = p.id and c.pessoa_id is not null")
        Sql.Append(" and c.data >= ")
        Sql.Append(Consultas.DataSQL(DataIni))
        Sql.Append(" and c.data <= ")
        Sql.Append(Consultas.DataSQL(DataFim))

        Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("De", False, False))
        Sub_Titulo.Append(" ")
        Sub_Titulo.Append(DataIni.ToString("dd/MM/yyyy"))
        Sub_Titulo.Append(" ")
        Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("até", False, False).ToLower())
        Sub_Titulo.Append(" ")
        Sub_Titulo.Append(DataFim.ToString("dd/MM/yyyy"))
        Sub_Titulo.Append(". ")

        'filtros
        If IsDate(HoraIni) And IsDate(HoraFim) Then
            Sql.Append(" and c.hora >= '")
            Sql.Append(HoraIni)
            Sql.Append("'")
            Sql.Append(" and c.hora <= '")
            Sql.Append(HoraFim)
            Sql.Append("'")

            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Das", False, False))
            Sub_Titulo.Append(" ")
            Sub_Titulo.Append(HoraIni)
            Sub_Titulo.Append(" ")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("às", False, False).ToLower())
            Sub_Titulo.Append(" ")
            Sub_Titulo.Append(HoraFim)
            Sub_Titulo.Append(". ")
        End If

        ' The user condition is added unconditionally. Unlike the other filters there is no "> 0"
        ' check, so every call restricts the rows to one creator id.
        Sql.Append(" and c.criacao_usu_id = ")
        Sql.Append(UsuarioID.ToString)

        ' Here the translation key includes the colon and trailing space, unlike the "Usuário" key
        ' used in the flow report.
        Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Usuário: ", False, False))
        Sub_Titulo.Append((New Usuarios(minhaSESSAO)).RetornaNome(UsuarioID))
        Sub_Titulo.Append(". ")

        Sql.Append(" order by data, hora")

        'Executa o sql
        Tabela = Consultas.RetornaTabela(Sql.ToString, 0, False)

        ' The loaded quantidade column is made writable because each row is overwritten below, and
        ' a new total column is added for the computed line value.
        Tabela.Columns.Add("total", GetType(Double))
        Tabela.Columns("quantidade").ReadOnly = False
        Dim row As DataRow
        For Each row In Tabela.Rows
            ' Movements may carry a negative quantity. Abs turns -2 into 2, and the total then
            ' uses the positive value: 2 at a unit value of 5.5 gives 11.
            row("quantidade") = Math.Abs(CDbl(row("quantidade")))
            row("total") = (CDbl(row("quantidade")) * CDbl(row("valor_unitario")))
        Next

        'Recupera a logomarca
        Logo = Empresa.RetornaLogo(1)

        'Carrega o resultado
        Rel.DT = Tabela
        Rel.Subtitulo = Sub_Titulo.ToString
        Rel.Logo = Logo

        'Termina
        Return Rel

    End Function

    ''' <summary>
    ''' Builds a price list with code, description, type and sale price. It uses the same stock,
    ''' price, product, type and restocking filters as the stock reports. The filter on current
    ''' available stock limits which products are priced, but that stock is not one of the returned
    ''' columns.
    ''' </summary>
    Function DtRelConsumoListaPrecos(Filtros As stuFILTROS_CONSUMO) As stuRELATORIO

        Dim Rel As New stuRELATORIO
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim Tabela As DataTable
        Dim Empresa As Empresas
        Dim Logo As Image
        Dim Sql As New StringBuilder
        Dim Sub_Titulo As New StringBuilder

        'Carrega a empresa
        Empresa = New Empresas(minhaSESSAO, False, False)

        'filtros restrição
        Sql.Append("select p.codigo, p.descricao, t.descricao as tipo, p.valor_venda ")
        Sql.Append("from produtos p, produtos_tipos t ")
        Sql.Append("where p.tipo_produto_id = t.id")

        'filtros
        If Filtros.Estoque > Double.MinValue Then
            Sql.Append(" and p.qt_disponivel")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Estoque", False, False))

            Select Case Filtros.EstoqueOperador
                Case ConsumoTipoOperador.Igual
                    Sql.Append(" = ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MenorIgual
                    Sql.Append(" <= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("menor ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MaiorIgual
                    Sql.Append(" >= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("maior ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
            End Select

            Sql.Append(Consultas.ValorSQL(Filtros.Estoque.ToString))
            Sub_Titulo.Append(AcertaSeparador(Filtros.Estoque))
            Sub_Titulo.Append(". ")
        End If

        If Filtros.Preco > Double.MinValue Then
            Sql.Append(" and p.valor_venda")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Preço", False, False))

            Select Case Filtros.PrecoOperador
                Case ConsumoTipoOperador.Igual
                    Sql.Append(" = ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MenorIgual
                    Sql.Append(" <= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("menor ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
                Case ConsumoTipoOperador.MaiorIgual
                    Sql.Append(" >= ")
                    Sub_Titulo.Append(" ")
                    Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("maior ou igual à", False, False).ToLower())
                    Sub_Titulo.Append(" ")
            End Select

            Sql.Append(Consultas.ValorSQL(Filtros.Preco.ToString))
            Sub_Titulo.Append(AcertaSeparador(Filtros.Preco))
            Sub_Titulo.Append(". ")
        End If

        If Filtros.ProdutoID > 0 Then
            Sql.Append(" and p.id = ")
            Sql.Append(Filtros.ProdutoID.ToString)

            ' Unlike the two stock reports, this translation key carries the colon and space
            ' itself and uses False as its second argument.
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Produto: ", False, False))
            Sub_Titulo.Append(Filtros.ProdutoNome)
            Sub_Titulo.Append(". ")
        End If

        If Filtros.TipoProdutoID > 0 Then
            Sql.Append(" and t.id = ")
            Sql.Append(Filtros.TipoProdutoID.ToString)

            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Tipo de Produto: ", False, False))
            Sub_Titulo.Append(Filtros.TipoProdutoNome)
            Sub_Titulo.Append(". ")
        End If

        If Filtros.SomenteProdutosParaReposicao Then
            Sql.Append(" and p.qt_disponivel < p.qt_minimo")
            Sub_Titulo.Append(minhaSESSAO.TraduzPalavra("Somente produtos para reposição", False, False))
            Sub_Titulo.Append(". ")
        End If

        Select Case Filtros.Ordenacao
            Case ConsumoTipoOrdem.Codigo : Sql.Append(" order by p.codigo")
            Case ConsumoTipoOrdem.Descricao : Sql.Append(" order by p.descricao")
        End Select

        'Executa o sql
        Tabela = Consultas.RetornaTabela(Sql.ToString, 0, False)

        'Recupera a logomarca
        Logo = Empresa.RetornaLogo(1)

        'Carrega o resultado
        Rel.DT = Tabela
        Rel.Subtitulo = Sub_Titulo.ToString
        Rel.Logo = Logo

        'Termina
        Return Rel

    End Function

End Class
