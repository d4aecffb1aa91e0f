' Decides whether a person presenting an identifier at a piece of equipment may pass, builds the
' response sent back to the device, and records the access event. The equipment is located first
' and its cached entry in lstEQUIPAMENTOS is refreshed. A pending password in lstSENHAS, if any,
' is checked next, and then the person is looked up. A chain of checks follows: person state,
' extra blocks, validity, schedules, levels and routes, classes, entry/exit alternation, finance,
' inspection and room capacity, each of which may turn RetOnline.Liberacao into Negado. Overrides
' can then grant again, the display text is built, stuAcesso is filled and stored, and
' VerificaProcesso runs last on every path. lstEQUIPAMENTOS and arrCONFIGS are indexed in
' parallel, and the message table's shared view has its filter replaced before each lookup.
Imports Galnelia.Comum
Imports Galnelia.DBA
Imports System.Text
Imports System.Threading
Imports Galnelia.Academia.Acessos

Partial Public Class ComunicacaoOnline
    Implements IWCFServicoOnline

#Region "Verifica Acesso Online"
    ''' <summary>
    ''' Matricula is the identifier that was read. EhSaida is the requested direction and may be
    ''' replaced when the equipment infers direction by itself. Funcao 255 means no function key.
    ''' Master forces a grant after all checks. DataHora falls back to Now, and ViaVisualizador
    ''' relaxes two equipment settings. The result carries the decision, the display text and its
    ''' duration. An unknown equipment, a password entry, an unknown person or an exception leaves
    ''' the Try before any event is stored, but VerificaProcesso still runs.
    ''' </summary>
    Private Function ProcessaAcessoOnline(Matricula As String,
                                            IDEquipamento As Integer,
                                            EhSaida As Boolean,
                                            Funcao As Byte,
                                            Master As Boolean,
                                            Optional DataHora As Date = Nothing,
                                            Optional TipoPeriferico As TiposPerifericos = TiposPerifericos.NaoInformado,
                                            Optional ViaVisualizador As Boolean = False) As stuRESPOSTA_ONLINE

        ' Accumulates the decision. The checks below only downgrade it to Negado, and only the
        ' overrides near the end raise it again.
        Dim RetOnline As New stuRESPOSTA_ONLINE()
        Dim StrSQL As New StringBuilder
        Dim DesativarPeriodoProvisorio As Boolean
        Dim EhProvisorio As Boolean
        Dim ehBloqueioExtra As Boolean
        Dim obsBloqExtra As String = ""
        Dim Msg_LCD As String = ""
        Dim iTurmaUsuario As Integer
        Dim EquipsLiberacao() As String
        Dim Igual_Caso_Opcao As Boolean
        Dim EquipUrna As Boolean
        Dim SemNiveisAcesso As Boolean
        Dim objAmbiente As Galnelia.Comum.Ambientes
        Dim objConsult As Consultas
        Dim objAcessos As Acessos
        Dim stuAcesso As stuACESSO = Nothing
        Dim objAviso As AvisosVencimento
        Dim dr As DataRow
        Dim dt As DataTable
        Dim dtPESSOA As DataTable
        Dim dtNIVEL As DataTable
        Dim dtLibExtra As DataTable
        Dim dtEqpAmbiente As DataTable
        Dim dtAcessoNivel As DataTable
        Dim dtAcesso As DataTable
        Dim Dt_Verificar_Acesso_Rota As DataTable
        Dim Acessos_Nivel As List(Of Integer)
        Dim objEqp As Galnelia.Comum.Equipamentos
        Dim stuEqp As Galnelia.Comum.Equipamentos.stuEQUIPAMENTO = Nothing
        Dim objPes As Pessoas
        Dim objCR As ContasReceber
        Dim objTurma As Turmas
        Dim DtMsgLcd As String = ""
        Dim equips_consistencia As String
        Dim stuMSG As MensagensEspecificas.stuMensagemEspecifica
        Dim objMSG As MensagensEspecificas
        Dim idMSG As Integer
        Dim Alt_Eqp As Boolean
        Dim EqpsRota As New StringBuilder
        Dim DadosRota As New StringBuilder
        Dim Data_Fecha_Rota As Date
        ' Kept as Object so they can carry DBNull.Value into VerificaProcesso when no person or
        ' equipment process ID was found.
        Dim processoliberadoLivreOLD As Object
        Dim processonegadoLivreOLD As Object
        Dim processoliberadoLivreNOVA As Object
        Dim processonegadoLivreNOVA As Object
        Dim filtro1 As Object
        Dim filtro2 As Object
        Dim filtro3 As Object
        Dim filtro4 As Object
        Dim filtro5 As Object
        Dim AniversarioPessoa As Date
        Dim IntervaloEntreRegistros As Integer
        Dim NaoPossuiAntigoControleOnline As Boolean

        objAmbiente = New Galnelia.Comum.Ambientes(Me.minhaSESSAO)
        objConsult = New Consultas(minhaSESSAO)
        objAcessos = New Acessos(minhaSESSAO, True)
        objEqp = New Galnelia.Comum.Equipamentos(Me.minhaSESSAO)
        objPes = New Pessoas(minhaSESSAO)
        objCR = New ContasReceber(Me.minhaSESSAO)
        objTurma = New Turmas(Me.minhaSESSAO)
        objAviso = New AvisosVencimento(Me.minhaSESSAO)

        Dim objFunc As New EquipamentosFuncoes(Me.minhaSESSAO)

        ' Starting every process and filter slot as DBNull means that an early Exit Try, such as
        ' for an unknown equipment, still hands VerificaProcesso well-defined empty values.
        processoliberadoLivreOLD = DBNull.Value
        processonegadoLivreOLD = DBNull.Value
        processoliberadoLivreNOVA = DBNull.Value
        processonegadoLivreNOVA = DBNull.Value
        filtro1 = DBNull.Value
        filtro2 = DBNull.Value
        filtro3 = DBNull.Value
        filtro4 = DBNull.Value
        filtro5 = DBNull.Value

        Try

            ' The peripheral type travels with the stored event. The display time starts at 3
            ' seconds and is replaced by the equipment's TempoMsg, or by 5 seconds for an unknown
            ' equipment.
            stuAcesso.Periferico = TipoPeriferico
            RetOnline.TempoMensagem = 3

            ' Window in minutes for the repeated-access check near the end; that check runs only
            ' while this value is non-zero.
            Dim ControleAntiPassBack As Integer

            ' An unknown equipment ID is denied with MSG_Equip_N_Existe. Exit Try skips all
            ' recording, so no event row exists for such reads.
            If Not objEqp.LocalizarEquipamento(IDEquipamento, stuEqp) Then
                RetOnline.Liberacao = TiposRespostaOnline.Negado

                ' Each message lookup filters the shared view of dtMSG_ONLINE by name and takes
                ' item 0. A name missing from that table makes Item(0) throw, and the Catch below
                ' then answers with the server-failure text.
                dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Equip_N_Existe'"
                RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()

                RetOnline.TempoMensagem = 5

                Exit Try
            Else
                ' Reads coming from the viewer turn off turn counting for equipment that is not
                ' access control and never ignore registration. Because stuEqp is written into the
                ' cache just below, these adjusted settings are what the cache holds.
                If ViaVisualizador Then
                    If stuEqp.Tipo <> Comum.Equipamentos.Equipamento.ControleAcesso Then
                        stuEqp.ControlarGiro = False
                    End If
                    stuEqp.IgnorarRegistro = Galnelia.Comum.Equipamentos.TiposIgnorarRegistro.Nenhum
                End If

                ' lstEQUIPAMENTOS and arrCONFIGS share indexes, so position i in both describes
                ' the same equipment. The last-access time is stamped, and the cached description
                ' is replaced whenever it differs from the one just read.
                For i As Integer = 0 To Me.lstEQUIPAMENTOS.Count - 1
                    If Me.lstEQUIPAMENTOS.Item(i).ID = stuEqp.ID Then
                        Me.arrCONFIGS(i).UltimoAcesso = Now
                        If Not Object.Equals(Me.lstEQUIPAMENTOS.Item(i), stuEqp) Then
                            Me.lstEQUIPAMENTOS.Item(i) = stuEqp
                        End If
                        Exit For
                    End If
                Next

                RetOnline.TempoMensagem = stuEqp.TempoMsg

                ' The equipment's own process IDs fill the NOVA slots; a zero leaves the slot as
                ' DBNull.
                If stuEqp.ProcessoLiberadoID <> 0 Then
                    processoliberadoLivreNOVA = stuEqp.ProcessoLiberadoID
                End If

                If stuEqp.ProcessoNegadoID <> 0 Then
                    processonegadoLivreNOVA = stuEqp.ProcessoNegadoID
                End If

                ' The consistency list is appended directly after IN in later queries, so it must
                ' already be a parenthesised ID list. An empty string turns off both the direction
                ' inference and the alternation check.
                equips_consistencia = objEqp.RetornaConsistencias(IDEquipamento)

                ' Stripping leading zeros makes a read of 000123 look up the same person as 123.
                Matricula = Comum.modPUBLICO.TiraZerosEsquerda(Matricula)

                ' The decision starts as a grant for both sides and is only taken away by the
                ' checks that follow.
                RetOnline.Liberacao = TiposRespostaOnline.AmbosOsLados

                ' An omitted optional Date equals Nothing, so the current clock time is used.
                If DataHora = Nothing Then
                    DataHora = Now
                End If

                ' When this equipment has a pending password entry, the read is treated as the
                ' typed password rather than an identifier. The result is Negado in both branches
                ' and only the message differs. The entry is removed, so each entry allows one
                ' attempt, and Exit Try skips recording.
                If (Not Comum.modPUBLICO.ESPECIAL_RALVIRO) Then

                    For i As Integer = 0 To Me.lstSENHAS.Count - 1
                        If IDEquipamento = Me.lstSENHAS.Item(i).IDEquipamento Then
                            If Matricula = Me.lstSENHAS.Item(i).Senha Then
                                RetOnline.Liberacao = TiposRespostaOnline.Negado
                                RetOnline.Mensagem = "liberado"
                            Else
                                RetOnline.Liberacao = TiposRespostaOnline.Negado
                                dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Senha_Incorreta'"
                                RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                            End If
                            ' Removing at i is followed at once by Exit Try, so the shifted
                            ' indexes are never revisited.
                            Me.lstSENHAS.RemoveAt(i)

                            Exit Try
                        End If
                    Next

                End If

                StrSQL.Remove(0, StrSQL.Length)
                ' Shared person select joined with its classification. The identifier filter is
                ' appended in two variants below.
                StrSQL.Append("SELECT pessoas.rg, pessoas.id, n_identificador, n_provisorio, nome, ultimo_acesso_entrada, provisorio_inicio, ")
                StrSQL.Append("provisorio_fim, estado, validade_data_ini, validade_hora_ini, validade_data_fim, ")
                StrSQL.Append("validade_hora_fim, nivel_id, horario_id, liberacao_imediata,  ")
                StrSQL.Append("classificacoes.descricao as classif, ")
                StrSQL.Append("id_externo, n_folha, processo_id_liberado, processo_id_negado, ")
                StrSQL.Append("filtro1_id, filtro2_id, filtro3_id, filtro4_id, filtro5_id, pessoas.nascimento ")
                StrSQL.Append("from pessoas, classificacoes ")
                StrSQL.Append("where classificacao_id = classificacoes.id ")

                ' The lookup tries n_identificador first and n_provisorio second, both
                ' parameterised. A match on the second marks the read as provisional.
                objConsult.PreparaSelectComando(StrSQL.ToString() & " AND n_identificador = @matricula")
                objConsult.Insere_Parametro("@matricula", Matricula, TiposCampos.Texto)

                dtPESSOA = objConsult.RetornaSelectComando()

                If dtPESSOA.Rows.Count = 0 Then
                    objConsult.PreparaSelectComando(StrSQL.ToString() & " AND n_provisorio = @matricula")
                    objConsult.Insere_Parametro("@matricula", Matricula, TiposCampos.Texto)

                    dtPESSOA = objConsult.RetornaSelectComando()

                    ' A person found by neither number is denied with NaoEncontrado set and no
                    ' event stored.
                    If dtPESSOA.Rows.Count = 0 Then
                        RetOnline.Liberacao = TiposRespostaOnline.Negado
                        RetOnline.NaoEncontrado = True

                        dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Nao_encontrado'"
                        RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()

                        Exit Try
                    Else
                        EhProvisorio = True
                    End If
                End If

                ' The first display text is the name, or the formatted n_folha when that option is
                ' on. Later denials overwrite it with their own message.
                If xUSA_NFOLHA_MENSAGEM Then
                    RetOnline.Mensagem = FormataNFolhaDisplay(dtPESSOA.Rows(0).Item("n_folha"))
                Else
                    RetOnline.Mensagem = dtPESSOA.Rows(0).Item("nome").ToString
                End If

                ' The person's process IDs fill the OLD slots and the five filters are copied for
                ' VerificaProcesso.
                processoliberadoLivreOLD = dtPESSOA.Rows(0).Item("processo_id_liberado")
                processonegadoLivreOLD = dtPESSOA.Rows(0).Item("processo_id_negado")

                filtro1 = dtPESSOA.Rows(0).Item("filtro1_id")
                filtro2 = dtPESSOA.Rows(0).Item("filtro2_id")
                filtro3 = dtPESSOA.Rows(0).Item("filtro3_id")
                filtro4 = dtPESSOA.Rows(0).Item("filtro4_id")
                filtro5 = dtPESSOA.Rows(0).Item("filtro5_id")

                ' Holds pessoas.id. It is reused for the level lookup, the specific message, the
                ' expiry notice and VerificaProcesso.
                iTurmaUsuario = dtPESSOA.Rows(0).Item("id")

                ' A person counts as a visitor when the classification text contains visitante in
                ' any case; for example, Visitante Temporario matches.
                RetOnline.EhVisitante = CStr(dtPESSOA.Rows(0).Item("classif")).ToLower.IndexOf("visitante") <> -1

                ' Loads the person's own level row. It supplies the route-closing time for
                ' direction inference and is replaced per level inside the level loop.
                With StrSQL
                    .Length = 0

                    .Append("select fechamento_rota, tempo_maximo, rota_sem_funcao ")
                    .Append(" from niveis where id = @nivel_id")
                End With

                objConsult.PreparaSelectComando(StrSQL.ToString)
                objConsult.Insere_Parametro("@nivel_id", dtPESSOA.Rows(0).Item("nivel_id"), TiposCampos.Inteiro)

                dtNIVEL = objConsult.RetornaSelectComando()

                ' The configuration value must be exactly the text True to enable clearing of
                ' provisional numbers.
                If Me.minhaSESSAO.LerConfig("Desativar_Provisorio") = "True" Then
                    DesativarPeriodoProvisorio = True
                End If

                Dim ControlarUrna As Integer = 0

                ' Urn control applies only to visitors. When it is active, the automatic-side
                ' block is skipped and the caller's direction stands.
                If stuEqp.ControlarUrna And RetOnline.EhVisitante Then
                    ControlarUrna = 1
                    EquipUrna = True
                End If

                ' On automatic-side equipment the direction is inferred rather than taken from the
                ' caller. A most recent confirmed, non-denied event of type 1 on the consistency
                ' equipment makes this read an exit. Any other type, or no event at all, makes it
                ' an entry.
                If stuEqp.LadoAutomatico And ControlarUrna = 0 Then
                    EquipUrna = False

                    If equips_consistencia.Length <> 0 Then
                        StrSQL.Length = 0
                        StrSQL.Append("SELECT tipo_acesso from eventos_acessos where negado = ")
                        StrSQL.Append(objConsult.BooleanSQL(False))
                        StrSQL.Append(" and confirmado = ")
                        StrSQL.Append(objConsult.BooleanSQL(True))
                        StrSQL.Append(" and pessoa_id = ")
                        StrSQL.Append(dtPESSOA.Rows(0).Item("id"))
                        StrSQL.Append(" and equipamento_id IN ")
                        StrSQL.Append(equips_consistencia)

                        ' fechamento_rota is compared with the clock in seconds since midnight.
                        ' With closing at 18000 (05:00), a read at 07:00 sees only today's events
                        ' from 05:00 on. A read at 03:00 sees yesterday from 05:00 plus all of
                        ' today. The window uses Now, not DataHora.
                        If dtNIVEL.Rows.Count <> 0 AndAlso (dtNIVEL.Rows(0).Item("fechamento_rota") IsNot DBNull.Value AndAlso CInt(dtNIVEL.Rows(0).Item("fechamento_rota")) >= 0) Then

                            If (Comum.modPUBLICO.Segundos(Now.ToString("HH:mm:ss")) >= CInt(dtNIVEL.Rows(0).Item("fechamento_rota"))) Then
                                StrSQL.Append(" and data = " & objConsult.DataSQL(Now.Date))
                                StrSQL.Append(" and hora >= " & dtNIVEL.Rows(0).Item("fechamento_rota").ToString)
                            Else
                                StrSQL.Append(" and (data = " & objConsult.DataSQL(Now.Date))
                                StrSQL.Append(" or (data = " & objConsult.DataSQL(Now.Date.AddDays(-1)))
                                StrSQL.Append(" and hora >= " & dtNIVEL.Rows(0).Item("fechamento_rota").ToString)
                                StrSQL.Append("))")
                            End If
                        End If

                        StrSQL.Append(" order by data desc, hora desc, id desc")

                        ' Only the first row is read, which is the newest because of the ordering
                        ' above.
                        dt = objConsult.RetornaTabela(StrSQL.ToString, 1)

                        If dt.Rows.Count <> 0 Then
                            If CByte(dt.Rows.Item(0).Item(0)) = 1 Then
                                EhSaida = True
                            Else
                                EhSaida = False
                            End If
                        Else
                            EhSaida = False
                        End If

                        dt.Dispose()
                    Else
                        ' Without a consistency list, the direction comes from the stored
                        ' ultimo_acesso_entrada flag, which is written back near the end of this
                        ' method.
                        If CBool(dtPESSOA.Rows(0).Item("ultimo_acesso_entrada")) Then
                            EhSaida = True
                        Else
                            EhSaida = False
                        End If
                    End If

                    ' Only when the configured MSG_Liberado is still the default centred 16-column
                    ' LIBERADO banner is a direction banner (ENTRADA or SAIDA, without accents)
                    ' prepared. It is used later only if no other text applies, so a custom
                    ' MSG_Liberado always takes precedence.
                    dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Liberado'"

                    If dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString = Comum.modPUBLICO.CentralizaTexto("** " & Me.minhaSESSAO.TraduzPalavra("LIBERADO").ToUpper() & " **", 16) Then
                        If EhSaida Then
                            Msg_LCD = Comum.modPUBLICO.CentralizaTexto("** " & Comum.modPUBLICO.Tira_Acentos(Me.minhaSESSAO.TraduzPalavra("SAÍDA").ToUpper()) & " **", 16)
                        Else
                            Msg_LCD = Comum.modPUBLICO.CentralizaTexto("** " & Me.minhaSESSAO.TraduzPalavra("ENTRADA").ToUpper() & " **", 16)
                        End If
                    End If
                Else
                    'se o lado automatico nao esta ativado entao nao inverte o sentido
                End If

                ' The provisional window is compared by date only, with both ends inclusive. With
                ' provisorio_fim on day 10, a read on day 11 is denied and a read on day 10
                ' passes.
                If EhProvisorio = True Then
                    If Not IsDBNull(dtPESSOA.Rows(0).Item("provisorio_inicio")) Then
                        If CDate(dtPESSOA.Rows(0).Item("provisorio_inicio")) > DataHora.Date Then
                            RetOnline.Liberacao = TiposRespostaOnline.Negado

                            dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_N_Prov_Bloq'"
                            RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                        End If
                    End If

                    If Not IsDBNull(dtPESSOA.Rows(0).Item("provisorio_fim")) Then
                        If CDate(dtPESSOA.Rows(0).Item("provisorio_fim")) < DataHora.Date Then
                            RetOnline.Liberacao = TiposRespostaOnline.Negado

                            dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_N_Prov_Bloq'"
                            RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                        End If
                    End If
                Else
                    ' After a match on the regular identifier, a leftover provisional number is
                    ' cleared when Desativar_Provisorio is on.
                    If Not IsDBNull(dtPESSOA.Rows(0).Item("n_provisorio")) And DesativarPeriodoProvisorio Then
                        objPes.AlterarNumero(dtPESSOA.Rows(0).Item("id"), TiposNumero.NProvisorio, "")
                    End If
                End If

                ' Blocked and dismissed people are denied here. Only the Ativo state enters the
                ' validity and schedule section below. Livre sets Igual_Caso_Opcao, which later
                ' skips the alternation check.
                If CByte(dtPESSOA.Rows(0).Item("estado")) = TipoEstadoPessoa.Bloqueado Then
                    RetOnline.Liberacao = TiposRespostaOnline.Negado

                    dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Pessoa_Bloq'"
                    RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                End If

                If CByte(dtPESSOA.Rows(0).Item("estado")) = TipoEstadoPessoa.Desligado Then
                    RetOnline.Liberacao = TiposRespostaOnline.Negado

                    dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Pessoa_Deslig'"
                    RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                End If

                If CByte(dtPESSOA.Rows(0).Item("estado")) = TipoEstadoPessoa.Livre Then
                    Igual_Caso_Opcao = True
                End If

                ' Period-type extra blocks cover today's date. The first row whose hora_inicio to
                ' hora_fim window contains the current HH:mm and whose equipment list names this
                ' equipment (or is null, meaning all) denies the read with its own msg_display.
                ' Its obs is kept for the event description.
                StrSQL.Length = 0
                StrSQL.Append("select equipamentos, hora_inicio, hora_fim, msg_display, obs from bloqueios_extras where pessoa_id = ")
                StrSQL.Append(dtPESSOA.Rows(0).Item("id").ToString())
                StrSQL.Append(" and data_inicio <= ")
                StrSQL.Append(objConsult.DataSQL(DataHora.Date))
                StrSQL.Append(" and data_fim >= ")
                StrSQL.Append(objConsult.DataSQL(DataHora.Date))
                StrSQL.Append(" and tipo = ")
                StrSQL.Append(CType(BloqueiosExtras.TiposBloqueiosExtras.Periodo, Byte).ToString())
                StrSQL.Append(" order by hora_inicio")

                dt = objConsult.RetornaTabela(StrSQL.ToString, 0)
                ' The Finally disposes the table even when a row conversion throws inside the
                ' loop.
                Try
                    For Each dr In dt.Rows
                        ' Times are compared as minutes. A block from 08:00 to 12:00 covers a
                        ' 09:30 read because 480 <= 570 <= 720.
                        If Minutos(dr.Item("hora_inicio").ToString()) <= Minutos(DataHora.ToString("HH:mm")) And Minutos(dr.Item("hora_fim").ToString()) >= Minutos(DataHora.ToString("HH:mm")) Then
                            If Not dr.Item("equipamentos") Is DBNull.Value Then
                                ' The list is split on commas and each item is compared as exact
                                ' text, so 3,7,12 matches equipment 7, while an item with a
                                ' leading space does not.
                                If Array.IndexOf(dr.Item("equipamentos").ToString.Split(CType(",", Char)), CStr(IDEquipamento)) <> -1 Then
                                    ehBloqueioExtra = True
                                End If
                            Else
                                ehBloqueioExtra = True
                            End If
                            If ehBloqueioExtra Then
                                If dr.Item("obs") IsNot DBNull.Value Then
                                    obsBloqExtra = dr.Item("obs").ToString
                                End If
                                RetOnline.Liberacao = TiposRespostaOnline.Negado
                                RetOnline.Mensagem = dr.Item("msg_display").ToString()
                                Exit For
                            End If
                        End If
                    Next
                Finally
                    If (dt IsNot Nothing) Then
                        dt.Dispose()
                    End If
                End Try

                ' Expiry-type blocks are checked only when no period block applied, and they have
                ' no end date. One that started before today is active all day. One that starts
                ' today is active from its hora_inicio, so a 14:00 start denies reads from 14:00
                ' on.
                If ehBloqueioExtra = False Then
                    StrSQL.Length = 0
                    StrSQL.Append("select equipamentos, data_inicio, hora_inicio, msg_display, obs from bloqueios_extras where pessoa_id = ")
                    StrSQL.Append(dtPESSOA.Rows(0).Item("id").ToString())
                    StrSQL.Append(" and data_inicio <= ")
                    StrSQL.Append(objConsult.DataSQL(DataHora.Date))
                    StrSQL.Append(" and tipo = ")
                    StrSQL.Append(CType(BloqueiosExtras.TiposBloqueiosExtras.Vencimento, Byte).ToString())
                    StrSQL.Append(" order by hora_inicio")

                    Dim dtAvisosOpe As DataTable = objConsult.RetornaTabela(StrSQL.ToString, 0)
                    Try
                        For Each drAvisosOpe As DataRow In dtAvisosOpe.Rows
                            If CDate(drAvisosOpe.Item("data_inicio")) < DataHora.Date OrElse Minutos(drAvisosOpe.Item("hora_inicio").ToString()) <= Minutos(DataHora.ToString("HH:mm")) Then
                                If drAvisosOpe.Item("equipamentos") IsNot DBNull.Value Then
                                    If Array.IndexOf(drAvisosOpe.Item("equipamentos").ToString.Split(CType(",", Char)), CStr(IDEquipamento)) <> -1 Then
                                        ehBloqueioExtra = True
                                    End If
                                Else
                                    ehBloqueioExtra = True
                                End If
                                If ehBloqueioExtra Then
                                    If drAvisosOpe.Item("obs") IsNot DBNull.Value Then
                                        obsBloqExtra = drAvisosOpe.Item("obs").ToString
                                    End If
                                    RetOnline.Liberacao = TiposRespostaOnline.Negado
                                    RetOnline.Mensagem = drAvisosOpe.Item("msg_display").ToString
                                    Exit For
                                End If
                            End If
                        Next
                    Finally
                        If (dtAvisosOpe IsNot Nothing) Then
                            dtAvisosOpe.Dispose()
                        End If
                    End Try
                End If

                ' Validity is checked only for active people who have not been denied yet. A start
                ' date after today, or a start today with a later start hour, denies. An end date
                ' before today, or an end today whose end hour has already passed, denies. With an
                ' end hour of 17:30, a read at 17:30 passes and one at 17:31 does not.
                If CByte(dtPESSOA.Rows(0).Item("estado")) = TipoEstadoPessoa.Ativo And Not RetOnline.Liberacao = TiposRespostaOnline.Negado Then
                    If Not IsDBNull(dtPESSOA.Rows(0).Item("validade_data_ini")) Then
                        If CDate(dtPESSOA.Rows(0).Item("validade_data_ini")) > DataHora.Date Then
                            RetOnline.Liberacao = TiposRespostaOnline.Negado

                            dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Fora_Validade'"
                            RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                        End If

                        If CDate(dtPESSOA.Rows(0).Item("validade_data_ini")) = DataHora.Date Then
                            If Not IsDBNull(dtPESSOA.Rows(0).Item("validade_hora_ini")) Then
                                If Comum.modPUBLICO.Minutos(CStr(dtPESSOA.Rows(0).Item("validade_hora_ini"))) > Comum.modPUBLICO.Minutos(DataHora.ToString("HH:mm")) Then
                                    RetOnline.Liberacao = TiposRespostaOnline.Negado

                                    dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Fora_Validade'"
                                    RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                                End If
                            End If
                        End If
                    End If

                    If Not IsDBNull(dtPESSOA.Rows(0).Item("validade_data_fim")) Then
                        If CDate(dtPESSOA.Rows(0).Item("validade_data_fim")) < DataHora.Date Then
                            RetOnline.Liberacao = TiposRespostaOnline.Negado

                            dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Fora_Validade'"
                            RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                        End If

                        If CDate(dtPESSOA.Rows(0).Item("validade_data_fim")) = DataHora.Date Then
                            If Not IsDBNull(dtPESSOA.Rows(0).Item("validade_hora_fim")) Then
                                If Comum.modPUBLICO.Minutos(CStr(dtPESSOA.Rows(0).Item("validade_hora_fim"))) < Comum.modPUBLICO.Minutos(DataHora.ToString("HH:mm")) Then
                                    RetOnline.Liberacao = TiposRespostaOnline.Negado

                                    dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Fora_Validade'"
                                    RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                                End If
                            End If
                        End If
                    End If

                    ' A horario_id above 1 is the person's own schedule. Exactly 1 hands the
                    ' decision to the access levels. Values below 1 leave the result untouched
                    ' here.
                    If RetOnline.Liberacao <> TiposRespostaOnline.Negado Then
                        If CInt(dtPESSOA.Rows(0).Item("horario_id")) > 1 Then
                            ' The schedule test receives RetOnline together with the person, time,
                            ' equipment, function and direction, and the following steps read
                            ' RetOnline afterwards.
                            TestaHorario(dtPESSOA.Rows(0).Item("horario_id"), dtPESSOA.Rows(0).Item("id"), DataHora, IDEquipamento, Funcao, EhSaida, RetOnline)
                        ElseIf CInt(dtPESSOA.Rows(0).Item("horario_id")) = 1 Then

                            ' VERIFICAR SE TEM ALGUM NIVEL ASSOCIADO A ESTA PESSOA E EQUIPAMENTO
                            Acessos_Nivel = RetornaListaNiveisPessoaEquipamento(iTurmaUsuario, IDEquipamento)

                            ' No level linking this person to this equipment denies with
                            ' MSG_Acesso_Restr. SemNiveisAcesso is also set, which the "-" rule of
                            ' extra releases reads.
                            If Acessos_Nivel.Count = 0 Then
                                RetOnline.Liberacao = TiposRespostaOnline.Negado

                                dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Acesso_Restr'"
                                RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()

                                SemNiveisAcesso = True
                            End If

                            ' Holds the result as it stood before any level was tried. It is put
                            ' back between levels so that one level's denial does not carry into
                            ' the next.
                            Dim StatusAposTestarHorario As stuRESPOSTA_ONLINE = RetOnline

                            ' Levels are tried in order and the first one that leaves the result
                            ' granted wins. With three levels all denying, the first two denials
                            ' are undone, and the third stays together with its message.
                            For j As Integer = 0 To Acessos_Nivel.Count - 1

                                StrSQL.Remove(0, StrSQL.Length)
                                StrSQL.Append("SELECT horario_id, rota_ordem from niveis_itens where nivel_id = ")
                                StrSQL.Append(Acessos_Nivel.Item(j))
                                StrSQL.Append(" AND equipamento_id = ")
                                StrSQL.Append(IDEquipamento)

                                dtAcessoNivel = objConsult.RetornaTabela(StrSQL.ToString, 0)

                                ' A level item with horario_id 1 imposes no schedule. It also sets
                                ' Igual_Caso_Opcao, so the alternation check later is skipped.
                                If CInt(dtAcessoNivel.Rows(0).Item("horario_id")) = 1 Then
                                    Igual_Caso_Opcao = True
                                Else
                                    TestaHorario(dtAcessoNivel.Rows(0).Item("horario_id"), dtPESSOA.Rows(0).Item("id"), DataHora, IDEquipamento, Funcao, EhSaida, RetOnline)
                                End If

                                ' The route check runs only outside UsaMiniAcesso mode, only while
                                ' the read is still granted, and only when this equipment has a
                                ' rota_ordem in the level.
                                If Not Comum.modPUBLICO.UsaMiniAcesso Then
                                    ' SE LIBERADO, VERIFICA A ROTA
                                    If RetOnline.Liberacao <> TiposRespostaOnline.Negado Then
                                        If Not IsDBNull(dtAcessoNivel.Rows(0).Item("rota_ordem")) Then

                                            With StrSQL
                                                .Length = 0
                                                .Append("select fechamento_rota, tempo_maximo, rota_sem_funcao ")
                                                .Append(" from niveis where id = @nivel_id")
                                            End With

                                            objConsult.PreparaSelectComando(StrSQL.ToString)
                                            objConsult.Insere_Parametro("@nivel_id", Acessos_Nivel.Item(j), TiposCampos.Inteiro)

                                            ' Replaces dtNIVEL with this level's own row, so the
                                            ' closing time, time limit and function rule all come
                                            ' from the level being tried.
                                            dtNIVEL = objConsult.RetornaSelectComando()

                                            StrSQL.Remove(0, StrSQL.Length)
                                            ' Collects every route equipment of the level into a
                                            ' comma list such as 4, 5, 6 for the IN clause below.
                                            StrSQL.Append("SELECT equipamento_id from niveis_itens where nivel_id = ")
                                            StrSQL.Append(Acessos_Nivel.Item(j))
                                            StrSQL.Append(" and rota_ordem is not null")

                                            dtAcesso = objConsult.RetornaTabela(StrSQL.ToString, 0)

                                            EqpsRota.Length = 0
                                            For i As Integer = 0 To dtAcesso.Rows.Count - 1
                                                If EqpsRota.Length <> 0 Then
                                                    EqpsRota.Append(", ")
                                                End If
                                                EqpsRota.Append(dtAcesso.Rows(i).Item(0))
                                            Next

                                            dtAcesso.Dispose()

                                            StrSQL.Remove(0, StrSQL.Length)

                                            DadosRota.Remove(0, DadosRota.Length)

                                            ' Fetches the newest confirmed, non-denied event on
                                            ' any route equipment inside the closing window. When
                                            ' rota_sem_funcao is set, events recorded with a
                                            ' function key are excluded.
                                            StrSQL.Append("SELECT data, hora, equipamento_id, tipo_acesso from eventos_acessos where confirmado = ")
                                            StrSQL.Append(objConsult.BooleanSQL(True))
                                            StrSQL.Append(" and negado = ")
                                            StrSQL.Append(objConsult.BooleanSQL(False))
                                            StrSQL.Append(" and pessoa_id = ")
                                            StrSQL.Append(dtPESSOA.Rows(0).Item("id"))

                                            If dtNIVEL.Rows(0).Item("fechamento_rota") IsNot DBNull.Value AndAlso CInt(dtNIVEL.Rows(0).Item("fechamento_rota")) >= 0 Then

                                                If (Comum.modPUBLICO.Segundos(Now.ToString("HH:mm:ss")) >= CInt(dtNIVEL.Rows(0).Item("fechamento_rota"))) Then
                                                    StrSQL.Append(" and data = " & objConsult.DataSQL(Now.Date))
                                                    StrSQL.Append(" and hora >= " & dtNIVEL.Rows(0).Item("fechamento_rota").ToString)
                                                Else
                                                    StrSQL.Append(" and (data = " & objConsult.DataSQL(Now.Date))
                                                    StrSQL.Append(" or (data = " & objConsult.DataSQL(Now.Date.AddDays(-1)))
                                                    StrSQL.Append(" and hora >= " & dtNIVEL.Rows(0).Item("fechamento_rota").ToString)
                                                    StrSQL.Append("))")
                                                End If
                                            End If

                                            StrSQL.Append(" and equipamento_id IN (")
                                            StrSQL.Append(EqpsRota)
                                            StrSQL.Append(")")

                                            If CBool(dtNIVEL.Rows(0).Item("rota_sem_funcao")) Then
                                                StrSQL.Append(" and funcao_equipamento_id IS NULL")
                                            End If

                                            StrSQL.Append(" ORDER BY DATA DESC, HORA DESC, ID DESC")

                                            dtAcesso = objConsult.RetornaTabela(StrSQL.ToString, 1)

                                            ' With no prior route event, only the equipment at
                                            ' rota_ordem 1 may be used, and only as an entry.
                                            If dtAcesso.Rows.Count = 0 Then
                                                ' SE EQUIPAMENTO ATUAL DA ROTA NAO EH O PRIMEIRO ENTAO NAO LIBERA
                                                If CInt(dtAcessoNivel.Rows(0).Item("rota_ordem")) <> 1 Then
                                                    RetOnline.Liberacao = TiposRespostaOnline.Negado
                                                Else
                                                    ' SE EQUIPAMENTO EH O PRIMEIRO DA ROTA ENTAO NAO PODE TER SAIDA
                                                    If EhSaida Then
                                                        RetOnline.Liberacao = TiposRespostaOnline.Negado
                                                    End If
                                                End If
                                            Else
                                                ' testar se deve alternar entre entrada/saida ou permitir duas entradas seguidas
                                                Dt_Verificar_Acesso_Rota = objConsult.RetornaTabela("SELECT rota_ordem FROM niveis_itens where nivel_id = " & Acessos_Nivel.Item(j) & " AND equipamento_id = " & CStr(dtAcesso.Rows(0).Item("equipamento_id")), 0)

                                                If Dt_Verificar_Acesso_Rota.Rows.Count <> 0 Then
                                                    ' A last event at the same position as this
                                                    ' equipment is not restricted here. Otherwise an
                                                    ' exit after an entry is denied. An exit after an
                                                    ' exit must step back one position: an exit at 3
                                                    ' then one at 2 passes. An entry after an exit is
                                                    ' denied. An entry after an entry must step forward
                                                    ' one: 1 then 2 passes, while 1 then 3 is denied.
                                                    If CInt(Dt_Verificar_Acesso_Rota.Rows(0).Item("rota_ordem")) <> CInt(dtAcessoNivel.Rows(0).Item("rota_ordem")) Then
                                                        'alterar entre entrada/saida seguidas
                                                        If EhSaida Then
                                                            ' ultimo acesso CONFIRMADO foi uma ENTRADA
                                                            If CByte(dtAcesso.Rows(0).Item("tipo_acesso")) = TiposRegistroAcesso.Entrada Then
                                                                ' equipamento sendo testado deve ter a rota_ordem igual ao ultimo acesso pois deve ter uma saida antes da nova entrada
                                                                If CInt(Dt_Verificar_Acesso_Rota.Rows(0).Item("rota_ordem")) <> CInt(dtAcessoNivel.Rows(0).Item("rota_ordem")) Then
                                                                    RetOnline.Liberacao = TiposRespostaOnline.Negado
                                                                End If
                                                            Else
                                                                ' um registro de ENTRADA deve ter sido feito no equipamento anterior entao as rota_ordem devem ser sequenciais
                                                                If CInt(Dt_Verificar_Acesso_Rota.Rows(0).Item("rota_ordem")) - 1 <> CInt(dtAcessoNivel.Rows(0).Item("rota_ordem")) Then
                                                                    RetOnline.Liberacao = TiposRespostaOnline.Negado
                                                                End If
                                                            End If
                                                        Else
                                                            ' ultimo acesso CONFIRMADO foi uma SAIDA
                                                            If CByte(dtAcesso.Rows(0).Item("tipo_acesso")) = TiposRegistroAcesso.Saida Then
                                                                ' equipamento sendo testado deve ter a rota_ordem igual ao ultimo acesso pois deve ter uma ENTRADA antes da nova SAIDA
                                                                If CInt(Dt_Verificar_Acesso_Rota.Rows(0).Item("rota_ordem")) <> CInt(dtAcessoNivel.Rows(0).Item("rota_ordem")) Then
                                                                    RetOnline.Liberacao = TiposRespostaOnline.Negado
                                                                End If
                                                            Else
                                                                ' um registro de SAIDA deve ter sido feito no equipamento anterior entao as rota_ordem devem ser sequenciais
                                                                If CInt(Dt_Verificar_Acesso_Rota.Rows(0).Item("rota_ordem")) + 1 <> CInt(dtAcessoNivel.Rows(0).Item("rota_ordem")) Then
                                                                    RetOnline.Liberacao = TiposRespostaOnline.Negado
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                                Dt_Verificar_Acesso_Rota.Dispose()
                                            End If

                                            ' A denial at this point can only come from the route
                                            ' test, because the block runs only for granted reads,
                                            ' so it gets MSG_Fora_Rota.
                                            If RetOnline.Liberacao = TiposRespostaOnline.Negado Then
                                                dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Fora_Rota'"
                                                RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                                            ElseIf dtAcesso.Rows.Count > 0 AndAlso dtNIVEL.Rows(0).Item("tempo_maximo") IsNot DBNull.Value Then
                                                If (CInt(dtAcesso.Rows(0).Item("tipo_acesso")) = TiposRegistroAcesso.Entrada And Not EhSaida) Or (CInt(dtAcesso.Rows(0).Item("tipo_acesso")) = TiposRegistroAcesso.Saida And EhSaida) Then
                                                    Data_Fecha_Rota = dtAcesso.Rows(0).Item("data")
                                                    Data_Fecha_Rota = Data_Fecha_Rota.AddSeconds(dtAcesso.Rows(0).Item("hora"))
                                                    Data_Fecha_Rota = Data_Fecha_Rota.AddSeconds(dtNIVEL.Rows(0).Item("tempo_maximo"))

                                                    If Data_Fecha_Rota < DataHora Then
                                                        GravaErro(minhaSESSAO, New Exception("6"))
                                                        RetOnline.Liberacao = TiposRespostaOnline.Negado
                                                        dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Tempo_esgotado'"
                                                        RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                                                    End If
                                                End If
                                            End If

                                            dtAcesso.Dispose()
                                        End If
                                    End If
                                End If

                                dtAcessoNivel.Dispose()

                                ' Stops at the first level that grants. The snapshot is restored
                                ' only when another level is still left to try.
                                If Not RetOnline.Liberacao = TiposRespostaOnline.Negado Then
                                    Exit For
                                Else
                                    If j < Acessos_Nivel.Count - 1 Then
                                        RetOnline = StatusAposTestarHorario
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' Any denial still standing in this active-person branch, such as from
                    ' validity, schedule or levels, makes each of the person's classes get a
                    ' chance. A class qualifies when its equipment list contains this equipment or
                    ' is null, and it has a schedule. The loop ends as soon as the result is no
                    ' longer denied.
                    If RetOnline.Liberacao = TiposRespostaOnline.Negado Then
                        'NAO CONSEGUIU LIBERAR ACESSO POR NIVEL DA PESSOA
                        'TERA QUE TESTAR SE ESTA EM ALGUMA TURMA DE ESTUDANTES/ALUNOS

                        StrSQL.Length = 0
                        ' The class-ID list is placed after IN below; an empty result means the
                        ' person is in no class and the step is skipped.
                        StrSQL.Append(objTurma.RetornaTurmasPessoa(dtPESSOA.Rows(0).Item("id")))

                        If StrSQL.Length > 0 Then
                            dt = objConsult.RetornaTabela("select horario_id, equipamentos from turmas where id in " & StrSQL.ToString, 0)
                            Try
                                For Each dr In dt.Rows
                                    Alt_Eqp = False
                                    If Not dr.Item("equipamentos") Is DBNull.Value Then
                                        If (objTurma.EquipsStringToLista(dr.Item("equipamentos").ToString)).Contains(IDEquipamento) Then
                                            Alt_Eqp = True
                                        End If
                                    Else
                                        Alt_Eqp = True
                                    End If
                                    If Alt_Eqp = True Then
                                        If Not dr.Item("horario_id") Is DBNull.Value Then
                                            TestaHorario(dr.Item("horario_id"), dtPESSOA.Rows(0).Item("id"),
                                                               DataHora, IDEquipamento, Funcao, EhSaida, RetOnline)
                                        End If
                                    End If

                                    If Not RetOnline.Liberacao = TiposRespostaOnline.Negado Then
                                        Exit For
                                    End If
                                Next
                            Finally
                                If (dt IsNot Nothing) Then
                                    dt.Dispose()
                                End If
                            End Try
                        End If
                    End If

                    ' With automatic side and no urn, the direction was just inferred from the
                    ' last event, so the alternation check would always agree with it and is
                    ' skipped.
                    If stuEqp.LadoAutomatico = True And EquipUrna = False Then
                        Igual_Caso_Opcao = True
                    End If

                    'So verifica se tem acessos feito caso nao seja a primeira entrada do dia
                    If RetOnline.Liberacao <> TiposRespostaOnline.Negado And equips_consistencia.Length <> 0 And Not Igual_Caso_Opcao Then
                        StrSQL.Remove(0, StrSQL.Length)
                        StrSQL.Append("SELECT tipo_acesso from eventos_acessos where negado = ")
                        StrSQL.Append(objConsult.BooleanSQL(False))
                        StrSQL.Append(" and confirmado = ")
                        StrSQL.Append(objConsult.BooleanSQL(True))
                        StrSQL.Append(" and pessoa_id = ")
                        StrSQL.Append(dtPESSOA.Rows(0).Item("id"))
                        StrSQL.Append(" and equipamento_id IN ")
                        StrSQL.Append(equips_consistencia)
                        StrSQL.Append(" order by data desc, hora desc, id desc")

                        dt = objConsult.RetornaTabela(StrSQL.ToString, 1)

                        If dt.Rows.Count <> 0 Then
                            If EhSaida Then
                                stuAcesso.TipoAcesso = TiposRegistroAcesso.Saida
                                stuAcesso.Descricao = Me.minhaSESSAO.TraduzPalavra("Saída")
                            Else
                                stuAcesso.TipoAcesso = TiposRegistroAcesso.Entrada
                                stuAcesso.Descricao = Me.minhaSESSAO.TraduzPalavra("Entrada")
                            End If

                            If CInt(dt.Rows(0).Item(0)) = stuAcesso.TipoAcesso Then
                                RetOnline.Liberacao = TiposRespostaOnline.Negado

                                If EhSaida Then
                                    dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Saida_Neg'"
                                Else
                                    dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Entrada_Neg'"
                                End If

                                RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                            End If
                        End If
                    End If

                    ' The financial check runs after every earlier grant in this branch and can
                    ' still deny with MSG_Consultar_Finan.
                    If objCR.ConsultarAcesso(dtPESSOA.Rows(0).Item("id")) = False Then
                        RetOnline.Liberacao = TiposRespostaOnline.Negado

                        dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Consultar_Finan'"
                        RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                    End If
                End If

                ' Per-equipment inspection counter held in arrCONFIGS. With RevistaAcessos 3, the
                ' counter goes from 0 to 3 over three grants. The fourth read finds 3 >= 3, is
                ' denied with MSG_Aguardar_Rev and resets the counter to 0.
                If (RetOnline.Liberacao <> TiposRespostaOnline.Negado) And (stuEqp.RevistaAcessos <> 0) Then
                    For m As Integer = 0 To Me.lstEQUIPAMENTOS.Count - 1
                        If IDEquipamento = Me.lstEQUIPAMENTOS.Item(m).ID Then
                            If (Me.arrCONFIGS(m).RevistaVezes >= stuEqp.RevistaAcessos) Then
                                Me.arrCONFIGS(m).RevistaVezes = 0
                                RetOnline.Liberacao = TiposRespostaOnline.Negado
                                dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Aguardar_Rev'"
                                RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                            Else
                                Me.arrCONFIGS(m).RevistaVezes += 1
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Room capacity, with IntervaloEntreRegistros holding quantidade_atual. An exit
                ' lowers the count when it is above zero. An entry is denied when lotacao_maxima
                ' is null or already reached. With a maximum of 50, a count of 49 admits and saves
                ' 50, and a count of 50 denies. Turn-controlled equipment reads the count but does
                ' not save it here.
                If (RetOnline.Liberacao <> TiposRespostaOnline.Negado) And (stuEqp.AmbienteID <> 0) Then
                    'nao sera verificada lotacao se nao autoriza, caso de funcao nao autorizada
                    dtEqpAmbiente = objConsult.RetornaTabela("select lotacao_maxima, quantidade_atual from ambientes where id = " & stuEqp.AmbienteID, 0)

                    If dtEqpAmbiente.Rows.Count <> 0 Then
                        IntervaloEntreRegistros = 0

                        If Not IsDBNull(dtEqpAmbiente.Rows(0).Item("quantidade_atual")) Then
                            IntervaloEntreRegistros = dtEqpAmbiente.Rows(0).Item("quantidade_atual")
                        End If

                        If EhSaida Then
                            If Not IntervaloEntreRegistros = 0 And Not (stuEqp.ControlarGiro) Then
                                objAmbiente.SalvaQuantidadeAtual(stuEqp.AmbienteID, IntervaloEntreRegistros - 1)
                            End If
                        Else
                            If (IsDBNull(dtEqpAmbiente.Rows(0).Item("lotacao_maxima"))) OrElse (IntervaloEntreRegistros >= CInt(dtEqpAmbiente.Rows(0).Item("lotacao_maxima"))) Then
                                RetOnline.Liberacao = TiposRespostaOnline.Negado
                                dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Amb_Lotado'"
                                RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                            Else
                                If Not (stuEqp.ControlarGiro) Then
                                    objAmbiente.SalvaQuantidadeAtual(stuEqp.AmbienteID, IntervaloEntreRegistros + 1)
                                End If
                            End If
                        End If
                    End If

                    dtEqpAmbiente.Dispose()
                End If

                ' A denied person with liberacao_imediata is granted once as master, and the flag
                ' is then saved through SalvaLiberacaoImediata. Otherwise the Master argument
                ' grants regardless of any denial above.
                If (RetOnline.Liberacao = TiposRespostaOnline.Negado) AndAlso dtPESSOA.Rows(0).Item("liberacao_imediata") Then
                    Master = True
                    RetOnline.Liberacao = TiposRespostaOnline.AmbosOsLados
                    objPes.SalvaLiberacaoImediata(dtPESSOA.Rows(0).Item("id"), False, True)
                Else
                    If Master Then
                        RetOnline.Liberacao = TiposRespostaOnline.AmbosOsLados
                    End If
                End If

                ' Extra releases are looked at only for denied reads. The first row for today
                ' whose time window covers now grants the read, unless its equipment list leaves
                ' this equipment out. The value "-" grants only when the person has some level for
                ' this equipment. A grant here marks the event as Master.
                If RetOnline.Liberacao = TiposRespostaOnline.Negado Then
                    StrSQL.Remove(0, StrSQL.Length)
                    StrSQL.Append("SELECT equipamentos, hora_inicio, hora_fim  FROM Liberacoes_Extras WHERE pessoa_id = ")
                    StrSQL.Append(dtPESSOA.Rows(0).Item("id"))
                    StrSQL.Append(" AND data_inicio <= ")
                    StrSQL.Append(objConsult.DataSQL(DataHora.Date))
                    StrSQL.Append(" AND DATA_FIM >= ")
                    StrSQL.Append(objConsult.DataSQL(DataHora.Date))
                    StrSQL.Append(" order by hora_inicio")

                    dtLibExtra = objConsult.RetornaTabela(StrSQL.ToString, 0)

                    For j As Integer = 0 To dtLibExtra.Rows.Count - 1
                        If Minutos(dtLibExtra.Rows(j).Item("hora_inicio")) <= Minutos(DataHora.ToString("HH:mm")) AndAlso Minutos(dtLibExtra.Rows(j).Item("hora_fim")) >= Minutos(DataHora.ToString("HH:mm")) Then
                            RetOnline.Liberacao = TiposRespostaOnline.AmbosOsLados

                            If Not IsDBNull(dtLibExtra.Rows(j).Item("equipamentos")) Then
                                If CStr(dtLibExtra.Rows(j).Item("equipamentos")) = "-" Then
                                    If SemNiveisAcesso Then
                                        RetOnline.Liberacao = TiposRespostaOnline.Negado
                                    End If
                                Else
                                    ' Starts from a one-element array, so the lookup below still
                                    ' has a list if the split throws.
                                    EquipsLiberacao = New String(0) {}
                                    Try
                                        EquipsLiberacao = dtLibExtra.Rows(j).Item("equipamentos").ToString.Split(CType(",", Char))
                                    Catch ex As Exception
                                    End Try

                                    If Array.IndexOf(EquipsLiberacao, CStr(IDEquipamento)) = -1 Then
                                        RetOnline.Liberacao = TiposRespostaOnline.Negado
                                    End If
                                End If
                            End If

                            If Not RetOnline.Liberacao = TiposRespostaOnline.Negado Then
                                Master = True
                                RetOnline.Mensagem = ""
                                Exit For
                            End If
                        End If
                    Next

                    dtLibExtra.Dispose()
                End If

                'controla estacionamento nao faz parte do refinamento, controle deve ser feito via modulo presenca
                If Not RetOnline.Liberacao = TiposRespostaOnline.Negado And stuEqp.ControlarEstacionamento Then
                End If

                ' A grant is turned into a concrete direction. The display text is then chosen in
                ' order of priority: a specific message for this person and equipment, a birthday
                ' greeting, an expiry notice, the direction banner, and finally MSG_Liberado
                ' followed by the name.
                If RetOnline.Liberacao <> TiposRespostaOnline.Negado Then
                    If EhSaida Then
                        RetOnline.Liberacao = TiposRespostaOnline.Saida
                    Else
                        RetOnline.Liberacao = TiposRespostaOnline.Entrada
                    End If

                    If xUSA_NFOLHA_MENSAGEM Then
                        DtMsgLcd = FormataNFolhaDisplay(dtPESSOA.Rows(0).Item("n_folha"))
                    Else
                        DtMsgLcd = CStr(dtPESSOA.Rows(0).Item("NOME"))
                    End If

                    ' Unregistered installations show the demonstration text in place of the name.
                    If Not minhaSESSAO.EhSistemaRegistrado() Then
                        DtMsgLcd = minhaSESSAO.TraduzPalavra("Em Demonstração")
                    End If

                    ' The name is cut to 16 characters, one display line. Padding it to 16 below
                    ' makes the appended message begin on the second line.
                    If DtMsgLcd.Length > 16 Then
                        DtMsgLcd = DtMsgLcd.Substring(0, 16)
                    End If

                    objMSG = New MensagensEspecificas(Me.minhaSESSAO)
                    idMSG = objMSG.RetornaID(iTurmaUsuario, IDEquipamento, False)

                    If idMSG > 0 Then
                        objMSG.LocalizarMensagem(idMSG, stuMSG)

                        RetOnline.Mensagem = stuMSG.Mensagem
                    Else
                        RetOnline.Mensagem = String.Empty

                        If String.IsNullOrEmpty(RetOnline.Mensagem) Then
                            'Se deve exibir os aniversariantes
                            If _exibirAniversarios AndAlso dtPESSOA.Rows(0).Item("nascimento") IsNot DBNull.Value Then
                                AniversarioPessoa = dtPESSOA.Rows(0).Item("nascimento")

                                If AniversarioPessoa.Day = Now.Day And AniversarioPessoa.Month = Now.Month Then
                                    dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Feliz_Aniver'"
                                    RetOnline.Mensagem = DtMsgLcd.PadRight(16, " "c) & dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString()
                                End If
                            End If
                        End If

                        If String.IsNullOrEmpty(RetOnline.Mensagem) Then
                            RetOnline.Mensagem = objAviso.VerificaMensagemVencimento(iTurmaUsuario)

                            If Not String.IsNullOrEmpty(RetOnline.Mensagem) Then
                                RetOnline.Mensagem = DtMsgLcd.PadRight(16, " "c) & RetOnline.Mensagem
                            End If
                        End If

                        If String.IsNullOrEmpty(RetOnline.Mensagem) Then
                            If Not String.IsNullOrEmpty(Msg_LCD) Then
                                RetOnline.Mensagem = Msg_LCD & DtMsgLcd
                            End If
                        End If

                        If String.IsNullOrEmpty(RetOnline.Mensagem) Then
                            dtMSG_ONLINE.DefaultView.RowFilter = "nome = 'MSG_Liberado'"
                            RetOnline.Mensagem = dtMSG_ONLINE.DefaultView.Item(0).Item("valor").ToString() & DtMsgLcd
                        End If
                    End If
                End If
            End If

            ' Hora is seconds since midnight, truncated; a read at 14:05:30.8 gives 50730.
            ' dtPESSOA has at least one row here, since every path without a person has already
            ' left the Try.
            stuAcesso.Data = DataHora.Date
            stuAcesso.EquipamentoID = stuEqp.ID
            stuAcesso.Hora = Fix(DataHora.TimeOfDay.TotalSeconds)
            stuAcesso.Negado = (RetOnline.Liberacao = TiposRespostaOnline.Negado)
            stuAcesso.PessoaID = dtPESSOA.Rows(0).Item("id")

            If EhSaida Then
                stuAcesso.TipoAcesso = TiposRegistroAcesso.Saida
            Else
                stuAcesso.TipoAcesso = TiposRegistroAcesso.Entrada
            End If

            ' Granted events are described by the translated direction. Denied events get the
            ' display message, prefixed by the extra-block tag when an extra block caused the
            ' denial. The block's obs is copied into the person's notes only when
            ' Gravar_Aviso_Bloq_Extra is True and the obs is not empty.
            Select Case RetOnline.Liberacao
                Case TiposRespostaOnline.Saida
                    stuAcesso.Descricao = Me.minhaSESSAO.TraduzPalavra("Saída")
                Case TiposRespostaOnline.Entrada
                    stuAcesso.Descricao = Me.minhaSESSAO.TraduzPalavra("Entrada")
                Case TiposRespostaOnline.Negado
                    If ehBloqueioExtra Then
                        stuAcesso.Descricao = Me.minhaSESSAO.TraduzPalavra("ACESSO").ToUpper() & " " & Me.minhaSESSAO.TraduzPalavra("NEGADO") & " - " & Me.minhaSESSAO.TraduzPalavra("Bloqueio Extra") & ": "
                        If (minhaSESSAO.LerConfig("Gravar_Aviso_Bloq_Extra").Equals("True") And Not String.IsNullOrEmpty(obsBloqExtra)) Then
                            objPes.GravarAvisoEmObs(dtPESSOA.Rows(0).Item("id"), obsBloqExtra)
                        End If
                    Else
                        stuAcesso.Descricao = ""
                    End If
                    stuAcesso.Descricao &= RetOnline.Mensagem
            End Select

            ' Granted events get " - Master" and, when a function key was used, a two-digit
            ' suffix, so Funcao 7 appends " - F07" and looks up that function's ID.
            If RetOnline.Liberacao <> TiposRespostaOnline.Negado Then
                If Master Then
                    stuAcesso.Descricao &= " - Master"
                End If
                If Funcao <> 255 Then
                    stuAcesso.Descricao &= " - F" & Funcao.ToString("00")
                    stuAcesso.FuncaoEquipID = objFunc.RetornaID(Funcao.ToString)
                End If
            End If

            ' Events start confirmed. A granted read on turn-controlled equipment stays
            ' unconfirmed, so the confirmed-only queries above ignore it. It is parked in that
            ' equipment's AcessoGiro slot, and any other outcome clears the slot.
            stuAcesso.Confirmado = True

            ' Decides whether the event is inserted at the end. The repeated-access window and the
            ' ignore-registration setting can clear it.
            NaoPossuiAntigoControleOnline = True

            'Se eh um acesso negado, nao testa o intervalo
            If (RetOnline.Liberacao <> TiposRespostaOnline.Negado) And (ControleAntiPassBack <> 0) Then
                StrSQL.Remove(0, StrSQL.Length)
                StrSQL.Append("SELECT id FROM eventos_ACESSOS WHERE PESSOA_ID = ")
                StrSQL.Append(dtPESSOA.Rows(0).Item("id"))
                StrSQL.Append(" AND DATA = ")
                StrSQL.Append(objConsult.DataSQL(DataHora.Date))
                StrSQL.Append(" AND NEGADO = ")
                StrSQL.Append(objConsult.BooleanSQL(False))
                StrSQL.Append(" AND CONFIRMADO = ")
                StrSQL.Append(objConsult.BooleanSQL(True))
                StrSQL.Append(" AND HORA >= ")
                StrSQL.Append(Comum.modPUBLICO.Segundos(DataHora.ToString("HH:mm")) - (ControleAntiPassBack * 60))
                StrSQL.Append(" AND HORA <= ")
                StrSQL.Append(Comum.modPUBLICO.Segundos(DataHora.ToString("HH:mm")))

                If objConsult.TemRegistros(StrSQL.ToString, 0) Then
                    NaoPossuiAntigoControleOnline = False
                End If
            End If

            'Se eh um acesso negado, nao testa o control
            If Not RetOnline.Liberacao = TiposRespostaOnline.Negado And stuEqp.ControlarGiro Then
                stuAcesso.Confirmado = False
            End If

            For i As Integer = 0 To Me.lstEQUIPAMENTOS.Count - 1
                If IDEquipamento = Me.lstEQUIPAMENTOS.Item(i).ID Then
                    If Not RetOnline.Liberacao = TiposRespostaOnline.Negado And stuEqp.ControlarGiro Then
                        Me.arrCONFIGS(i).AcessoGiro = stuAcesso
                    Else
                        Me.arrCONFIGS(i).AcessoGiro = Nothing
                    End If
                    Exit For
                End If
            Next

            ' Equipment set to ignore exits or entries stores no event in that direction, whether
            ' granted or denied.
            If (stuEqp.IgnorarRegistro <> Galnelia.Comum.Equipamentos.TiposIgnorarRegistro.Nenhum) Then
                If (EhSaida And stuEqp.IgnorarRegistro = Galnelia.Comum.Equipamentos.TiposIgnorarRegistro.Saida) Then
                    NaoPossuiAntigoControleOnline = False
                ElseIf (Not EhSaida And stuEqp.IgnorarRegistro = Galnelia.Comum.Equipamentos.TiposIgnorarRegistro.Entrada) Then
                    NaoPossuiAntigoControleOnline = False
                End If
            End If

            'Apaga o registro/Nunca salva
            If (RetOnline.Liberacao = TiposRespostaOnline.Saida) And (stuEqp.DesativarVisitantes) And Not (stuEqp.ControlarGiro) Then
                If (RetOnline.EhVisitante) Then
                    If Not IsDBNull(dtPESSOA.Rows(0).Item("validade_data_fim")) Then
                        If CDate(dtPESSOA.Rows(0).Item("validade_data_fim")) > Now.Date Then
                            stuEqp.DesativarVisitantes = False
                        End If
                    Else
                        stuEqp.DesativarVisitantes = False
                    End If

                    If (stuEqp.DesativarVisitantes = True) Then
                        objPes.AlterarNumero(dtPESSOA.Rows(0).Item("id"), TiposNumero.NIdentificador, "")
                    End If
                End If
            End If

            ' Under this special installation flag the description is replaced by a fixed text.
            If Comum.modPUBLICO.ESPECIAL_MIDATEC Then
                stuAcesso.Descricao = "Carregado"
            End If

            ' Keeps the stored flag that the direction inference reads when there is no
            ' consistency list, but only for granted, non-turn-controlled reads.
            If (RetOnline.Liberacao <> TiposRespostaOnline.Negado) And (stuEqp.LadoAutomatico) And Not (stuEqp.ControlarGiro) Then
                objPes.SalvaUltimoAcessoEntrada(dtPESSOA.Rows(0).Item("id"), Not EhSaida) 'o metodo salva o contrário, por isso esta negação
            End If

            ' Listeners receive the equipment, the person details with an empty text for a null
            ' identifier or RG, the photo, the final message and the decision.
            If ExibirDadosOnline Then
                Dim infoAcessoOnline As New stuDADOSONLINE
                infoAcessoOnline.EquipamentoId = IDEquipamento
                infoAcessoOnline.EquipamentoCodigo = stuEqp.Codigo
                infoAcessoOnline.EquipamentoDescricao = stuEqp.Descricao
                infoAcessoOnline.PessoaID = dtPESSOA.Rows(0).Item("id")

                If IsDBNull(dtPESSOA.Rows(0).Item("n_identificador")) Then
                    infoAcessoOnline.PessoaNIdentificador = ""
                Else
                    infoAcessoOnline.PessoaNIdentificador = dtPESSOA.Rows(0).Item("n_identificador")
                End If

                infoAcessoOnline.PessoaNome = dtPESSOA.Rows(0).Item("nome")
                infoAcessoOnline.PessoaClassificacao = dtPESSOA.Rows(0).Item("classif")

                If IsDBNull(dtPESSOA.Rows(0).Item("rg")) Then
                    infoAcessoOnline.PessoaRG = ""
                Else
                    infoAcessoOnline.PessoaRG = dtPESSOA.Rows(0).Item("rg")
                End If

                infoAcessoOnline.PessoaFoto = objPes.AbreFoto(dtPESSOA.Rows(0).Item("id"), 1)
                infoAcessoOnline.Mensagem = RetOnline.Mensagem
                infoAcessoOnline.Resposta = RetOnline.Liberacao

                RaiseEvent RegistroOnline(infoAcessoOnline)
            End If

            ' The training sheet is printed on its own thread with the person ID, so the device
            ' response does not wait for printing.
            If RetOnline.Liberacao <> TiposRespostaOnline.Negado Then
                If stCONFIGIMPRESSAO.AtivarImpressao AndAlso ValidarImpressaoFichaTreino(dtPESSOA.Rows(0).Item("id"), IDEquipamento, RetOnline.Liberacao, objConsult) Then
                    Dim imprimirTreino As Thread = New Thread(AddressOf ImprimirFichaTreino)
                    imprimirTreino.Start(dtPESSOA.Rows(0).Item("id"))
                End If
            End If

            ' The event is inserted only when no rule above suppressed it.
            If NaoPossuiAntigoControleOnline Then
                objAcessos.IncluirAcessos(stuAcesso)
            End If

            ' The text loses its accents and is padded to at least 32 characters, two 16-column
            ' lines; for example, ANA becomes ANA followed by 29 spaces. Longer text is left as it
            ' is.
            RetOnline.Mensagem = Comum.modPUBLICO.Tira_Acentos(RetOnline.Mensagem)

            If RetOnline.Mensagem.Length < 32 Then
                RetOnline.Mensagem = RetOnline.Mensagem.PadRight(32)
            End If

            ' The person and level tables are disposed only on the normal path; early exits and
            ' exceptions skip these lines.
            dtNIVEL.Dispose()
            dtPESSOA.Dispose()
        Catch ex As Exception
            ' Any exception becomes a denial shown as two centred 16-column lines, access denied
            ' and server failure. The exception is passed on to listeners, and an event is stored
            ' only if the failure came after the insert.
            RetOnline.Liberacao = TiposRespostaOnline.Negado
            RetOnline.Mensagem = Comum.modPUBLICO.CentralizaTexto(Me.minhaSESSAO.TraduzPalavra("ACESSO").ToUpper() & "  " & Me.minhaSESSAO.TraduzPalavra("NEGADO").ToUpper(), 16) & Comum.modPUBLICO.CentralizaTexto(Me.minhaSESSAO.TraduzPalavra("Falha") & " " & Me.minhaSESSAO.TraduzPalavra("Servidor"), 16)

            RaiseEvent GerouException(ex)
        End Try

        ' Runs on every path, including early exits and exceptions. It receives the person's (OLD)
        ' and equipment's (NOVA) process IDs, the person ID and the filters, with DBNull or 0
        ' wherever they were never read.
        VerificaProcesso(RetOnline, processoliberadoLivreOLD, processonegadoLivreOLD, processoliberadoLivreNOVA, processonegadoLivreNOVA,
                         iTurmaUsuario, filtro1, filtro2, filtro3, filtro4, filtro5)

        Return RetOnline
    End Function

#End Region

End Class
