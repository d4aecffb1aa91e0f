' Builds the data for four reports: an access summary per person over a period, a list of
' provisional numbers, the distribution of people across schedules, and a vehicle list. Each
' function builds SQL in a StringBuilder from the caller's filters. When a company or
' classification filter is not given, it falls back to the user's restriction lists from Usuarios.
' It runs the query through Consultas.RetornaTabela, reshapes the DataTable and returns a
' stuRELATORIO with the table, an optional subtitle and a company logo. The field m is only a
' scratch date for the access-summary loop.
Imports System.Text
Imports Galnelia.Comum
Imports System.Drawing

Partial Public Class Relatorios

#Region "Variaveis"

    ''' <summary>
    ''' Holds the current reading's date while DtRelResumoDeAcessos computes day gaps. Being a class
    ''' field, it is shared by every call made on the same instance.
    ''' </summary>
    Private m As Date

#End Region

#Region "Relatório de resumo de acessos"

  ''' <summary>
  ''' Mostrar selects the rows: 0 lists people with accesses plus people without any, 1 lists only
  ''' people with accesses, and 2 lists only people without any. A limit of 0 turns its check off.
  ''' TempoGeral is only added to, never reset, so the caller's starting value is kept.
  ''' </summary>
  Public Function DtRelResumoDeAcessos(ByVal DataInicio As Date, ByVal DataFim As Date, ByVal ClassificacaoID As Integer, ByVal EmpresaID As Integer, ByVal LimiteAcesso As Integer, ByVal LimiteTempo As Integer, ByRef TempoGeral As Integer, ByVal Mostrar As Integer, ByVal CalcularBatidasImpares As Boolean) As stuRELATORIO

    Dim Comando As New System.Text.StringBuilder
    Dim ComandoAcessos As New System.Text.StringBuilder
    Dim ComandoPessoa As New System.Text.StringBuilder
    Dim cm As New Consultas(minhaSESSAO)
    Dim dtPessoas As New DataTable
    Dim dtAcessos As DataTable
    Dim dtsaida As New DataTable
    Dim Acessos As Integer
    Dim TempoAcessos As Integer
    Dim UltimaDataEntrada As Date
    Dim saida As Integer
    Dim RestricoesClassificacao As String
    Dim validador As Boolean
    Dim Dif As TimeSpan
    Dim user As New Galnelia.Comum.Usuarios(minhaSESSAO)
    Dim empresas As New Empresas(minhaSESSAO, False, False)

    With dtsaida.Columns
      .Add("n_identificador", GetType(String))
      .Add("nome", GetType(String))
      .Add("telefone", GetType(String))
      .Add("celular", GetType(String))
      .Add("email", GetType(String))
      .Add("n_acessos", GetType(Integer))
      .Add("tempo_total", GetType(String))
    End With

    ' Lists distinct people who have at least one confirmed access reading in the period, leaving
    ' out estado 3. Their ids drive the per-person queries below.
    Comando.Append("SELECT distinct pessoas.id, pessoas.n_identificador, pessoas.nome, pessoas.empresa_id, ")
    Comando.Append("pessoas.telefone, pessoas.celular, pessoas.email ")
    Comando.Append("FROM pessoas, eventos_acessos ")
    Comando.Append("WHERE eventos_acessos.pessoa_id = pessoas.id ")
    Comando.Append("and pessoas.estado <> 3")


    'Não pegar leituras não confirmadas
    Comando.Append(" AND eventos_acessos.confirmado = " & cm.BooleanSQL(True))

    ' An unset Date equals Nothing, so the period filter applies only when both dates are given.
    ' Otherwise every confirmed reading counts.
    If DataInicio <> Nothing And DataFim <> Nothing Then
      With Comando
        .Append(" AND eventos_acessos.data BETWEEN ")
        .Append(cm.DataSQL(DataInicio))
        .Append(" AND ")
        .Append(cm.DataSQL(DataFim))
      End With
    End If

    If ClassificacaoID > 0 Then
      Comando.Append(" AND pessoas.classificacao_id = " & ClassificacaoID)
    Else
      ' With no explicit classification, the user's restriction list is appended as an "in"
      ' clause. An empty string means no restriction.
      RestricoesClassificacao = user.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
      If RestricoesClassificacao.Length <> 0 Then
        Comando.Append(" and pessoas.classificacao_id in " & RestricoesClassificacao)
      End If
    End If

    If EmpresaID > 0 Then
      Comando.Append(" AND pessoas.empresa_id = " & EmpresaID)
    Else
      RestricoesClassificacao = user.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
      If RestricoesClassificacao.Length <> 0 Then
        Comando.Append(" and pessoas.empresa_id in " & RestricoesClassificacao)
      End If
    End If

    Comando.Append(" ORDER BY pessoas.nome")
    ' Rows come back ordered by name, so row 0 below is the alphabetically first person with
    ' accesses.
    dtPessoas = cm.RetornaTabela(Comando.ToString, 0, False)

    dtPessoas.Columns.Add("n_acessos", GetType(Integer))
    dtPessoas.Columns.Add("tempo_total", GetType(String))

    ' From here on, EmpresaID is the first listed person's company, or 1 when nobody matched. It
    ' picks the logo; the no-access query below uses the company passed in.
    Dim EmpresaFiltroID As Integer = EmpresaID
    If dtPessoas.Rows.Count > 0 Then EmpresaID = dtPessoas.Rows(0)("empresa_id") Else EmpresaID = 1

    Dim ids As New System.Text.StringBuilder

        ' In modes 0 and 2, the ids of people who have accesses are gathered as "(a, b, c)". The
        ' no-access query can then exclude them. When nobody matched, the list stays empty and
        ' nothing is excluded.
        If Mostrar = 0 Or Mostrar = 2 Then

            'PEGA IDS DE TODAS AS PESSOAS QUE SERÃO ASSOCIADAS À DEPENDENCIAS
            For Each drpessoassemdepend As DataRow In dtPessoas.Rows
                If ids.Length > 0 Then ids.Append(", ")
                ids.Append(drpessoassemdepend.Item("id").ToString)
            Next

            If ids.Length > 0 Then
                ids.Insert(0, "(")
                ids.Append(")")
            End If

        End If 'SALVA TODAS AS PESSOAS DE ACESSO

    'Lista as pessoas com acessos no pediodo

    dtAcessos = New DataTable
    Comando.Remove(0, Comando.Length)
    ' In mode 2 the per-person counting is skipped entirely, so only the no-access rows reach the
    ' output.
    If Mostrar <> 2 Then
      For Each drPessoas As DataRow In dtPessoas.Rows

        Comando.Remove(0, Comando.Length)
        Comando.Append("SELECT eventos_acessos.data, eventos_acessos.hora, eventos_acessos.negado ")
        ' Runs one query per person, ordered by date and time, so that readings alternate as
        ' entry, exit, entry, exit in sequence.
        Comando.Append("FROM eventos_acessos WHERE eventos_acessos.pessoa_id = " & drPessoas("id").ToString)
        Comando.Append(" AND eventos_acessos.confirmado = " & cm.BooleanSQL(True))
        If DataInicio <> Nothing And DataFim <> Nothing Then
          With Comando
            .Append(" AND eventos_acessos.data BETWEEN ")
            .Append(cm.DataSQL(DataInicio))
            .Append(" AND ")
            .Append(cm.DataSQL(DataFim))
          End With
        End If
        Comando.Append(" ORDER BY eventos_acessos.data, eventos_acessos.hora")
        dtAcessos = cm.RetornaTabela(Comando.ToString, 0, False)
        Acessos = 0
        saida = 0
        ' Resets the counters for each person. saida = 0 means "waiting for an entry reading".
        UltimaDataEntrada = Nothing
        TempoAcessos = 0

        'CONTA QUANTAS VEZES A PESSOA SE ENCAIXA PARA MOSTRAR NO RELATÓRIO
        For Each drDatasAcessos As DataRow In dtAcessos.Rows
          With drDatasAcessos
            ' Denied readings are ignored for both the count and the pairing. Acessos counts every
            ' other reading, whether entry or exit.
            If Not CBool(.Item("negado").ToString) Then
              Acessos += 1
              ' An odd reading is an entry: its hora is stored in saida and its date in
              ' UltimaDataEntrada. The next accepted reading closes the pair.
              If saida = 0 Then
                saida = CInt(.Item("hora").ToString)
                UltimaDataEntrada = CDate(.Item("data").ToString)
              Else
                ' When the exit falls on a later day, the entry time is moved back by one
                ' Segundos("24:00") per day of gap. With D = Segundos("24:00"), an entry at E one
                ' day before an exit at X adds X − (E − D) = X + D − E.
                If UltimaDataEntrada < CDate(.Item("Data").ToString) Then
                  m = CDate(.Item("data").ToString)
                  Dif = m.Subtract(UltimaDataEntrada)
                  If Dif.Days < 21 Then
                    saida -= Segundos("24:00") * (Dif.Days)
                  Else
                    ' With a gap of 21 days or more, the entry is discarded. Only the exit's hora
                    ' itself is added, as if the entry were at midnight.
                    saida = 0
                  End If
                End If
                ' Adds the length of the pair, then clears saida and the entry date so the next
                ' reading is treated as a new entry.
                TempoAcessos += (CInt(.Item("hora").ToString) - saida)
                saida = 0
                UltimaDataEntrada = Nothing
                'REvalidação em alguns casos hora não é omenor q 07:00 para pegar
                'a saida desta pessoa.. pois se não o sistema calcula o acesso 
                'no momento. Pois a hora de saida pode zerar este resultado, 
                'Mas a verificação do tempo de acesso fica a não ser q leve 1m
              End If
            End If
          End With
        Next
        ' A final entry with no exit is counted up to the end of the day (D − entry) only when
        ' CalcularBatidasImpares is set. Otherwise its time is dropped, though it still counts in
        ' Acessos.
        If saida > 0 Then
          If CalcularBatidasImpares = True Then
            TempoAcessos += (Segundos("24:00") - saida)
          End If
        End If

        ' validador True hides the person, so someone is listed only when above every active
        ' limit. Example: with LimiteAcesso 5, a person with 5 accesses is hidden and one with 6
        ' is shown. The time limit is compared with the total passed through HoraSegundos and then
        ' Minutos.
        validador = False

        If LimiteAcesso > 0 And LimiteAcesso >= Acessos Then validador = True
        If LimiteTempo > 0 And LimiteTempo >= (Minutos(HoraSegundos(TempoAcessos))) Then validador = True

        If validador = False Then
          With dtsaida.Rows
            ' The tempo_total column receives the total already formatted by HoraSegundos, not the
            ' raw number.
            .Add(drPessoas("n_identificador").ToString, _
                            drPessoas("nome").ToString, _
                                            drPessoas("telefone").ToString, _
                                            drPessoas("celular").ToString, _
                                            drPessoas("email").ToString, _
                                            Acessos, _
                                            HoraSegundos(TempoAcessos))
          End With
          ' Only listed people contribute their raw total to TempoGeral.
          TempoGeral += TempoAcessos
        End If
      Next
    End If

    'mudei aqui 03/04/09
    If Mostrar = 0 Or Mostrar = 2 Then
      ' Lists every non-deleted person who matches the same classification and company filters but
      ' is absent from ids. These are people with no confirmed access in the period, and they get
      ' 0 accesses and "-" as time.
      Comando.Length = 0
      Comando.Append("select n_identificador, nome, telefone, celular, email from pessoas where estado <> 3")


      If ClassificacaoID > 0 Then
        Comando.Append(" and classificacao_id = " & ClassificacaoID)
      Else
        RestricoesClassificacao = user.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
        If RestricoesClassificacao.Length <> 0 Then
          Comando.Append(" and classificacao_id in " & RestricoesClassificacao)
        End If
      End If
      ' Uses the company passed in, because EmpresaID was overwritten above for the logo.
      If EmpresaFiltroID > 0 Then
        Comando.Append(" and empresa_id = " & EmpresaFiltroID)
      Else
        RestricoesClassificacao = user.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
        If RestricoesClassificacao.Length <> 0 Then
          Comando.Append(" and empresa_id in " & RestricoesClassificacao)
        End If
      End If
      ' When ids is empty, no exclusion is added, so every matching person is listed as having no
      ' accesses.
      If ids.Length > 0 Then
        Comando.Append(" and not id in " & ids.ToString)
      End If

      ' The result is only read to copy rows into dtsaida, so it is disposed right after.
      Using dtPesSemDepen As DataTable = cm.RetornaTabela(Comando.ToString, 0, False)
        For Each tabela02 As DataRow In dtPesSemDepen.Rows
          With dtsaida.Rows
            .Add(tabela02("n_identificador"), _
                 tabela02("nome"), _
                 tabela02("telefone"), _
                 tabela02("celular"), _
                 tabela02("email"), _
                 0, _
                 "-")
          End With

        Next
      End Using
    End If


    ' The setting must read exactly "True" for the identifier column to be handed to OcultaColuna.
    If minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
      OcultaColuna(dtsaida, "n_identificador")
    End If

    ' Sorting through DefaultView and copying with ToTable interleaves both groups of people by
    ' name in the returned table.
    dtsaida.DefaultView.Sort = "nome asc"
    Dim stu As stuRELATORIO
    stu.DT = dtsaida.DefaultView.ToTable
    stu.Logo = empresas.RetornaLogo(EmpresaID)

    Return stu

  End Function

#End Region

#Region "Relatório de números provisórios"

  ''' <summary>
  ''' Lists people who have a provisional number. TipoValidade 0 filters on provisorio_inicio and
  ''' any other value on provisorio_fim. Ordem 0 sorts by name, otherwise by the provisional number.
  ''' The subtitle records each applied filter in the same order as the SQL.
  ''' </summary>
  Public Function DtRelNumerosProvisorios(ByVal TipoValidade As Integer, ByVal DataIni As Date, ByVal DataFim As Date, ByVal SomenteVencidos As Boolean, ByVal NProvisorio As String, ByVal ClassificacaoID As Integer, ByVal ClassificacaoNome As String, ByVal Ordem As Integer) As stuRELATORIO
    Dim EmpresaID As Integer
    Dim empresas As New Empresas(minhaSESSAO, False, False)
    Dim cm As New Consultas(minhaSESSAO)
    Dim dt As DataTable

    'VALIDADE INICIO E VALIDADE FIM
    '0-PERIODO VALIDADE INICIAL: INICIO E FIM
    '1-PERIDO VALIDADE FIM: INICIO E FIM
    
    Dim cmd As New StringBuilder
    Dim Restricoes As String


    cmd.Append("select n_identificador, nome, n_provisorio, provisorio_inicio, provisorio_fim, empresa_id ")
    cmd.Append("from pessoas where n_provisorio is not null")

    Dim user As New Galnelia.Comum.Usuarios(minhaSESSAO)
    ' This report has no company parameter, so the user's company restrictions are always applied
    ' when present.
    Restricoes = user.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
    If String.IsNullOrEmpty(Restricoes) = False Then
      cmd.Append(" and empresa_id in " & Restricoes)
    End If

    Dim subtitulo As New System.Text.StringBuilder

    If ClassificacaoID > 0 Then
      cmd.Append(" and classificacao_id = " & ClassificacaoID.ToString)
      subtitulo.Append("Classificação: ")
      subtitulo.Append(ClassificacaoNome)
      subtitulo.Append(". ")
    Else
      Restricoes = user.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
      If String.IsNullOrEmpty(Restricoes) = False Then
        cmd.Append(" and classificacao_id in " & Restricoes)
      End If
    End If

    ' SomenteVencidos takes precedence and ignores the dates: it keeps numbers whose end is on or
    ' before today.
    If SomenteVencidos = True Then
      cmd.Append(" and provisorio_fim <= " & cm.DataSQL(Date.Now.Date))
      subtitulo.Append("Somente vencidos. ")
    ElseIf DataIni <> Nothing Or DataFim <> Nothing Then
      If TipoValidade = 0 Then
        cmd.Append(" and provisorio_inicio ")
        subtitulo.Append("Validade Inicial: ")
      Else
        cmd.Append(" and provisorio_fim ")
        subtitulo.Append("Validade Final: ")
      End If
      If DataFim = Nothing Then
        cmd.Append(">= " & cm.DataSQL(DataIni))
        subtitulo.Append("a partir de " & DataIni.ToString("dd/MM/yyyy"))
      Else
        cmd.Append("between ")
        cmd.Append(cm.DataSQL(DataIni))
        cmd.Append(" and ")
        cmd.Append(cm.DataSQL(DataFim))
        subtitulo.Append(DataIni.ToString("dd/MM/yyyy"))
        subtitulo.Append(" até ")
        subtitulo.Append(DataFim.ToString("dd/MM/yyyy"))
      End If
      subtitulo.Append(". ")
    End If

    If String.IsNullOrEmpty(NProvisorio) = False Then
      ' The number is passed through TiraZerosEsquerda, then written as a quoted literal with
      ' single quotes doubled.
      NProvisorio = TiraZerosEsquerda(NProvisorio)
      cmd.Append(" and n_provisorio = '")
      cmd.Append(NProvisorio.Replace("'", "''"))
      cmd.Append("'")
      ' RetornaNomeCampo supplies the configured label for the field, with "Nº Provisório" as
      ' fallback.
      subtitulo.Append(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório") & ": ")
      subtitulo.Append(NProvisorio)
      subtitulo.Append(". ")
    End If

    subtitulo.Append("Ordem: ")
    If Ordem = 0 Then
      cmd.Append(" order by nome asc")
      subtitulo.Append("Nome")
    Else
      cmd.Append(" order by n_provisorio asc")
      subtitulo.Append(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"))
    End If
    subtitulo.Append(".")

    dt = cm.RetornaTabela(cmd.ToString, 0, False)
    dt.Columns.Add("validade", GetType(String))
    ' validade shows "start até end" only when both dates exist, otherwise it is blank. The source
    ' date columns are removed afterwards, leaving only the combined text.
    For Each row As DataRow In dt.Rows
      If row("provisorio_inicio") IsNot DBNull.Value And row("provisorio_fim") IsNot DBNull.Value Then
        row("validade") = CDate(row("provisorio_inicio")).ToString("dd/MM/yyyy") & " até " & CDate(row("provisorio_fim")).ToString("dd/MM/yyyy")
      Else
        row("validade") = ""
      End If
    Next
    dt.Columns.Remove(dt.Columns("provisorio_inicio"))
    dt.Columns.Remove(dt.Columns("provisorio_fim"))

    If minhaSESSAO.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
      OcultaColuna(dt, "n_identificador")
    End If

    ' The logo follows the first row in the chosen order, or company 1 when the result is empty.
    If dt.Rows.Count > 0 Then EmpresaID = dt.Rows(0)("empresa_id") Else EmpresaID = 1
    Dim stu As New stuRELATORIO
    stu.DT = dt
    stu.Subtitulo = subtitulo.ToString
    stu.Logo = empresas.RetornaLogo(EmpresaID)

    Return stu
  End Function

#End Region

#Region "Relatório de distribuição de horários"

  ''' <summary>
  ''' HorarioID 0 lists everyone who qualifies. HorarioID 1 keeps only the group labelled "(Níveis
  ''' de Acesso e Livres)". A larger value keeps only active people on that schedule.
  ''' </summary>
  Public Function DtRelDistribuicaoHorarios(ByVal HorarioID As Integer) As stuRELATORIO
    Dim EmpresaID As Integer
    Dim cm As New Consultas(minhaSESSAO)
    Dim empresas As New Empresas(minhaSESSAO, False, False)
    Dim horarios As Horarios

    Dim cmd As New System.Text.StringBuilder
    Dim user As New Galnelia.Comum.Usuarios(minhaSESSAO)
    Dim Restricoes As String
    Dim subtitulo As New System.Text.StringBuilder
    Dim dt As DataTable
    Dim stu As stuRELATORIO
    Dim imgLogo As Image = Nothing

    cmd.Append("select p.n_folha, p.nome, p.n_identificador, e.nome as empresa, p.nivel_id, p.estado, p.horario_id, p.empresa_id ")
    cmd.Append("from pessoas p, empresas e ")
    cmd.Append("where e.id = p.empresa_id and p.estado <> 3")


    Restricoes = user.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
    If String.IsNullOrEmpty(Restricoes) = False Then
      cmd.Append(" and p.empresa_id in " & Restricoes)
    End If

    Restricoes = user.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
    If String.IsNullOrEmpty(Restricoes) = False Then
      cmd.Append(" and p.classificacao_id in " & Restricoes)
    End If

    dt = cm.RetornaTabela(cmd.ToString, 0, False)
    dt.Columns.Add("horario", GetType(String))

    horarios = New Horarios(minhaSESSAO)

    ' Walks backwards so RemoveAt does not shift rows that have not been visited yet.
    For i As Integer = dt.Rows.Count - 1 To 0 Step -1
      ' People who are Livre, or whose nivel_id is above 1, form the shared group, which is kept
      ' only when HorarioID is 0 or 1. Active people with horario_id above 2 get their schedule's
      ' name. Everyone else is dropped.
      If CInt(dt.Rows(i)("estado")) = TipoEstadoPessoa.Livre Or (dt.Rows(i)("nivel_id") IsNot DBNull.Value AndAlso CInt(dt.Rows(i)("nivel_id")) > 1) Then
        If HorarioID < 2 Then
          dt.Rows(i)("horario") = "(Níveis de Acesso e Livres)"
        Else
          dt.Rows.RemoveAt(i)
        End If
      ElseIf CInt(dt.Rows(i)("estado")) = TipoEstadoPessoa.Ativo And dt.Rows(i)("horario_id") IsNot DBNull.Value AndAlso CInt(dt.Rows(i)("horario_id")) > 2 Then
        ' With HorarioID 1 this test never passes, because kept horario_id values are above 2.
        ' Only the shared group survives.
        If HorarioID = 0 Or CInt(dt.Rows(i)("horario_id")) = HorarioID Then
          dt.Rows(i)("horario") = horarios.RetornaNome(CInt(dt.Rows(i)("horario_id")))
        Else
          dt.Rows.RemoveAt(i)
        End If
      Else
        dt.Rows.RemoveAt(i)
      End If
    Next

    ' The group label is sorted as text alongside schedule names, then people by name within each
    ' schedule.
    dt.DefaultView.Sort = "horario, nome"

    If HorarioID = 1 Then
      subtitulo.Append("Horário: ")
      subtitulo.Append("(Níveis de Acesso e Livres)")
      subtitulo.Append(". ")
    ElseIf HorarioID > 1 Then
      subtitulo.Append("Horário: ")
      subtitulo.Append(horarios.RetornaNome(HorarioID))
      subtitulo.Append(". ")
    End If

    ' ToTable copies the rows in sorted order, so the logo is taken from the first row after
    ' sorting.
    dt = dt.DefaultView.ToTable
    
    If dt.Rows.Count > 0 Then EmpresaID = dt.Rows(0)("empresa_id") Else EmpresaID = 1
    imgLogo = empresas.RetornaLogo(EmpresaID)

    stu = New stuRELATORIO
    stu.DT = dt
    stu.Subtitulo = subtitulo.ToString
    stu.Logo = imgLogo

    Return stu
  End Function

#End Region

#Region "Relatório de de Veiculos 31/07/2012"
  ''' <summary>
  ''' Lists vehicles matching the plate, make, model and colour filters. When a person,
  ''' classification or company filter is given, it joins through pessoas_veiculos and uses
  ''' distinct, since one vehicle can be linked to several people.
  ''' </summary>
  Public Function DtRelVeiculosListagemSimples(ByVal Filtros As stuREL_VEICULOS) As stuRELATORIO
    Dim Comando As New System.Text.StringBuilder
    Dim Subtitulo As New System.Text.StringBuilder
    Dim cm As New Consultas(minhaSESSAO)
    Dim empresas As New Empresas(minhaSESSAO, False, False)
    Dim dtVeiculos As DataTable
    Dim user As New Galnelia.Comum.Usuarios(minhaSESSAO)
    Dim RestricoesClassif As String
    Dim PesquisaPessoa As Boolean

    If Filtros.PessoaID IsNot Nothing Or Filtros.ClassificacaoID > 0 Or Filtros.EmpresaID > 0 Then
      PesquisaPessoa = True
    Else
      PesquisaPessoa = False
    End If

    Comando.Append("select")
    If PesquisaPessoa Then
      Comando.Append(" distinct")
    End If
    Comando.Append(" v.placa, v.marca, v.modelo, v.cor")
    Comando.Append(" from veiculos v")

    If PesquisaPessoa = True Then
      Comando.Append(", pessoas p, pessoas_veiculos pv")
      Comando.Append(" where p.id = pv.pessoa_id and v.id = pv.veiculo_id and p.estado <> 3")
    End If

    If String.IsNullOrEmpty(Filtros.Placa) = False Then
      ' Picks "and" or "where" by searching the SQL built so far. Only the people join adds a
      ' where clause before these filters.
      If Comando.ToString.ToLower.Contains("where") Then
        Comando.Append(" and ")
      Else
        Comando.Append(" where ")
      End If
      ' The plate is a prefix match with like. Make, model and colour must match exactly. Quotes
      ' are doubled in every literal.
      Comando.Append("v.placa like '")
      Comando.Append(Filtros.Placa.Replace("'", "''"))
      Comando.Append("%'")
      Subtitulo.Append("Placa: ")
      Subtitulo.Append(Filtros.Placa)
      Subtitulo.Append(". ")
    End If

    If String.IsNullOrEmpty(Filtros.Marca) = False Then
      If Comando.ToString.ToLower.Contains("where") Then
        Comando.Append(" and ")
      Else
        Comando.Append(" where ")
      End If
      Comando.Append("v.marca = '")
      Comando.Append(Filtros.Marca.Replace("'", "''"))
      Comando.Append("'")
      Subtitulo.Append("Marca: ")
      Subtitulo.Append(Filtros.Marca)
      Subtitulo.Append(". ")
    End If

    If String.IsNullOrEmpty(Filtros.Modelo) = False Then
      If Comando.ToString.ToLower.Contains("where") Then
        Comando.Append(" and ")
      Else
        Comando.Append(" where ")
      End If
      Comando.Append("v.modelo = '")
      Comando.Append(Filtros.Modelo.Replace("'", "''"))
      Comando.Append("'")
      Subtitulo.Append("Modelo: ")
      Subtitulo.Append(Filtros.Modelo)
      Subtitulo.Append(". ")
    End If

    If String.IsNullOrEmpty(Filtros.Cor) = False Then
      If Comando.ToString.ToLower.Contains("where") Then
        Comando.Append(" and ")
      Else
        Comando.Append(" where ")
      End If
      Comando.Append("v.cor = '")
      Comando.Append(Filtros.Cor.Replace("'", "''"))
      Comando.Append("'")
      Subtitulo.Append("Cor: ")
      Subtitulo.Append(Filtros.Cor)
      Subtitulo.Append(". ")
    End If

    'PESQUISA DA PESSOA
    If Filtros.PessoaID IsNot Nothing Then
      Comando.Append(" and p.id = " & Filtros.PessoaID.ToString)
      Subtitulo.Append("Pessoa: ")
      Subtitulo.Append(Filtros.PessoaNome)
      Subtitulo.Append(". ")
    End If


    'PESQUISA DA EMPRESA
    If Filtros.EmpresaID > 0 Then
      Comando.Append(" and p.empresa_id = " & Filtros.EmpresaID.ToString)
      Subtitulo.Append("Empresa: ")
      Subtitulo.Append(Filtros.EmpresaNome)
      Subtitulo.Append(". ")
    ElseIf PesquisaPessoa = True Then
      RestricoesClassif = user.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
      If String.IsNullOrEmpty(RestricoesClassif) = False Then
        Comando.Append(" and p.empresa_id in " & RestricoesClassif)
      End If
    End If


    'PESQUISA DA CLASSIFICACAO
    If Filtros.ClassificacaoID > 0 Then
      Comando.Append(" and p.classificacao_id = " & Filtros.ClassificacaoID.ToString)
      Subtitulo.Append("Classificação: ")
      Subtitulo.Append(Filtros.ClassificacaoNome)
      Subtitulo.Append(". ")
    ElseIf PesquisaPessoa = True Then
      RestricoesClassif = user.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
      If String.IsNullOrEmpty(RestricoesClassif) = False Then
        Comando.Append(" and p.classificacao_id in " & RestricoesClassif)
      End If
    End If

    Comando.Append(" order by v.placa")

    dtVeiculos = cm.RetornaTabela(Comando.ToString, 0, False)

    ' Unlike the other reports, the logo comes from the company filter, not from the rows. Company
    ' 1 is used when no company was chosen.
    If Filtros.EmpresaID = 0 Then
      Filtros.EmpresaID = 1
    End If

    Dim stu As stuRELATORIO
    stu.DT = dtVeiculos
    stu.Subtitulo = Subtitulo.ToString
    stu.Logo = empresas.RetornaLogo(Filtros.EmpresaID)

    Return stu
  End Function

#End Region

End Class
