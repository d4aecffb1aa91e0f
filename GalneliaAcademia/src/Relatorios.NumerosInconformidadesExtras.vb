' Builds the data for five listings: number history, classification history, unconfirmed access
' events, extra releases and extra blocks. Each method assembles SQL text in a StringBuilder, runs
' it through Consultas.RetornaTabela and picks a company logo from the first row's empresa_id,
' falling back to 1 when no rows come back. Four functions return a stuRELATORIO, and
' DtRelBloqueiosExtras instead writes the table, subtitle and logo straight into the Stimulsoft
' report it receives. The user's classification and company restrictions from Usuarios narrow the
' rows, and in three methods a selected person skips them. No call order is needed, since each
' method creates its own helpers from minhaSESSAO.
Imports Galnelia.Comum.modPUBLICO
Imports System.Drawing
Imports System.Text

Partial Public Class Relatorios

    ''' <summary>
    ''' Lists the numbers people held in numeros_historico within a date range. TipoData 0 filters
    ''' on the start date, and any other value filters on the end date. The optional person, number
    ''' and IncluirDesligados inputs each add a filter and, for person and number, a subtitle part.
    ''' </summary>
    Function DtRelNumerosUtilizados(ByVal TipoData As Byte, ByVal TipoNumero As Galnelia.Comum.TiposNumero, ByVal DataIni As Date,
        ByVal DataFim As Date, ByVal Pessoa As Object, ByVal PessoaNome As String, ByVal Numero As String,
        ByVal IncluirDesligados As Boolean) As stuRELATORIO
        Dim Cmd As New System.Text.StringBuilder
        Dim Con As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim Texto As New System.Text.StringBuilder
        Dim Usuar As New Galnelia.Comum.Usuarios(minhaSESSAO)
        Dim Empresas As New Empresas(minhaSESSAO, False, False)
        Dim Restricoes As String
        Dim DataCampo As String
        If TipoData = 0 Then
            DataCampo = "h.data_inicio"
        Else
            DataCampo = "h.data_fim"
        End If
        Cmd.Append("select p.nome,")
        Cmd.Append(" case")
        ' The CASE turns tipo_numero 0 and 1 into the labels configured for the session, and any
        ' other value yields NULL. The label text goes straight into a quoted SQL literal.
        Cmd.Append(" when h.tipo_numero = 0 then '" & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") & "'")
        Cmd.Append(" when h.tipo_numero = 1 then '" & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório") & "'")
        Cmd.Append(" end as tipo_numero,")
        Cmd.Append(" h.numero, h.data_inicio, h.hora_inicio, h.data_fim, h.hora_fim, p.empresa_id")
        Cmd.Append(" from numeros_historico h, pessoas p")
        Cmd.Append(" where h.pessoa_id = p.id")
        ' With IncluirDesligados False, people whose estado is 3 are left out. With True, every
        ' estado is kept.
        If IncluirDesligados = False Then
            Cmd.Append(" and p.estado <> ")
            Cmd.Append((3).ToString)
        End If
        'Restrição por data
        Cmd.Append(" and " & DataCampo & " >= " & Con.DataSQL(DataIni))
        ' Both bounds are inclusive, so a record dated exactly DataFim is still listed.
        Cmd.Append(" and " & DataCampo & " <= " & Con.DataSQL(DataFim))
        'Preenche o SubTitulo
        Texto.Append("Período: De ")
        Texto.Append(DataIni.ToString("dd/MM/yyyy"))
        Texto.Append(" até ")
        Texto.Append(DataFim.ToString("dd/MM/yyyy"))
        Texto.Append(". ")
        If Pessoa IsNot Nothing Then
            'Não aplica restrições se uma pessoa foi selecionada
            Cmd.Append(" and h.pessoa_id = ")
            ' The object is converted to Int64 and printed back with the invariant culture, so
            ' only an integer's text reaches the SQL. A value that cannot be converted throws
            ' before any query runs.
            Cmd.Append(Convert.ToInt64(Pessoa, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture))
            Texto.Append("Pessoa = ")
            Texto.Append(PessoaNome)
            Texto.Append(". ")
        Else
            'Restrição por classificação
            Restricoes = Usuar.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            ' A nonzero Length converts to True, so an empty restriction string adds no filter.
            ' The string is appended raw after "in ", so it must already hold the parenthesised
            ' list.
            If Restricoes.Length Then
                Cmd.Append(" and p.classificacao_id in ")
                Cmd.Append(Restricoes)
            End If
            'Restrição por empresa
            Restricoes = Usuar.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If Restricoes.Length Then
                Cmd.Append(" and p.empresa_id in ")
                Cmd.Append(Restricoes)
            End If
        End If
        'Restrição pelo Historico do Numero
        If Numero.Trim <> "" Then
            Cmd.Append(" and h.tipo_numero = ")
            Cmd.Append(CInt(TipoNumero))
            Cmd.Append(" and h.numero = '")
            ' Single quotes are doubled so the value stays inside the SQL string literal. For
            ' example, 12'A becomes '12''A'.
            Cmd.Append(Numero.Replace("'", "''"))
            Cmd.Append("'"c)

            Texto.Append("Número")
            If TipoNumero = Galnelia.Comum.TiposNumero.NIdentificador Then
                Texto.Append(" "c)
                Texto.Append(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório"))
                Texto.Append(" = ")
            Else
                ' The provisional-number label is lower-cased in the subtitle, while the
                ' identifier label keeps its configured case.
                Texto.Append(" " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower & " = ")
            End If
            Texto.Append(Numero)
            Texto.Append(". ")
        End If

        ' Rows are grouped by person name and then listed in chronological order of start.
        Cmd.Append(" order by p.nome, h.data_inicio, h.hora_inicio")

        Dim relato As stuRELATORIO = New stuRELATORIO
        relato.DT = Con.RetornaTabela(Cmd.ToString, 0, False)
        relato.Subtitulo = Texto.ToString

        ' The setting must read exactly "True" (case-sensitive) for the numero column to be passed
        ' to OcultaColuna.
        If minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
            OcultaColuna(relato.DT, "numero")
        End If

        Dim Emp As Integer = 1
        ' Only the first row decides the logo. When the rows span several companies, the company
        ' of the alphabetically first person wins, and with no rows company 1 is used.
        If relato.DT.Rows.Count > 0 Then Emp = CInt(relato.DT.Rows(0).Item("empresa_id"))

        relato.Logo = Empresas.RetornaLogo(Emp)
        Return relato
    End Function

    ''' <summary>
    ''' Lists classification changes from classification_historico within a date range, joined to
    ''' the person and the classification description. Here people with estado 3 are always
    ''' excluded.
    ''' </summary>
    Function DtRelHistoricoClassificacao(ByVal TipoData As Byte, ByVal DataIni As Date,
       ByVal DataFim As Date, ByVal PessoaID As Object, ByVal PessoaNome As String, ByVal ClassificacaoID As Integer, ByVal ClassificacaoNome As String) As stuRELATORIO

        Dim Tab As DataTable
        Dim Emp As Integer
        Dim SBCmd As New System.Text.StringBuilder
        Dim Texto As New System.Text.StringBuilder
        Dim Con As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim Usuar As New Galnelia.Comum.Usuarios(minhaSESSAO)
        Dim Empresas As New Empresas(minhaSESSAO, False, False)
        Dim Restricoes As String
        Dim DataCampo As String
        Dim Img As Image = Nothing

        If TipoData = 0 Then
            DataCampo = "h.data_inicio"
        Else
            DataCampo = "h.data_fim"
        End If

        SBCmd.Append("select p.nome, c.descricao as classificacao, h.data_inicio, h.hora_inicio, h.data_fim, h.hora_fim, p.empresa_id ")
        SBCmd.Append("from pessoas p, classificacoes c, classificacao_historico h ")
        SBCmd.Append("where h.classificacao_id = c.id and h.pessoa_id = p.id and p.estado <> ")
        SBCmd.Append((3).ToString)

        'Restrição por data
        SBCmd.Append(" and " & DataCampo & " >= " & Con.DataSQL(DataIni))
        SBCmd.Append(" and " & DataCampo & " <= " & Con.DataSQL(DataFim))

        'Preenche o SubTitulo
        Texto.Append("Período: De ")
        Texto.Append(DataIni.ToString("dd/MM/yyyy"))
        Texto.Append(" até ")
        Texto.Append(DataFim.ToString("dd/MM/yyyy"))
        Texto.Append(". ")

        If PessoaID IsNot Nothing Then
            'Não aplica restrições se uma pessoa foi selecionada
            SBCmd.Append(" and h.pessoa_id = ")
            SBCmd.Append(Convert.ToInt64(PessoaID, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture))
            Texto.Append("Pessoa = ")
            Texto.Append(PessoaNome)
            Texto.Append(". ")
        Else
            'Restrição por empresa
            Restricoes = Usuar.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            ' IsNullOrEmpty treats both Nothing and "" as no restriction.
            If String.IsNullOrEmpty(Restricoes) = False Then
                SBCmd.Append(" and p.empresa_id in ")
                SBCmd.Append(Restricoes)
            End If
        End If

        ' An explicit ClassificacaoID above zero replaces the user's classification restriction.
        ' It compares the person's p.classificacao_id and adds the name to the subtitle.
        If ClassificacaoID > 0 Then
            SBCmd.Append(" and p.classificacao_id = ")
            SBCmd.Append(ClassificacaoID.ToString)
            Texto.Append("Classificação = ")
            Texto.Append(ClassificacaoNome)
            Texto.Append(". ")
        Else
            ' This branch depends only on ClassificacaoID, so the classification restriction still
            ' applies when a person was selected above.
            Restricoes = Usuar.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            If String.IsNullOrEmpty(Restricoes) = False Then
                SBCmd.Append(" and p.classificacao_id in ")
                SBCmd.Append(Restricoes)
            End If
        End If

        SBCmd.Append(" order by p.nome, h.data_inicio, h.hora_inicio")
        Tab = Con.RetornaTabela(SBCmd.ToString, 0, False)

        Emp = 1
        ' As in the other reports, the first row's empresa_id picks the logo, and 1 is the
        ' fallback for an empty result.
        If Tab.Rows.Count > 0 Then Emp = CInt(Tab.Rows(0).Item("empresa_id"))
        Img = Empresas.RetornaLogo(Emp)

        Dim relato As stuRELATORIO = New stuRELATORIO
        relato.DT = Tab
        relato.Subtitulo = Texto.ToString
        relato.Logo = Img

        Return relato
    End Function

    ''' <summary>
    ''' Lists access events whose confirmado flag is false, between two dates. Optional filters
    ''' cover a time window, a person and a set of equipment. The stored integer hour is turned into
    ''' display text after the query.
    ''' </summary>
    Function DtRelInconformidades(ByVal DataIni As Date, ByVal DataFim As Date, ByVal Pessoa As Object, ByVal PessoaNome As String, ByVal Equips As List(Of String), Optional ByVal HoraInicio As String = "", Optional ByVal HoraFim As String = "") As stuRELATORIO
        Dim Tab As DataTable
        Dim Emp As Integer
        Dim Restricoes As String
        Dim Cmd As New System.Text.StringBuilder
        Dim Con As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim Texto As New System.Text.StringBuilder
        Dim Usuar As New Galnelia.Comum.Usuarios(minhaSESSAO)
        Dim Empresas As New Empresas(minhaSESSAO, False, False)

        ' The equipment column is built as code, then " - ", then description.
        Cmd.Append("select e.codigo + ' - ' + e.descricao as equipamento,")
        Cmd.Append(" p.nome, a.data, ucase(a.hora) as hora,")
        Cmd.Append(" case")
        ' Access types 0, 1 and 2 map to Registro, Entrada and Saída. Any other value gives NULL.
        Cmd.Append(" when a.tipo_acesso = 0 then 'Registro'")
        Cmd.Append(" when a.tipo_acesso = 1 then 'Entrada'")
        Cmd.Append(" when a.tipo_acesso = 2 then 'Saída'")
        Cmd.Append(" end as tipo_acesso,")
        Cmd.Append(" a.descricao, p.empresa_id")
        Cmd.Append(" from pessoas p, equipamentos e, eventos_acessos a")
        ' BooleanSQL renders the false literal for the database in use, which keeps only
        ' unconfirmed events.
        Cmd.Append(" where a.confirmado = " & Con.BooleanSQL(False))
        Cmd.Append(" and a.pessoa_id = p.id")
        Cmd.Append(" and a.equipamento_id = e.id")
        Cmd.Append(" and p.estado <> ")
        Cmd.Append((3).ToString)
        'Restrição por data
        Cmd.Append(" and a.data >= " & Con.DataSQL(DataIni))
        Cmd.Append(" and a.data <= " & Con.DataSQL(DataFim))
        'Preenche o SubTitulo
        Texto.Append("Período: De ")
        Texto.Append(DataIni.ToString("dd/MM/yyyy"))
        Texto.Append(" até ")
        Texto.Append(DataFim.ToString("dd/MM/yyyy"))
        Texto.Append(". ")
        'Restrição por Horário
        If IsDate(HoraInicio) And IsDate(HoraFim) Then
            Cmd.Append(" and a.hora >= ")
            ' a.hora holds an integer (the loop below parses it), so both bounds pass through
            ' Segundos before being compared with it.
            Cmd.Append(Segundos(HoraInicio))
            Cmd.Append(" and a.hora <= ")
            Cmd.Append(Segundos(HoraFim))

            Texto.Append("Horário: De ")
            Texto.Append(HoraInicio)
            Texto.Append(" até ")
            Texto.Append(HoraFim)
            Texto.Append(". ")
        End If
        If Pessoa IsNot Nothing Then
            'Não aplica restrições se uma pessoa foi selecionada
            Cmd.Append(" and a.pessoa_id = ")
            Cmd.Append(Convert.ToInt64(Pessoa, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture))
            Texto.Append("Pessoa = ")
            Texto.Append(PessoaNome)
            Texto.Append(". ")
        Else
            'Restrição por classificação
            Restricoes = Usuar.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            If Restricoes.Length Then
                Cmd.Append(" and p.classificacao_id in ")
                Cmd.Append(Restricoes)
            End If
            'Restrição por empresa
            Restricoes = Usuar.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If Restricoes.Length Then
                Cmd.Append(" and p.empresa_id in ")
                Cmd.Append(Restricoes)
            End If
        End If
        'Restrição por equipamentos
        If Equips.Count > 0 Then
            Dim i As Integer
            Cmd.Append(" and a.equipamento_id in (")
            For i = 0 To Equips.Count - 1
                Cmd.Append(Long.Parse(Equips(i), Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture))
                ' The comma is written after every item except the last, which keeps the list well
                ' formed.
                If i < Equips.Count - 1 Then Cmd.Append(", ")
            Next
            Cmd.Append(")"c)
        End If

        ' Sorting uses the stored integer hour, before the loop below rewrites it as text.
        Cmd.Append(" order by e.codigo, a.data, a.hora")
        Tab = Con.RetornaTabela(Cmd.ToString, 0, False)

        'Converte a hora
        Tab.Columns("hora").ReadOnly = False
        ' The column is made writable first so each row's value can be replaced. Integer.Parse
        ' throws if a row's hour is not integer text.
        For Each Linha As DataRow In Tab.Rows
            Linha("hora") = HoraSegundos(Integer.Parse(Linha("hora").ToString))
        Next

        Emp = 1
        If Tab.Rows.Count > 0 Then Emp = CInt(Tab.Rows(0).Item("empresa_id"))

        Dim relato As stuRELATORIO = New stuRELATORIO
        relato.DT = Tab
        relato.Subtitulo = Texto.ToString
        relato.Logo = Empresas.RetornaLogo(Emp)

        Return relato
    End Function

    ''' <summary>
    ''' Lists extra releases, joined to the person and the classification. The filters are an
    ''' optional date range, classification, person and class (turma). The company restriction is
    ''' applied even when a person is given. No subtitle is set.
    ''' </summary>
    Function DtRelLiberacoesExtras(ByVal DataInicial As Date, ByVal DataFinal As Date, ByVal TData As TipoDataLiberacoesExtras, ByVal ClassificacaoID As Integer, ByVal PessoaID As Integer, ByVal TurmaID As Integer) As stuRELATORIO
        Dim Retorno As New stuRELATORIO
        Dim SBCMD As New StringBuilder
        Dim Tab As New DataTable
        Dim Emp As Integer
        Dim Con As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim Usuar As New Galnelia.Comum.Usuarios(minhaSESSAO)
        Dim Empresas As New Empresas(minhaSESSAO, False, False)
        Dim Restricoes As String
        With SBCMD
            .Append("SELECT liberacoes_extras.data_inicio, liberacoes_extras.data_fim, ")
            .Append("liberacoes_extras.hora_inicio, liberacoes_extras.hora_fim, pessoas.n_identificador, ")
            .Append("pessoas.nome, classificacoes.descricao AS classificacao, pessoas.empresa_id ")
            .Append("FROM liberacoes_extras, pessoas, classificacoes ")
            ' pessoas_turmas joins the FROM list only together with the two join conditions below.
            ' Without them, every release row would pair with every pessoas_turmas row.
            If TurmaID > 0 Then .Append(", pessoas_turmas ")
            .Append("WHERE liberacoes_extras.pessoa_id = pessoas.id AND pessoas.classificacao_id = classificacoes.id ")
            .Append("AND pessoas.estado <> ")
            .Append((3).ToString)
            If TurmaID > 0 Then
                SBCMD.Append(" and pessoas_turmas.pessoa_id = pessoas.id ")
                SBCMD.Append(" and pessoas_turmas.turma_id = ")
                SBCMD.Append(TurmaID.ToString)
                SBCMD.Append(" ")
            End If
            ' A Date left as Nothing equals Date.MinValue, so the date filter applies only when
            ' both bounds were supplied. BETWEEN includes both ends.
            If DataInicial <> Nothing And DataFinal <> Nothing Then
                .Append(" AND ")
                If TData = TipoDataLiberacoesExtras.DataInicial Then
                    .Append("liberacoes_extras.data_inicio")
                Else
                    .Append("liberacoes_extras.data_fim")
                End If
                .Append(" BETWEEN ")
                .Append(Con.DataSQL(DataInicial))
                .Append(" AND ")
                .Append(Con.DataSQL(DataFinal))
            End If
            Restricoes = Usuar.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If String.IsNullOrEmpty(Restricoes) = False Then
                SBCMD.Append(" and pessoas.empresa_id in ")
                SBCMD.Append(Restricoes)
            End If
            ' A positive ClassificacaoID replaces the user's classification restriction, and zero
            ' or less falls back to it.
            If ClassificacaoID > 0 Then
                .Append(" AND pessoas.classificacao_id = ")
                .Append(ClassificacaoID)
            Else
                Restricoes = Usuar.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
                If Restricoes.Length Then
                    SBCMD.Append(" and pessoas.classificacao_id in ")
                    SBCMD.Append(Restricoes)
                End If
            End If
            ' The person filter is added on top of the company and classification restrictions,
            ' not instead of them.
            If PessoaID > 0 Then
                .Append(" AND pessoas.id = ")
                .Append(PessoaID)
            End If
            Restricoes = Usuar.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If Restricoes.Length Then
                SBCMD.Append(" and pessoas.empresa_id in ")
                SBCMD.Append(Restricoes)
            End If
        End With
        Tab = Con.RetornaTabela(SBCMD.ToString, 0, False)
        ' The n_identificador column goes to OcultaColuna only when the setting reads exactly
        ' "True".
        If minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
            OcultaColuna(Tab, "n_identificador")
        End If
        Emp = 1
        If Tab.Rows.Count > 0 Then Emp = CInt(Tab.Rows(0).Item("empresa_id"))
        Retorno.DT = Tab
        Retorno.Logo = Empresas.RetornaLogo(Emp)
        Return Retorno
    End Function

    ''' <summary>
    ''' Fills the caller's Stimulsoft report in place with the extra-blocks table, the subtitle
    ''' variable and the logo variable. In Vencimento mode it first reshapes the layout, because
    ''' that mode shows a single date.
    ''' </summary>
    Sub DtRelBloqueiosExtras(ByVal TData As TipoDataBloqueiosExtras, ByVal DataInicial As Date, ByVal DataFinal As Date, ByVal ClassificacaoNome As String, ByVal ClassificacaoID As Integer, ByVal PessoaNome As String, ByVal PessoaID As Integer, ByRef report As Stimulsoft.Report.StiReport, ByVal TurmaID As Integer)
        ' == RELATORIO BLOQUEIOS EXTRAS ============================================================================= '
        Dim Tab As DataTable
        Dim Emp As Integer
        Dim SBCmd As New System.Text.StringBuilder
        Dim Texto As New System.Text.StringBuilder
        Dim Con As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim Usuar As New Galnelia.Comum.Usuarios(minhaSESSAO)
        Dim Empresas As New Empresas(minhaSESSAO, False, False)
        Dim Restricoes As String
        If TData = TipoDataBloqueiosExtras.Vencimento Then
            With report
                ' The components are looked up by name across the report, not per page, so each
                ' pass touches the same controls.
                For Each P As Stimulsoft.Report.Components.StiPage In .Pages
                    Dim Lbl1 As Stimulsoft.Report.Components.StiText = CType(.GetComponents()("lblNOME"), Stimulsoft.Report.Components.StiText)
                    Dim Lbl2 As Stimulsoft.Report.Components.StiText = CType(.GetComponents()("lblFIM"), Stimulsoft.Report.Components.StiText)
                    Dim lbl3 As Stimulsoft.Report.Components.StiText = CType(.GetComponents()("lblINICIO"), Stimulsoft.Report.Components.StiText)
                    Dim txt1 As Stimulsoft.Report.Components.StiText = CType(.GetComponents()("txtNOME"), Stimulsoft.Report.Components.StiText)
                    Dim txt2 As Stimulsoft.Report.Components.StiText = CType(.GetComponents()("txtDATA"), Stimulsoft.Report.Components.StiText)
                    Dim txt3 As Stimulsoft.Report.Components.StiText = CType(.GetComponents()("txtHORA"), Stimulsoft.Report.Components.StiText)
                    Dim txt4 As Stimulsoft.Report.Components.StiText = CType(.GetComponents()("txtSEP"), Stimulsoft.Report.Components.StiText)
                    ' The start-date label is retitled with the translated word for the due date.
                    lbl3.Text = minhaSESSAO.TraduzPalavra("Vencimento", False, False)
                    '==  Label Nome
                    Lbl1.Left = Lbl2.Left
                    txt1.Left = Lbl2.Left
                    ' On the first pass the name label absorbs lblFIM's width, for example 2 + 1.5
                    ' = 3.5. Because lblFIM's width is then set to 0, later passes add nothing.
                    Lbl1.Width = Lbl1.Width + Lbl2.Width
                    ' Zero widths hide the time, date and separator text fields, so the end-date
                    ' column disappears.
                    txt3.Width = 0
                    txt2.Width = 0
                    Lbl2.Width = 0
                    txt4.Width = 0
                Next
            End With
        End If

        With SBCmd
            .Append("select be.data_inicio, be.data_fim, ")
            .Append("be.hora_inicio, be.hora_fim, p.n_identificador, ")
            .Append("p.nome, c.descricao as classificacao, p.empresa_id ")
            .Append("from bloqueios_extras be, pessoas p, classificacoes c ")
            ' The pt table is added only with its join conditions below, otherwise rows would
            ' multiply.
            If TurmaID > 0 Then .Append(", pessoas_turmas pt ")
            .Append("where be.pessoa_id = p.id and p.classificacao_id = c.id ")
            .Append("and p.estado <> ")
            .Append((3).ToString)
            If TurmaID > 0 Then
                SBCmd.Append(" and pt.pessoa_id = p.id ")
                SBCmd.Append(" and pt.turma_id = ")
                SBCmd.Append(TurmaID.ToString)
                SBCmd.Append(" ")
            End If
        End With

        With SBCmd
            ' Vencimento mode selects blocks with tipo 1 and filters on their start date. The
            ' other modes select tipo 0 and filter on the start or end date, according to TData.
            If TData = TipoDataBloqueiosExtras.Vencimento Then
                .Append(" and be.tipo = 1 and be.data_inicio between ")
                .Append(Con.DataSQL(DataInicial))
                .Append(" and ")
                .Append(Con.DataSQL(DataFinal))
                Texto.Append(minhaSESSAO.TraduzPalavra("Vencimento", False, False))
            Else
                .Append(" and be.tipo = 0 and ")
                If TData = TipoDataBloqueiosExtras.DataInicial Then
                    .Append("be.data_inicio")
                    Texto.Append(minhaSESSAO.TraduzPalavra("Data Inicial", False, False))
                Else
                    .Append("be.data_fim")
                    Texto.Append(minhaSESSAO.TraduzPalavra("Data Final", False, False))
                End If
                .Append(" between ")
                .Append(Con.DataSQL(DataInicial))
                .Append(" and ")
                .Append(Con.DataSQL(DataFinal))
            End If
            'Preenche o SubTitulo
            Texto.Append(" ")
            Texto.Append(minhaSESSAO.TraduzPalavra("entre", False, False).ToLower)
            Texto.Append(" ")
            Texto.Append(DataInicial.ToString("dd/MM/yyyy"))
            Texto.Append(" ")
            Texto.Append(minhaSESSAO.TraduzPalavra("e", False, False).ToLower)
            Texto.Append(" ")
            Texto.Append(DataFinal.ToString("dd/MM/yyyy"))
            Texto.Append(". ")
            ' A positive ClassificacaoID is used directly and named in the subtitle. Otherwise the
            ' user's classification restriction applies.
            If ClassificacaoID > 0 Then
                .Append(" and p.classificacao_id = ")
                .Append(ClassificacaoID)
                Texto.Append(minhaSESSAO.TraduzPalavra("Classificação", False, False))
                Texto.Append(": ")
                Texto.Append(ClassificacaoNome)
                Texto.Append(". ")
            Else
                Restricoes = Usuar.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
                If Restricoes.Length Then
                    SBCmd.Append(" and p.classificacao_id in ")
                    SBCmd.Append(Restricoes)
                End If
            End If
            If TurmaID > 0 Then
                ' The class name is read only to fill the subtitle. TurmaID is an Integer, so its
                ' text is plain digits.
                Dim DT = Con.RetornaTabela("select nome from turmas where id = " & TurmaID.ToString(), 0, False)
                Texto.Append("Turma")
                Texto.Append(": ")
                Texto.Append(DT.Rows(0).Item(0).ToString)
                Texto.Append(". ")
            End If
            If PessoaID > 0 Then
                .Append(" and p.id = ")
                .Append(PessoaID)
                Texto.Append(minhaSESSAO.TraduzPalavra("Pessoa", False, False))
                Texto.Append(": ")
                Texto.Append(PessoaNome)
                Texto.Append(". ")
            End If
            ' The company restriction is appended whatever the other filters are, even when a
            ' person is chosen.
            Restricoes = Usuar.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If Restricoes.Length Then
                SBCmd.Append(" and p.empresa_id in ")
                SBCmd.Append(Restricoes)
            End If
        End With
        Tab = Con.RetornaTabela(SBCmd.ToString, 0, False)
        If minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
            OcultaColuna(Tab, "n_identificador")
        End If
        Emp = 1
        If Tab.Rows.Count > 0 Then Emp = CInt(Tab.Rows(0).Item("empresa_id"))
        With report
            ' The table is registered under "datatable" before the first dictionary source is
            ' renamed and aliased to match. Synchronize then runs after both, so the template's
            ' bands bind to the new table's columns.
            .RegData("datatable", Tab)
            .Dictionary.DataSources(0).Name = "datatable"
            .Dictionary.DataSources(0).Alias = "datatable"
            .Dictionary.Synchronize()
            ' The template must define the SubTitulo and LogoEmpresa variables, because they are
            ' set by name.
            .Dictionary.Variables("SubTitulo").Value = Texto.ToString
            .Dictionary.Variables("LogoEmpresa").ValueObject = Empresas.RetornaLogo(Emp)
        End With
    End Sub

End Class
