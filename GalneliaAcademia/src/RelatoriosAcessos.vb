' Builds the data tables behind the access reports. Each function assembles a SQL query over
' access events joined to people and equipment. It adds the caller's optional filters and the
' current user's classification, company and equipment restrictions, runs the query through
' Consultas.RetornaTabela, and returns the table with a company logo in a stuRELATORIO. Times are
' stored as seconds in the hora column and are turned into a readable hora_c column with
' HoraSegundos. The presence report reuses the daily query, limited to allowed accesses, and folds
' each person's marks into entry/exit pairs and worked-time totals.
Imports Galnelia.Comum
Imports Galnelia.Comum.modPUBLICO

Partial Public Class Relatorios

    ''' <summary>
    ''' Returns confirmed access events between two dates, ordered by date and then time. Each
    ''' optional ID filter is applied only when it is greater than zero, so 0 means no filter of
    ''' that kind. SomenteLiberados adds a condition that drops denied events.
    ''' </summary>
    Function DtAcessosEquipamentos(DataInicial As Date, DataFinal As Date, Optional EquipamentoID As Integer = 0,
                                   Optional EmpresaID As Integer = 0, Optional ClassificacaoID As Integer = 0,
                                   Optional SomenteLiberados As Boolean = False, Optional AgruparClassif As Boolean = False,
                                   Optional Filtro1ID As Integer = 0, Optional Filtro2ID As Integer = 0, Optional Filtro3ID As Integer = 0,
                                   Optional Filtro4ID As Integer = 0, Optional Filtro5ID As Integer = 0) As stuRELATORIO

        Dim DtAcessos As DataTable
        Dim I As Integer
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim sqlAcessos As New Text.StringBuilder
        Dim classeUsuario As New Usuarios(minhaSESSAO)
        Dim classeEmpresas As New Empresas(minhaSESSAO, False, False)
        Dim Logo As Image
        Dim rest_consulta As String
        Dim retorno As stuRELATORIO = Nothing

        ' The four tables are joined in the WHERE clause, and people whose estado is 3 are
        ' excluded. BETWEEN makes the date range inclusive at both ends, so DataInicial equal to
        ' DataFinal returns a single day.
        With sqlAcessos
            .Append("SELECT pessoas.nome, eventos_acessos.data, eventos_acessos.hora, eventos_acessos.descricao, ")
            .Append("Equipamentos.descricao as nome_equipamento, classificacoes.descricao as nome_classif, ")
            .Append("eventos_acessos.negado, pessoas.empresa_id ")
            .Append("FROM eventos_acessos, pessoas, equipamentos, classificacoes ")
            .Append("WHERE pessoas.id = eventos_acessos.pessoa_id and equipamentos.id = eventos_acessos.equipamento_id ")
            .Append("and classificacoes.id = pessoas.classificacao_id and pessoas.estado <> ")
            .Append((3).ToString)
            .Append(" and (eventos_acessos.data between ")
            ' DataSQL and BooleanSQL results are appended as SQL text, so the values become
            ' literals inside the statement.
            .Append(Consultas.DataSQL(DataInicial))
            .Append(" and ")
            .Append(Consultas.DataSQL(DataFinal))
            .Append(") and confirmado = ")
            .Append(Consultas.BooleanSQL(True))

            If SomenteLiberados Then
                .Append(" and negado = ")
                .Append(Consultas.BooleanSQL(False))
            End If
        End With


        ' IDs are Integers, so appending them yields plain numeric literals in the SQL.
        If EquipamentoID > 0 Then
            sqlAcessos.Append(" and eventos_acessos.equipamento_id = ")
            sqlAcessos.Append(EquipamentoID)
        End If

        If ClassificacaoID > 0 Then
            sqlAcessos.Append(" and pessoas.classificacao_id = ")
            sqlAcessos.Append(ClassificacaoID)
        End If

        If EmpresaID > 0 Then
            sqlAcessos.Append(" and pessoas.empresa_id = ")
            sqlAcessos.Append(EmpresaID)
        End If

        If Filtro1ID > 0 Then
            sqlAcessos.Append(" and pessoas.filtro1_id = ")
            sqlAcessos.Append(Filtro1ID)
        End If

        If Filtro2ID > 0 Then
            sqlAcessos.Append(" and pessoas.filtro2_id = ")
            sqlAcessos.Append(Filtro2ID)
        End If

        If Filtro3ID > 0 Then
            sqlAcessos.Append(" and pessoas.filtro3_id = ")
            sqlAcessos.Append(Filtro3ID)
        End If

        If Filtro4ID > 0 Then
            sqlAcessos.Append(" and pessoas.filtro4_id = ")
            sqlAcessos.Append(Filtro4ID)
        End If

        If Filtro5ID > 0 Then
            sqlAcessos.Append(" and pessoas.filtro5_id = ")
            sqlAcessos.Append(Filtro5ID)
        End If

        'restringe às classificações e empresas previstas para o usuário na tabela de liberação
        rest_consulta = classeUsuario.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
        ' Each restriction string is appended right after "in", so it must already be a complete
        ' SQL list. An empty string means the user has no restriction of that kind, and no
        ' condition is added.
        If rest_consulta.Length <> 0 Then
            sqlAcessos.Append(" and pessoas.classificacao_id in ")
            sqlAcessos.Append(rest_consulta)
        End If

        rest_consulta = classeUsuario.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
        If rest_consulta.Length <> 0 Then
            sqlAcessos.Append(" and pessoas.empresa_id in ")
            sqlAcessos.Append(rest_consulta)
        End If

        'restringe a consulta aos equipamentos previstos para o usuário
        rest_consulta = classeUsuario.RetornaRestricoesEquipamentos(minhaSESSAO.DadosUsuario.ID)
        If rest_consulta.Length <> 0 Then
            sqlAcessos.Append(" and eventos_acessos.equipamento_id in ")
            sqlAcessos.Append(rest_consulta)
        End If


        sqlAcessos.Append(" order by eventos_acessos.data, eventos_acessos.hora")
        ' Rows come back ordered by date and then time, which is the order in which the table
        ' reaches the report.
        DtAcessos = Consultas.RetornaTabela(sqlAcessos.ToString, 0)

        'adicionando o campo com a hora convertida de segundos para horas e minutos 
        DtAcessos.Columns.Add("hora_c", GetType(String))
        ' hora holds seconds since midnight. For example, 30600 becomes the text for 08:30 in
        ' hora_c.
        For I = 0 To DtAcessos.Rows.Count - 1
            DtAcessos.Rows(I).Item("hora_c") = HoraSegundos(DtAcessos.Rows(I).Item("hora"))
        Next

        ' The logo comes from the company of the first returned person, not from the EmpresaID
        ' filter, and company 1 is used when there are no rows. EmpresaID is passed ByVal, so
        ' overwriting it does not reach the caller.
        If DtAcessos.Rows.Count > 0 Then
            EmpresaID = DtAcessos.Rows(0).Item("empresa_id")
        Else
            EmpresaID = 1
        End If
        Logo = classeEmpresas.RetornaLogo(EmpresaID)
        retorno.Logo = Logo

        retorno.DT = DtAcessos

        Return retorno
    End Function

    Function DtAcessosDiario(Data As Date, Optional EmpresaID As Integer = 0, Optional ClassificacaoID As Integer = 0,
                             Optional HoraInicio As String = "", Optional HoraFim As String = "", Optional PessoaID As Integer = 0,
                             Optional FiltroTipoAcesso As Integer = 0, Optional FiltroSentido As Integer = 0, Optional Equipamentos As String = "",
                             Optional Filtro1ID As Integer = 0, Optional Filtro2ID As Integer = 0, Optional Filtro3ID As Integer = 0,
                             Optional Filtro4ID As Integer = 0, Optional Filtro5ID As Integer = 0,
                             Optional Periferico As TiposPerifericos = TiposPerifericos.Todos) As stuRELATORIO

        Dim DtAcessos As DataTable
        Dim I As Integer
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim sqlAcessos As New Text.StringBuilder
        Dim Linha As DataRow
        Dim Logo As Image
        Dim classeFiltro1 As Filtro1
        Dim classeFiltro2 As Filtro2
        Dim classeUsuario As New Usuarios(minhaSESSAO)
        Dim classeEmpresas As New Empresas(minhaSESSAO, False, False)
        Dim rest_consulta As String
        Dim retorno As stuRELATORIO = Nothing

        'consultando os acessos do dia solicitado
        With sqlAcessos
            ' pessoa_id, n_identificador and empresa_id are selected because the presence report
            ' and the logo lookup read them later.
            .Append("SELECT eventos_acessos.id, pessoas.nome, eventos_acessos.pessoa_id, ")
            .Append("eventos_acessos.hora, equipamentos.descricao as nome_equipamento, eventos_acessos.tipo_acesso, ")
            .Append("eventos_acessos.negado, eventos_acessos.descricao, n_identificador, ")
            .Append("pessoas.filtro1_id, pessoas.filtro2_id, pessoas.empresa_id ")
            .Append("FROM eventos_acessos, pessoas, equipamentos ")
            .Append("WHERE eventos_acessos.pessoa_id = pessoas.id and pessoas.estado <> ")
            .Append((3).ToString)
            .Append(" AND eventos_acessos.equipamento_id = equipamentos.id")
            .Append(" AND eventos_acessos.confirmado = ")
            .Append(Consultas.BooleanSQL(True))
            .Append(" AND eventos_acessos.data = ")
            .Append(Consultas.DataSQL(Data))

            If EmpresaID > 0 Then
                .Append(" and pessoas.empresa_id = ")
                .Append(EmpresaID)
            End If

            If ClassificacaoID > 0 Then
                .Append(" and pessoas.classificacao_id = ")
                .Append(ClassificacaoID)
            End If

            If Filtro1ID > 0 Then
                sqlAcessos.Append(" and pessoas.filtro1_id = ")
                sqlAcessos.Append(Filtro1ID)
            End If

            If Filtro2ID > 0 Then
                sqlAcessos.Append(" and pessoas.filtro2_id = ")
                sqlAcessos.Append(Filtro2ID)
            End If

            If Filtro3ID > 0 Then
                sqlAcessos.Append(" and pessoas.filtro3_id = ")
                sqlAcessos.Append(Filtro3ID)
            End If

            If Filtro4ID > 0 Then
                sqlAcessos.Append(" and pessoas.filtro4_id = ")
                sqlAcessos.Append(Filtro4ID)
            End If

            If Filtro5ID > 0 Then
                sqlAcessos.Append(" and pessoas.filtro5_id = ")
                sqlAcessos.Append(Filtro5ID)
            End If

            'verifica a hora de início para realizar o filtro
            If IsDate(HoraInicio) And IsDate(HoraFim) Then
                ' The time window applies only when both HoraInicio and HoraFim parse as dates.
                ' Segundos converts them to seconds so they compare with hora, with both ends
                ' inclusive. If either value is empty or invalid, the whole day is returned.
                .Append(" and eventos_acessos.hora >= ")
                .Append(Segundos(HoraInicio))
                .Append(" and eventos_acessos.hora <= ")
                .Append(Segundos(HoraFim))
            End If

            If PessoaID > 0 Then
                .Append(" and eventos_acessos.pessoa_id = ")
                .Append(PessoaID)
            End If
            ' Equipamentos is a comma-separated list. Each piece is trimmed and kept only if it
            ' parses as an Integer, so "3, 7,x" becomes "in (3,7)" and only numbers reach the SQL.
            If Not Equipamentos.Length = 0 Then
                .Append(" and eventos_acessos.equipamento_id in (")
                Dim idsEquipamentos As New List(Of String)
                For Each idEquipamento As String In Equipamentos.Split(","c)
                    Dim valorId As Integer
                    If Integer.TryParse(idEquipamento.Trim, valorId) Then idsEquipamentos.Add(valorId.ToString)
                Next
                .Append(String.Join(",", idsEquipamentos))
                .Append(")")
            End If

            Select Case FiltroTipoAcesso
                Case 1 'somente negados
                    .Append(" and eventos_acessos.negado = ")
                    .Append(Consultas.BooleanSQL(True))

                Case 2 'somente permitidos
                    .Append(" and eventos_acessos.negado = ")
                    .Append(Consultas.BooleanSQL(False))
            End Select

            Select Case FiltroSentido
                Case 1 'entrada
                    .Append(" and eventos_acessos.tipo_acesso = ")
                    .Append(TiposRegistroAcesso.Entrada)

                Case 2 'saída
                    .Append(" and eventos_acessos.tipo_acesso = ")
                    .Append(TiposRegistroAcesso.Saida)

                Case 3 'bilhetes
                    .Append(" and eventos_acessos.tipo_acesso = ")
                    .Append(TiposRegistroAcesso.Registro)
            End Select

            ' The peripheral type is written into the condition as its Byte value.
            If Not Periferico = TiposPerifericos.Todos Then
                sqlAcessos.Append(" and eventos_acessos.periferico = ")
                sqlAcessos.Append(CByte(Periferico).ToString)
            End If

            'restringe às classificações e empresas previstas para o usuário na tabela de liberação
            rest_consulta = classeUsuario.RetornaRestricoesClassif(minhaSESSAO.DadosUsuario.ID)
            ' These are the same user restrictions as in DtAcessosEquipamentos. They are added on
            ' top of the caller's filters, so they can only narrow the result.
            If rest_consulta.Length <> 0 Then
                sqlAcessos.Append(" and pessoas.classificacao_id in ")
                sqlAcessos.Append(rest_consulta)
            End If

            rest_consulta = classeUsuario.RetornaRestricoesEmpresas(minhaSESSAO.DadosUsuario.ID)
            If rest_consulta.Length <> 0 Then
                sqlAcessos.Append(" and pessoas.empresa_id in ")
                sqlAcessos.Append(rest_consulta)
            End If

            'restringe a consulta aos equipamentos previstos para o usuário
            rest_consulta = classeUsuario.RetornaRestricoesEquipamentos(minhaSESSAO.DadosUsuario.ID)
            If rest_consulta.Length <> 0 Then
                sqlAcessos.Append(" and eventos_acessos.equipamento_id in ")
                sqlAcessos.Append(rest_consulta)
            End If

            .Append(" ORDER BY eventos_acessos.hora")
        End With

        DtAcessos = Consultas.RetornaTabela(sqlAcessos.ToString, 0)

        'adicionando o campo com a hora convertida de segundos para horas e minutos 
        DtAcessos.Columns.Add("hora_c", GetType(String))
        For I = 0 To DtAcessos.Rows.Count - 1
            With DtAcessos.Rows(I)
                .Item("hora_c") = HoraSegundos(.Item("hora"))
            End With
        Next

        'aqui adiciono o campo que estava no relatório e no programa de importação
        classeFiltro1 = New Filtro1(minhaSESSAO)
        classeFiltro2 = New Filtro2(minhaSESSAO)
        ' filtro1 and filtro2 receive descriptions looked up row by row, and a null id leaves the
        ' description null. The id columns are removed afterwards, so callers must not expect
        ' filtro1_id or filtro2_id in the returned table.
        DtAcessos.Columns.Add("filtro1", GetType(String))
        DtAcessos.Columns.Add("filtro2", GetType(String))
        For Each Linha In DtAcessos.Rows
            If Linha.Item("filtro1_id") IsNot DBNull.Value Then
                Linha("filtro1") = classeFiltro1.RetornaDescricao(Linha("filtro1_id"))
            End If

            If Linha.Item("filtro2_id") IsNot DBNull.Value Then
                Linha("filtro2") = classeFiltro2.RetornaDescricao(Linha("filtro2_id"))
            End If
        Next

        'retirando as colunas de id
        DtAcessos.Columns.Remove(DtAcessos.Columns("filtro1_id"))
        DtAcessos.Columns.Remove(DtAcessos.Columns("filtro2_id"))

        If DtAcessos.Rows.Count > 0 Then
            EmpresaID = DtAcessos.Rows(0).Item("empresa_id")
        Else
            EmpresaID = 1
        End If

        ' empresa_id is kept, because the presence report reads it, but is moved to the last
        ' position.
        DtAcessos.Columns("empresa_id").SetOrdinal(DtAcessos.Columns.Count - 1)

        Logo = classeEmpresas.RetornaLogo(EmpresaID)
        retorno.Logo = Logo
        retorno.DT = DtAcessos

        Return retorno
    End Function

    ''' <summary>
    ''' Runs DtAcessosDiario with FiltroTipoAcesso 2 (allowed only) and FiltroSentido 0 (both
    ''' directions), then passes only its table to the overload below. The logo from that first call
    ''' is therefore discarded and looked up again there.
    ''' </summary>
    Function DtAcessosDiarioRelPresenca(Data As Date, Optional EmpresaID As Integer = 0, Optional ClassificacaoID As Integer = 0,
                                        Optional HoraInicio As String = "", Optional HoraFim As String = "",
                                        Optional PessoaID As Integer = 0, Optional Equipamentos As String = "", Optional SomenteTotais As Boolean = False,
                                        Optional SomenteIncompletos As Boolean = False, Optional Filtro1ID As Integer = 0, Optional Filtro2ID As Integer = 0,
                                        Optional Filtro3ID As Integer = 0, Optional Filtro4ID As Integer = 0, Optional Filtro5ID As Integer = 0,
                                        Optional Periferico As TiposPerifericos = TiposPerifericos.Todos) As stuRELATORIO

        Return DtAcessosDiarioRelPresenca(DtAcessosDiario(Data, EmpresaID, ClassificacaoID, HoraInicio, HoraFim, PessoaID, 2, 0, Equipamentos,
                                                          Filtro1ID, Filtro2ID, Filtro3ID, Filtro4ID, Filtro5ID, Periferico).DT, SomenteTotais, SomenteIncompletos)
    End Function

    ''' <summary>
    ''' Turns a daily access table into one or more rows per person. The table needs pessoa_id,
    ''' nome, hora, hora_c, negado, n_identificador and empresa_id. Marks are paired by position
    ''' (entry, exit, entry, exit), and each exit adds exit minus entry seconds to the person's
    ''' total and to the grand total. SomenteTotais keeps a single row per person without mark
    ''' columns. SomenteIncompletos instead lists only people with an odd number of marks.
    ''' </summary>
    Function DtAcessosDiarioRelPresenca(DadosAcessoDiario As DataTable, Optional SomenteTotais As Boolean = False, Optional SomenteIncompletos As Boolean = False) As stuRELATORIO

        Dim hora As Integer
        Dim DtTemp As New DataTable
        Dim i, PessoaIDATUAL, I1, TEMPO_TOTAL, TOTAL_GERADO, COLUNA As Integer
        Dim NOME As String = ""
        Dim Classeconsulta As Consultas = Nothing
        Dim classeEmpresas As Empresas
        Dim EmpresaID As Integer
        Dim Logo As Image
        Dim N_identificador As String = ""
        Dim hora_inicial As Integer
        Dim retorno As stuRELATORIO = Nothing

        ' COLUNA is the index of the next mark column, from 1 to 4, following Nome at index 0. I1
        ' is the current output row and stays -1 until a row exists.
        COLUNA = 1
        I1 = -1
        TEMPO_TOTAL = 0
        TOTAL_GERADO = 0
        hora_inicial = 0
        Classeconsulta = New Consultas(minhaSESSAO)
        classeEmpresas = New Empresas(minhaSESSAO, False, False)

        'criando as colunas
        DtTemp.Columns.Add("Nome", GetType(String))
        ' Order matters here: indices 1 to 4 are written through COLUNA, so Entrada1, Saida1,
        ' Entrada2 and Saida2 must stay directly after Nome.
        DtTemp.Columns.Add("Entrada1", GetType(String))
        DtTemp.Columns.Add("Saida1", GetType(String))
        DtTemp.Columns.Add("Entrada2", GetType(String))
        DtTemp.Columns.Add("Saida2", GetType(String))
        DtTemp.Columns.Add("Total", GetType(String))
        DtTemp.Columns.Add("total_final", GetType(String))
        DtTemp.Columns.Add("n_identificador", GetType(String))

        With DadosAcessoDiario
            ' Sorting by person and then time puts each person's marks in chronological order,
            ' which the pairing depends on. The row filter hides denied events.
            .DefaultView.Sort = "pessoa_id, hora"

            .DefaultView.RowFilter = "negado = " + Classeconsulta.BooleanSQL(False)

            If SomenteIncompletos Then
                ' In this mode hora_inicial is -1 while no mark is open, and otherwise holds the
                ' time of the unpaired mark.
                hora_inicial = -1
            End If

            For i = 0 To .DefaultView.Count - 1
                If SomenteIncompletos Then
                    ' A person change with a mark still open means the previous person had an odd
                    ' number of marks. NOME and N_identificador still hold that person's values
                    ' here, because they are updated only after this check. The total column
                    ' receives the time of the unpaired last mark.
                    If Not PessoaIDATUAL = CInt(.DefaultView(i)("pessoa_id")) And Not hora_inicial = -1 Then
                        DtTemp.Rows.Add(DtTemp.NewRow)
                        I1 = DtTemp.Rows.Count - 1
                        DtTemp.Rows(I1).Item("Nome") = NOME
                        DtTemp.Rows(I1).Item("total") = HoraSegundos(hora_inicial)
                        DtTemp.Rows(I1).Item("n_identificador") = N_identificador
                        hora_inicial = -1
                    End If
                    PessoaIDATUAL = .DefaultView(i)("pessoa_id")
                    NOME = .DefaultView(i)("nome")

                    If Not .DefaultView(i)("n_identificador") Is DBNull.Value Then
                        N_identificador = .DefaultView(i)("n_identificador")
                    Else
                        N_identificador = ""
                    End If


                    ' Each mark flips the state between open and closed. For example, marks at
                    ' 08:00, 12:00 and 13:00 leave 13:00 open, so that person is listed with
                    ' 13:00.
                    If hora_inicial = -1 Then
                        hora_inicial = .DefaultView(i)("hora")
                    Else
                        hora_inicial = -1
                    End If
                Else
                    'alteração de usuário
                    If Not PessoaIDATUAL = CInt(.DefaultView(i)("pessoa_id")) Then
                        ' On a person change, the finished person's total is written to their last
                        ' row. A new row then starts with COLUNA and TEMPO_TOTAL reset.
                        ' PessoaIDATUAL starts at 0, so the first person counts as a change.
                        If Not I1 = -1 Then
                            DtTemp.Rows(I1).Item("total") = HoraSegundos(TEMPO_TOTAL)
                        End If
                        DtTemp.Rows.Add(DtTemp.NewRow)
                        I1 = DtTemp.Rows.Count - 1
                        PessoaIDATUAL = .DefaultView(i)("pessoa_id")
                        COLUNA = 1
                        TEMPO_TOTAL = 0
                    End If

                    'se exceder o número de colunas
                    If COLUNA >= 5 Then
                        'adiciono uma nova linha para esse registro
                        If Not SomenteTotais Then
                            ' A fifth mark starts a continuation row for the same person, so eight
                            ' marks fill two rows. With SomenteTotais the same row is reused,
                            ' since no mark columns are shown.
                            DtTemp.Rows.Add(DtTemp.NewRow)
                            I1 = DtTemp.Rows.Count - 1
                        End If
                        COLUNA = 1
                    End If

                    ' Name and identifier are written on every row of the person, including
                    ' continuation rows.
                    DtTemp.Rows(I1).Item("n_identificador") = .DefaultView(i)("n_identificador")
                    DtTemp.Rows(I1).Item("Nome") = .DefaultView(i)("nome")
                    If Not SomenteTotais Then
                        DtTemp.Rows(I1).Item(COLUNA) = .DefaultView(i)("hora_c")
                    End If
                    'verificando se é o fim de uma marcação
                    If COLUNA Mod 2 = 1 Then
                        'se NÃO for, utilizo a variável 'hora_inicial' para armazenar a hora que será
                        'descontada (subtraída) da hora atual para calcular o total do tempo
                        hora_inicial = .DefaultView(i)("hora")
                    Else
                        'se for o fim de uma marcação, totalizo este período
                        'incrementando a variável que guarda o tempo TOTAL
                        hora = .DefaultView(i)("hora")
                        ' Example: an entry at 28800 (08:00) and an exit at 43200 (12:00) add
                        ' 14400 seconds. A second pair from 46800 to 64800 adds 18000, giving
                        ' 32400, shown as 09:00. hora_inicial is reused to hold the difference,
                        ' and an unpaired final entry adds nothing.
                        hora_inicial = hora - hora_inicial
                        TEMPO_TOTAL = TEMPO_TOTAL + hora_inicial
                        TOTAL_GERADO = TOTAL_GERADO + hora_inicial
                    End If
                    COLUNA = COLUNA + 1
                End If
            Next
        End With
        ' The loop only emits a person when the next person starts, so the last person's open mark
        ' is handled here.
        If SomenteIncompletos Then
            If Not hora_inicial = -1 Then
                DtTemp.Rows.Add(DtTemp.NewRow)
                I1 = DtTemp.Rows.Count - 1
                DtTemp.Rows(I1).Item("Nome") = NOME
                DtTemp.Rows(I1).Item("total") = HoraSegundos(hora_inicial)
                DtTemp.Rows(I1).Item("n_identificador") = N_identificador
            End If
        End If

        ' total_final is set only on the last row. It holds the number of listed people in
        ' SomenteIncompletos mode, and otherwise the grand total of worked time. In normal mode,
        ' the last person's own total is also set here.
        If Not I1 = -1 Then
            If SomenteIncompletos Then
                DtTemp.Rows(I1).Item("total_final") = CStr(DtTemp.Rows.Count)
            Else
                DtTemp.Rows(I1).Item("total") = HoraSegundos(TEMPO_TOTAL)
                DtTemp.Rows(I1).Item("total_final") = HoraSegundos(TOTAL_GERADO)
            End If
        End If

        ' The logo uses the first row of the input table before sorting and filtering, so it may
        ' come from a denied event. Company 1 is used when the table is empty.
        If DadosAcessoDiario.Rows.Count > 0 Then
            EmpresaID = DadosAcessoDiario.Rows(0).Item("empresa_id")
        Else
            EmpresaID = 1
        End If
        Logo = classeEmpresas.RetornaLogo(EmpresaID)
        retorno.Logo = Logo

        retorno.DT = DtTemp

        Return retorno
    End Function

End Class
