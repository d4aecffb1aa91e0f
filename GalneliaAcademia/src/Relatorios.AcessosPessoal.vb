' Builds the personal access report: one query over confirmed access events with person, company
' and classification data, narrowed by the caller's filters and by the logged-in user's
' restrictions. When asked, DtAcessosPessoal adds rows with hora -1 for people and days without
' events. It can also keep only the first and last event of each person per day. The returned
' stuRELATORIO pairs the rows with a company logo. DtAcessosPessoalRelPresenca reshapes that table
' into a presence grid of up to four times per row, with daily totals and running per-person
' totals.
Option Strict OFF
Option Explicit ON

Imports System.Text
Imports Galnelia.Comum
Imports System.Data.OleDb
Imports Galnelia.Comum.BANCOS

Partial Public Class Relatorios

    ''' <summary>
    ''' The logo comes from the empresa_id of the first resulting row, not from the EmpresaID
    ''' argument, which is reused as a local at the end.
    ''' </summary>
    Public Function DtAcessosPessoal(ByVal DataInicio As Date, _
                               ByVal DataFim As Date, _
                      Optional ByVal PessoaID As Integer = 0, _
                      Optional ByVal HoraInicio As String = "", _
                      Optional ByVal HoraFim As String = "", _
                      Optional ByVal FiltroTipoAcesso As Integer = 0, _
                      Optional ByVal FiltroSentido As Integer = 0, _
                      Optional ByVal Equipamentos As String = "", _
                      Optional ByVal CamposAdicionais As Boolean = False, _
                      Optional ByVal EmpresaID As Integer = 0, _
                           Optional ByVal ClassificacaoID As Integer = 0, _
                           Optional ByVal Filtro1ID As Integer = 0, _
                           Optional ByVal Filtro2ID As Integer = 0, _
                           Optional ByVal Filtro3ID As Integer = 0, _
                           Optional ByVal Filtro4ID As Integer = 0, _
                           Optional ByVal Filtro5ID As Integer = 0, _
                           Optional ByVal FuncaoID As Integer = 0, _
                           Optional ByVal SomentePrimeiraEUltima As Boolean = False, _
                           Optional ByVal Periferico As TiposPerifericos = TiposPerifericos.Todos, _
                                      Optional ByVal MostrarDiasEmBranco As Boolean = False) As stuRELATORIO

        ' FiltroTipoAcesso - 0=Todos 1=somente acesso negado 2=somente acesso não negado

        Dim addRegANT As DataRow

        Dim stuRET As New stuRELATORIO
        Dim DT As DataTable
        Dim SQL As New Text.StringBuilder
        Dim objCons As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim objUsuarios As New Galnelia.Comum.Usuarios(minhaSESSAO)
        Dim ID As Integer
        Dim ComandoSQL As String
        Dim DTPESSOAS As DataTable
        Dim objEMPRESA As Empresas
        Dim IDC As Integer
        Dim Pessoa As Pessoas
        Dim stuPESSOA As Pessoas.stuPESSOA

        objEMPRESA = New Empresas(minhaSESSAO, False, False)

        ' Seleciona os tipos de acessos do período
        SQL.Append("SELECT eventos_acessos.id, eventos_acessos.data, eventos_acessos.hora,  ")
        SQL.Append("equipamentos.descricao as nome_equipamento, eventos_acessos.tipo_acesso, ")
        SQL.Append("eventos_acessos.negado, eventos_acessos.descricao,  ")
        SQL.Append("pessoa_id, pessoas.empresa_id ")
        ' The extra columns and the joins to empresas and classificacoes are added under the same
        ' flag. The FROM list and the WHERE join conditions must stay in step, or the query
        ' becomes a cross product.
        If CamposAdicionais Then
            SQL.Append(", n_folha, pessoas.nome, pessoas.n_identificador, pessoas.rg, pessoas.telefone, ")
            SQL.Append("empresas.nome as empresa, classificacoes.descricao as classificacao ")
        End If
        SQL.Append("FROM eventos_acessos, equipamentos, pessoas ")
        If CamposAdicionais Then
            SQL.Append(", empresas, classificacoes ")
        End If
        SQL.Append("WHERE eventos_acessos.equipamento_id = equipamentos.id ")
        SQL.Append("AND eventos_acessos.confirmado = " & objCons.BooleanSQL(True))

        ' People with estado 3 are left out here and again in the list of people without events.
        SQL.Append(" AND pessoas.id = eventos_acessos.pessoa_id and pessoas.estado <> " & 3)

        If CamposAdicionais Then
            SQL.Append(" AND pessoas.empresa_id = empresas.id ")
            SQL.Append(" AND pessoas.classificacao_id = classificacoes.id ")
        End If

        ' BETWEEN includes both ends, so an event on DataFim is included.
        SQL.Append(" AND (eventos_acessos.data between " & objCons.DataSQL(DataInicio))
        SQL.Append(" AND " & objCons.DataSQL(DataFim) & ") ")

        If PessoaID <> 0 Then
            SQL.Append(" AND eventos_acessos.pessoa_id = " & PessoaID)
        End If

        ' Both times must parse. If either does not, no time window is applied. The times are
        ' converted with Segundos so they compare in the same units as the stored hora.
        If IsDate(HoraInicio) And IsDate(HoraFim) Then
            SQL.Append(" and eventos_acessos.hora >= " & Segundos(HoraInicio))
            SQL.Append(" and eventos_acessos.hora <= " & Segundos(HoraFim))
        End If

        ' The free-text equipment list is reduced to integers before it is spliced into the query.
        If Equipamentos.Length <> 0 Then
            SQL.Append(" and eventos_acessos.equipamento_id in (")
            SQL.Append(ListaNumericaSegura(Equipamentos))
            SQL.Append(")")
        End If

        ' Zero or negative IDs mean "no filter" for company, classification, the five filters and
        ' the function.
        If EmpresaID > 0 Then
            SQL.Append(" and pessoas.empresa_id = " & EmpresaID)
        End If

        If ClassificacaoID > 0 Then
            SQL.Append(" and pessoas.classificacao_id = " & ClassificacaoID)
        End If

        If Filtro1ID > 0 Then
            SQL.Append(" and pessoas.filtro1_id = " & Filtro1ID)
        End If

        If Filtro2ID > 0 Then
            SQL.Append(" and pessoas.filtro2_id = " & Filtro2ID)
        End If

        If Filtro3ID > 0 Then
            SQL.Append(" and pessoas.filtro3_id = " & Filtro3ID)
        End If

        If Filtro4ID > 0 Then
            SQL.Append(" and pessoas.filtro4_id = " & Filtro4ID)
        End If

        If Filtro5ID > 0 Then
            SQL.Append(" and pessoas.filtro5_id = " & Filtro5ID)
        End If

        If FuncaoID > 0 Then
            SQL.Append(" and eventos_acessos.funcao_equipamento_id = " & FuncaoID.ToString)
        End If

        Select Case FiltroTipoAcesso
            Case 1 ' Negados
                SQL.Append(" and eventos_acessos.negado = " & objCons.BooleanSQL(True))
            Case 2 ' Autorizados
                SQL.Append(" and eventos_acessos.negado = " & objCons.BooleanSQL(False))
        End Select

        ' The menu values differ from the stored codes: 3 (others) selects tipo_acesso 0. Zero, or
        ' anything above 3, leaves direction unfiltered.
        Select Case FiltroSentido
            Case 1 ' Entrada
                SQL.Append(" and eventos_acessos.tipo_acesso = " & 1)
            Case 2 ' Saída
                SQL.Append(" and eventos_acessos.tipo_acesso = " & 2)
            Case 3 ' Outros
                SQL.Append(" and eventos_acessos.tipo_acesso = " & 0)
        End Select

        If Periferico <> TiposPerifericos.Todos Then
            SQL.Append(" and eventos_acessos.periferico = " & CByte(Periferico).ToString)
        End If


        ' Each user restriction is appended right after "in", so the returned text carries its own
        ' parentheses. It applies only when the caller gave no explicit value for that filter, so
        ' an explicit ClassificacaoID, EmpresaID or equipment list replaces the restriction
        ' instead of being intersected with it.
        ComandoSQL = objUsuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)

        If (ComandoSQL.Length <> 0) And (ClassificacaoID = 0) Then
            SQL.Append(" and pessoas.classificacao_id in " & ComandoSQL)
        End If

        ComandoSQL = objUsuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)

        If (ComandoSQL.Length <> 0) And (EmpresaID = 0) Then
            SQL.Append(" and pessoas.empresa_id in " & ComandoSQL)
        End If

        ComandoSQL = objUsuarios.RetornaRestricoesEquipamentos(minhaSESSAO.DadosUsuario.ID)

        If (ComandoSQL.Length <> 0) And (Equipamentos.Length = 0) Then
            SQL.Append(" and eventos_acessos.equipamento_id in " & ComandoSQL)
        End If

        SQL.Append(" ORDER BY ")

        ' Ordering by person first is what lets the first/last pass below find each person-day
        ' group as one contiguous run.
        If SomentePrimeiraEUltima Then
            SQL.Append(" eventos_acessos.pessoa_id, ")
        End If

        SQL.Append(" eventos_acessos.data, eventos_acessos.hora")

        ' These start values differ from any real row, so the first row always opens a new group.
        Dim ultimaPessoa As Integer = 0
        Dim ultimaData As Date = New Date(1900, 1, 1)
        Dim UltimoAddAntRegPessoa As DataRow
        Dim DTTMP As New DataTable

        UltimoAddAntRegPessoa = Nothing

        ' Carrega dados dos acessos
        DT = objCons.RetornaTabela(SQL.ToString, 0, False)

        ' Processa a lista de pessoas para encontrar os dias de ausencia
        If MostrarDiasEmBranco Then

            Dim Dias As Integer
            Dim DiasEmBranco As New DataTable
            Dim dRow As DataRow
            Dim Contador As Integer

            DiasEmBranco.Columns.Add("data", GetType(Date))

            ' Gera a lista de dias
            For Dias = 0 To (DataFim - DataInicio).TotalDays
                dRow = DiasEmBranco.NewRow
                dRow.Item("data") = DataInicio.AddDays(Dias)
                DiasEmBranco.Rows.Add(dRow)
            Next

            ' Gera a lista de todas as pessoas no período não selecionado
            If (PessoaID = 0) Or (DT.Rows.Count = 0) Then

                Dim ConsultaPessoas As New Galnelia.Comum.Consultas(minhaSESSAO)
                Dim DTListaPessoas As DataTable

                SQL.Length = 0

                SQL.Append("select ")
                SQL.Append("	p.id, p.nome, p.empresa_id, c.descricao as classificacao, e.nome as empresa, p.rg, p.telefone,  ")
                SQL.Append("   p.n_folha, p.n_identificador ")
                SQL.Append("from ")
                SQL.Append("	pessoas p, classificacoes c, empresas e ")
                SQL.Append("where ")
                SQL.Append("	p.estado <> " & 3)
                SQL.Append("	and p.classificacao_id = c.id and e.id = p.empresa_id ")

                ' Já sabemos que terá pelo menos um registro caso a pessoa não tenha marcação
                If DT.Rows.Count > 0 Then
                    SQL.Append("   and p.id not in(")
                    For Contador = 0 To DT.Rows.Count - 1
                        If Contador > 0 Then SQL.Append(", ")
                        SQL.Append(DT.Rows(Contador).Item("pessoa_id"))
                    Next
                    SQL.Append(")")
                ElseIf PessoaID > 0 Then
                    SQL.Append("   and p.id = " & PessoaID)

                End If

                ' verifica restrições do usuário de classificação - empresa.
                If EmpresaID > 0 Then
                    SQL.Append(" and p.empresa_id = " & EmpresaID)
                Else
                    ComandoSQL = objUsuarios.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)

                    If ComandoSQL <> "" Then
                        SQL.Append(" and p.empresa_id in " & ComandoSQL)
                    End If
                End If
                If ClassificacaoID > 0 Then
                    SQL.Append(" and p.classificacao_id = " & ClassificacaoID)
                Else
                    ComandoSQL = objUsuarios.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
                    If ComandoSQL <> "" Then
                        SQL.Append(" and p.classificacao_id in " & ComandoSQL)
                    End If
                End If

                DTListaPessoas = ConsultaPessoas.RetornaTabela(SQL.ToString, 0, False)

                Contador = 0 ' Quantidade de pessoas adicionadas

                For Each rowPessoa As DataRow In DTListaPessoas.Rows

                    ' Placeholder rows are dated DataInicio with hora -1. Because they exist in
                    ' DT, TemRegistroNoDia later counts the first day as covered. The name and
                    ' document columns written here exist in DT only when CamposAdicionais added
                    ' them to the SELECT.
                    Dim rowNova As DataRow = DT.NewRow
                    rowNova.Item("id") = 0
                    rowNova.Item("data") = DataInicio
                    rowNova.Item("hora") = -1
                    rowNova.Item("tipo_acesso") = 0
                    rowNova.Item("negado") = False
                    rowNova.Item("pessoa_id") = rowPessoa.Item("id")
                    rowNova.Item("nome") = rowPessoa.Item("nome")
                    rowNova.Item("empresa_id") = rowPessoa.Item("empresa_id")
                    rowNova.Item("classificacao") = rowPessoa.Item("classificacao")
                    rowNova.Item("empresa") = rowPessoa.Item("empresa")
                    rowNova.Item("rg") = rowPessoa.Item("rg")
                    rowNova.Item("telefone") = rowPessoa.Item("telefone")
                    rowNova.Item("n_folha") = rowPessoa.Item("n_folha")
                    rowNova.Item("n_identificador") = rowPessoa.Item("n_identificador")
                    Contador += 1
                    DT.Rows.Add(rowNova)

                Next

            End If

            'informacoes sobre a pessoa
            Pessoa = New Pessoas(minhaSESSAO)
            stuPESSOA = Nothing

            'contadores
            IDC = 0

            'adiciona as datas que não contém registros
            DTPESSOAS = DT.Copy

            ' The loop walks a snapshot copy, so rows added to DT inside it are not revisited.
            ' Days are checked against DT itself, though, so a person whose rows are not
            ' contiguous is not given the same blank day twice.
            For rCont As Integer = 0 To DTPESSOAS.Rows.Count - 1

                If (IDC <> CInt(DTPESSOAS.Rows(rCont).Item("pessoa_id"))) Then

                    IDC = CInt(DTPESSOAS.Rows(rCont).Item("pessoa_id"))

                    ' Lookups happen once per change of pessoa_id. The filler rows below take
                    ' their name, company, classification and numbers from stuPESSOA.
                    Pessoa.LocalizarPessoa(IDC, stuPESSOA)

                    For dCont As Integer = 0 To DiasEmBranco.Rows.Count - 1

                        ' A filler row with hora -1 is added for each day in the range on which
                        ' this person has no row at all.
                        If TemRegistroNoDia(DT, IDC, DataInicio.AddDays(dCont)) = False Then

                            addRegANT = DT.NewRow
                            addRegANT.Item("data") = DataInicio.AddDays(dCont)
                            addRegANT.Item("hora") = -1
                            addRegANT.Item("tipo_acesso") = 0
                            addRegANT.Item("negado") = False
                            addRegANT.Item("nome") = stuPESSOA.Nome
                            addRegANT.Item("pessoa_id") = IDC
                            addRegANT.Item("empresa_id") = stuPESSOA.EmpresaID

                            Dim objClassificacao As New Galnelia.Comum.Classificacoes(minhaSESSAO)
                            addRegANT.Item("classificacao") = objClassificacao.RetornaDescricao(stuPESSOA.ClassificacaoID)

                            addRegANT.Item("n_folha") = stuPESSOA.NFolha
                            addRegANT.Item("n_identificador") = stuPESSOA.NIdentificador

                            Dim objEmpresaNome As New Empresas(minhaSESSAO, False, False)
                            addRegANT.Item("empresa") = objEmpresaNome.RetornaNome(stuPESSOA.EmpresaID)

                            ' This overwrites the 0 set above with the tipo_acesso of the row that
                            ' triggered this person.
                            addRegANT.Item("tipo_acesso") = DTPESSOAS.Rows(rCont).Item("tipo_acesso")

                            addRegANT.Item("id") = 0
                            DT.Rows.Add(addRegANT)

                        End If

                    Next

                End If

            Next

            DiasEmBranco.Dispose()

            ' TemRegistroNoDia left a row filter on DT's default view. It must be cleared before
            ' ToTable, or most rows would be lost. The sort repeats the SQL order so filler rows
            ' fall into place, with hora -1 first within its day.
            DT.DefaultView.RowFilter = ""
            If SomentePrimeiraEUltima Then
                DT.DefaultView.Sort = "pessoa_id, data, hora"
            Else
                DT.DefaultView.Sort = "data, hora"
            End If
            DT = DT.DefaultView.ToTable

        End If

        With DT

            ' The new columns are added before Clone, so DTTMP inherits them.
            .Columns.Add("hora_c")
            .Columns.Add("duracao")

            If SomentePrimeiraEUltima Then
                DTTMP = DT.Clone
            End If

            For ID = 0 To .Rows.Count - 1

                .Rows(ID).Item("hora_c") = HoraSegundos(.Rows(ID).Item("hora"))

                If SomentePrimeiraEUltima Then

                    ' A group is one person on one date. Its first row is copied at once, and the
                    ' last row seen is held back until the group ends. For example, A 08:00, A
                    ' 12:00, A 18:00, B 09:00 yields A 08:00, A 18:00, B 09:00, and a group with a
                    ' single row yields just that row.
                    If ultimaPessoa <> CInt(.Rows(ID).Item("pessoa_id")) Or ultimaData <> CDate(.Rows(ID).Item("data")) Then

                        If UltimoAddAntRegPessoa IsNot Nothing Then
                            DTTMP.Rows.Add(UltimoAddAntRegPessoa.ItemArray)
                        End If

                        DTTMP.Rows.Add(.Rows(ID).ItemArray)
                        ultimaPessoa = .Rows(ID).Item("pessoa_id")
                        ultimaData = .Rows(ID).Item("data")
                        UltimoAddAntRegPessoa = Nothing

                    Else
                        ' This row replaces the held row, so only the latest one survives to be
                        ' copied when the group changes.
                        UltimoAddAntRegPessoa = .Rows(ID)
                    End If

                End If

            Next

        End With

        If SomentePrimeiraEUltima Then
            ' The final group's held last row is flushed here, since no later group change will do
            ' it.
            If UltimoAddAntRegPessoa IsNot Nothing Then
                DTTMP.Rows.Add(UltimoAddAntRegPessoa.ItemArray)
            End If
            DT.Dispose()
            DT = DTTMP
        End If

        If CamposAdicionais Then
            ' The identifier column is masked only when it was selected, because it exists only
            ' with CamposAdicionais.
            If minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
                OcultaColuna(DT, "n_identificador")
            End If
        End If

        ' With an empty result, company 1 is used for the logo.
        If DT.Rows.Count > 0 Then
            EmpresaID = CInt(DT.Rows(0).Item("empresa_id"))
        Else
            EmpresaID = 1
        End If

        'coloca a coluna da empresa por ultimo
        DT.Columns("empresa_id").SetOrdinal(DT.Columns.Count - 1)

        stuRET.Logo = objEMPRESA.RetornaLogo(EmpresaID)
        stuRET.DT = DT

        Return stuRET

    End Function

    ''' <summary>
    ''' Splits on commas and keeps only items that parse as whole numbers, re-joined with ", ". For
    ''' example, "3, x,7" becomes "3, 7".
    ''' </summary>
    Private Function ListaNumericaSegura(ByVal Lista As String) As String

        Dim Itens As New List(Of String)
        Dim Valor As Long

        For Each Item As String In Lista.Split(","c)
            If Long.TryParse(Item.Trim, Valor) Then
                Itens.Add(Valor.ToString)
            End If
        Next

        Return String.Join(", ", Itens)

    End Function

    Private Function TemRegistroNoDia(ByVal xDT As DataTable, ByVal PessoaID As Integer, ByVal Data As Date) As Boolean

        Dim DV As DataView

        DV = xDT.DefaultView

        ' The filter is left applied on the table's default view, which callers must clear before
        ' using that view again. The date is written as dd/MM/yyyy inside the filter expression.
        DV.RowFilter = "pessoa_id = " & PessoaID & " and data = '" & Data.ToString("dd/MM/yyyy") & "'"

        Return xDT.DefaultView.Count > 0

    End Function

    ''' <summary>
    ''' This runs DtAcessosPessoal with the same arguments and reshapes its table. It always
    ''' asks for the name and document columns, which the reshaping reads, whatever CamposAdicionais says.
    ''' </summary>
    Public Function DtAcessosPessoalRelPresenca(ByVal DataInicio As Date,
                             ByVal DataFim As Date,
                    Optional ByVal PessoaID As Integer = 0,
                    Optional ByVal HoraInicio As String = "",
                    Optional ByVal HoraFim As String = "",
                    Optional ByVal FiltroTipoAcesso As Integer = 0,
                    Optional ByVal FiltroSentido As Integer = 0,
                    Optional ByVal Equipamentos As String = "",
                    Optional ByVal CamposAdicionais As Boolean = False,
                    Optional ByVal EmpresaID As Integer = 0,
                    Optional ByVal ClassificacaoID As Integer = 0,
                    Optional ByVal Filtro1ID As Integer = 0,
                    Optional ByVal Filtro2ID As Integer = 0,
                    Optional ByVal Filtro3ID As Integer = 0,
                    Optional ByVal Filtro4ID As Integer = 0,
                    Optional ByVal Filtro5ID As Integer = 0,
                    Optional ByVal FuncaoID As Integer = 0,
                    Optional ByVal SomentePrimeiraEUltima As Boolean = False,
                    Optional ByVal Periferico As TiposPerifericos = TiposPerifericos.Todos,
                    Optional ByVal MostrarEmBranco As Boolean = False) As stuRELATORIO

        ' MostrarEmBranco is passed as MostrarDiasEmBranco. The reshaping step drops rows whose
        ' negado is true, so a denied-only selection leaves only filler rows.
        Return DtAcessosPessoalRelPresenca(DtAcessosPessoal(DataInicio, DataFim, PessoaID, HoraInicio, HoraFim,
                                                            FiltroTipoAcesso, FiltroSentido, Equipamentos, True,
                                                            EmpresaID, ClassificacaoID, Filtro1ID, Filtro2ID, Filtro3ID, Filtro4ID, Filtro5ID, FuncaoID,
                                                            SomentePrimeiraEUltima, Periferico, MostrarEmBranco))


    End Function


    ''' <summary>
    ''' Reads the input's rows through its default view, sorted by person, date and time, and
    ''' changes that view's sort and filter. Each output row holds up to two entry/exit pairs for
    ''' one person-day, and busy days spill into extra rows.
    ''' </summary>
    Public Function DtAcessosPessoalRelPresenca(ByVal DadosAcessoPessoal As stuRELATORIO) As stuRELATORIO

        Dim ID As Integer, IDX As Integer, IDY As Integer
        Dim ID1 As Integer, Tot As Integer, TotT As Integer, IDX1 As Integer
        Dim Data As Date

        Dim stuRET As New stuRELATORIO
        Dim DT As New DataTable

        ' ID1 of 0 and the default Data make the first event start a new person-day. IDY of -1
        ' marks that no output row exists yet.
        ID1 = 0
        ID = 1
        IDY = -1
        TotT = 0
        Tot = 0
        IDX1 = 0

        ' Objeto de consulta
        Dim consulta As New Consultas(minhaSESSAO)

        'inicia o datatable
        DT.Columns.Add("Nome", GetType(String))
        DT.Columns.Add("N_identificador", GetType(String))
        DT.Columns.Add("Classificacao", GetType(String))
        DT.Columns.Add("Empresa", GetType(String))
        DT.Columns.Add("rg", GetType(String))
        DT.Columns.Add("telefone", GetType(String))
        DT.Columns.Add("data", GetType(Date))
        DT.Columns.Add("Entrada1", GetType(String))
        DT.Columns.Add("Saida1", GetType(String))
        DT.Columns.Add("Entrada2", GetType(String))
        DT.Columns.Add("Saida2", GetType(String))
        DT.Columns.Add("Total", GetType(String))
        DT.Columns.Add("total_pessoa", GetType(String))
        DT.Columns.Add("pessoa_id", GetType(Integer))

        With DadosAcessoPessoal.DT

            ' Apenas os registro não negados.
            .DefaultView.Sort = ("pessoa_id, data, hora")
            ' Only events with negado false reach the grid. Filler rows from the blank-day option
            ' carry negado false and hora -1, so they pass.
            .DefaultView.RowFilter = ("negado = " & consulta.BooleanSQL(False))

            For IDX = 0 To .DefaultView.Count - 1

                ' A new person or date closes the current output row by writing its totals, then
                ' opens a fresh one at slot 1.
                If ID1 <> CInt(.DefaultView(IDX).Item("pessoa_id")) Or Data <> CDate(.DefaultView(IDX).Item("data")) Then

                    'coloca valor do total do dia
                    If IDY <> -1 Then
                        ' Tot is the day's total and is written only on the day's last output row.
                        ' TotT is the person's running total up to and including this day.
                        DT.Rows(IDY).Item("total") = HoraSegundos(Tot)
                        DT.Rows(IDY).Item("total_pessoa") = HoraSegundos(TotT)
                    End If

                    DT.Rows.Add(DT.NewRow)
                    IDY = (DT.Rows.Count - 1)
                    ID = 1

                    ' TotT resets only when the person changes, so it keeps accumulating across
                    ' that person's days.
                    If ID1 <> CInt(.DefaultView(IDX).Item("pessoa_id")) Then TotT = 0
                    Tot = 0

                    ID1 = .DefaultView(IDX).Item("pessoa_id")
                    Data = .DefaultView(IDX).Item("data")

                End If

                ' After four times, a continuation row is started for the same day. Tot is not
                ' reset, so the day total still lands on the final continuation row.
                If (ID >= 5) Then
                    DT.Rows.Add(DT.NewRow)
                    IDY = (DT.Rows.Count - 1)
                    ID = 1
                End If

                ' Identity fields are filled on the first slot of every row, continuation rows
                ' included. pessoa_id is written on every event.
                If (ID = 1) Then
                    DT.Rows(IDY).Item("Nome") = .DefaultView(IDX).Item("nome")
                    DT.Rows(IDY).Item("N_identificador") = .DefaultView(IDX).Item("N_identificador")
                    DT.Rows(IDY).Item("Classificacao") = .DefaultView(IDX).Item("Classificacao")
                    DT.Rows(IDY).Item("Empresa") = .DefaultView(IDX).Item("Empresa")
                    DT.Rows(IDY).Item("Empresa") = .DefaultView(IDX).Item("Empresa")
                    DT.Rows(IDY).Item("rg") = .DefaultView(IDX).Item("rg")
                    DT.Rows(IDY).Item("telefone") = .DefaultView(IDX).Item("telefone")
                    DT.Rows(IDY).Item("data") = .DefaultView(IDX).Item("data")
                End If

                DT.Rows(IDY).Item("pessoa_id") = .DefaultView(IDX).Item("pessoa_id").ToString

                ' Slots 1 to 4 map to column indexes 7 to 10, which are Entrada1, Saida1, Entrada2
                ' and Saida2. Reordering the columns above would break this.
                DT.Rows(IDY).Item(6 + ID) = .DefaultView(IDX).Item("hora_c")

                ' Odd slots store an entry time, and even slots subtract it to add a duration.
                ' Entries 100 and 400 with exits 250 and 500 add 150 + 100 = 250. An unpaired last
                ' entry adds nothing.
                If ((ID Mod 2) = 1) Then
                    IDX1 = .DefaultView(IDX).Item("hora")
                Else
                    IDX1 = CInt(.DefaultView(IDX).Item("hora")) - IDX1
                    TotT += IDX1
                    Tot += IDX1
                End If

                ID += 1

            Next

        End With

        'coloca valor do total ultimo
        If IDY <> -1 Then
            DT.Rows(IDY).Item("total") = HoraSegundos(Tot)
            DT.Rows(IDY).Item("total_pessoa") = HoraSegundos(TotT)
        End If
        ' The identifier column always exists in this grid, so masking depends only on the
        ' setting.
        If (minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True")) Then
            OcultaColuna(DT, "n_identificador")
        End If

        stuRET.Logo = DadosAcessoPessoal.Logo
        stuRET.DT = DT

        Return stuRET

    End Function

End Class
