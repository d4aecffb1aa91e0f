' Drives Inner access-control devices through the EasyInner library. It opens and closes the
' communication port, answers online access requests, and builds the schedule and card tables and
' the online/offline switching settings sent to a device. ResponderOnline finds the device's
' position in ListaInnersOnline and uses that index for lstESTADOS and variaveis_on, so those
' collections must stay aligned with the list. RetornaHorarios builds the numbered schedule table
' that RetornaPessoas reads, so it must run first and its result be passed in. Conectar and
' Desconectar leave the port untouched while ComunicandoOffineDuranteOnline is set.
Imports System.IO
Imports System.Text
Imports Galnelia.Comum.Equipamentos

Partial Public Class Inner

    Implements IEquipamentoOffline

    ''' <summary>
    ''' Responde se o funcionário pode ou não passar
    ''' </summary>
    ''' <param name="Resposta">Especifica a resposta. Ver o arquivo GalneliaSDK.txt na pasta de help</param>
    Public Sub ResponderOnline(Equip As Equipamentos.stuEQUIPAMENTO, Resposta As stuRESPOSTA_ONLINE, usou_funcao As Boolean, ativar_urna As Boolean)

        ' inner_id is the device code used in EasyInner calls, while inner_on is the device's
        ' index in ListaInnersOnline and the parallel per-device collections.
        Dim i As Integer
        Dim inner_on As Integer
        Dim inner_id As Integer

        ' The device configuration decides the turnstile direction and which relays fire for each
        ' kind of release.
        Dim Config As ConfigInner = RetornaConfig(Equip.Config)

        inner_id = CInt(Equip.Codigo)

        'Ver qual é o inner 

        For i = 0 To ListaInnersOnline.Count - 1

            ' Every entry is scanned without stopping early, so if two entries share a code the
            ' last match wins.
            Dim DadosEquipM As Equipamentos.stuEQUIPAMENTO = ListaInnersOnline.Item(i)
            If DadosEquipM.Codigo = Equip.Codigo Then
                inner_on = i
            End If
        Next

        ' A denial gets a long beep and the response text. It also clears espera_giro, so no
        ' turnstile turn is awaited for this device.
        If Resposta.Liberacao = TiposRespostaOnline.Negado Then

            AcionarBipLongo(inner_id)
            EnviarMensagemPadraoOnLine(inner_id, 0, Tira_Acentos(Resposta.Mensagem))
            lstESTADOS(inner_on) = EstadoOnline.EnviarMensagemPadraoOnline
            variaveis_on(inner_on).inicio_msg = Now
            variaveis_on(inner_on).espera_giro = False

        Else

            ' On a granted access, only a device without a turnstile beeps. A turnstile device
            ' signals through its release instead.
            If ListaInnersOnline.Item(inner_on).Catraca = False Then

                AcionarBipCurto(inner_id)

            End If

            ' When the card is to be collected, the response text is replaced by two 16-character
            ' centred lines, so the display shows exactly two rows.
            If ativar_urna = True Then

                Resposta.Mensagem = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Recolhendo o")), 16)
                Resposta.Mensagem = Resposta.Mensagem & CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Cartão").ToLower), 16)

            End If

            EnviarMensagemPadraoOnLine(inner_id, 0, Tira_Acentos(Resposta.Mensagem))

            ' Card collection fires relay 2 only and skips every turnstile release and the
            ' direction-based relay rules below.
            If ativar_urna = True Then

                AcionarRele2(inner_id)

            ElseIf Resposta.Liberacao = TiposRespostaOnline.Entrada Then

                ' The turnstile is released only on devices flagged with one, and CatracaInvertida
                ' swaps which side counts as entry.
                If ListaInnersOnline.Item(inner_on).Catraca = True Then

                    If Config.CatracaInvertida Then
                        LiberarCatracaEntradaInvertida(inner_id)
                    Else
                        LiberarCatracaEntrada(inner_id)
                    End If

                End If

                If Config.AcionarRelesEmOn Then

                    ' The condition reduces to "not (usou_funcao and NaoAcionarSeFuncao)". Relays
                    ' are skipped only when a function key was used and the configuration forbids
                    ' firing in that case.
                    If (usou_funcao AndAlso Config.NaoAcionarSeFuncao = False) OrElse usou_funcao = False Then

                        ' Relay 1 is considered only on devices without a turnstile, while relay 2
                        ' is considered on any device.
                        If ListaInnersOnline.Item(inner_on).Catraca = False Then
                            If Config.Rele1.Acionar = TipoRele.Entrada Or Config.Rele1.Acionar = TipoRele.EntradaOuSaida Then
                                AcionarRele1(inner_id)
                            End If
                        End If
                        ' A relay fires for an entry when it is set to Entrada or EntradaOuSaida.
                        ' Saida-only relays stay idle.
                        If Config.Rele2.Acionar = TipoRele.Entrada Or Config.Rele2.Acionar = TipoRele.EntradaOuSaida Then
                            AcionarRele2(inner_id)
                        End If

                    End If

                End If

            ElseIf Resposta.Liberacao = TiposRespostaOnline.Saida Then

                If ListaInnersOnline.Item(inner_on).Catraca = True Then

                    If Config.CatracaInvertida Then
                        LiberarCatracaSaidaInvertida(inner_id)
                    Else
                        LiberarCatracaSaida(inner_id)
                    End If

                End If

                If Config.AcionarRelesEmOn Then

                    If (usou_funcao AndAlso Config.NaoAcionarSeFuncao = False) OrElse usou_funcao = False Then

                        If ListaInnersOnline.Item(inner_on).Catraca = False Then
                            If Config.Rele1.Acionar = TipoRele.Saida Or Config.Rele1.Acionar = TipoRele.EntradaOuSaida Then
                                AcionarRele1(inner_id)
                            End If
                        End If
                        If Config.Rele2.Acionar = TipoRele.Saida Or Config.Rele2.Acionar = TipoRele.EntradaOuSaida Then
                            AcionarRele2(inner_id)
                        End If

                    End If

                End If

            ElseIf Resposta.Liberacao = TiposRespostaOnline.AmbosOsLados Then

                ' A release in both directions opens the turnstile both ways. It also fires any
                ' relay set to Entrada, Saida or EntradaOuSaida, under the same function-key and
                ' turnstile rules as above.
                If ListaInnersOnline.Item(inner_on).Catraca = True Then

                    LiberarCatracaDoisSentidos(inner_id)

                End If

                If Config.AcionarRelesEmOn Then

                    If (usou_funcao AndAlso Config.NaoAcionarSeFuncao = False) OrElse usou_funcao = False Then

                        If ListaInnersOnline.Item(inner_on).Catraca = False Then
                            If Config.Rele1.Acionar = TipoRele.Entrada Or Config.Rele1.Acionar = TipoRele.Saida Or Config.Rele1.Acionar = TipoRele.EntradaOuSaida Then
                                AcionarRele1(inner_id)
                            End If
                        End If
                        If Config.Rele2.Acionar = TipoRele.Entrada Or Config.Rele2.Acionar = TipoRele.Saida Or Config.Rele2.Acionar = TipoRele.EntradaOuSaida Then
                            AcionarRele2(inner_id)
                        End If

                    End If

                End If

            End If

            ' Both granted and denied answers put the device into the message-display state and
            ' stamp inicio_msg with the current time.
            lstESTADOS(inner_on) = EstadoOnline.EnviarMensagemPadraoOnline
            variaveis_on(inner_on).inicio_msg = Now

        End If

    End Sub

    ''' <summary>
    ''' Finaliza o modo online
    ''' </summary>
    Public Sub FinalizarOnline()

        ' Only raises the PararOnline flag; this method sends nothing to the equipment itself.
        PararOnline = True

    End Sub

    Private Sub GeraEventoOnline(obj As Object)

        ' The argument must hold a stuREGONLINE. Its fields are passed to RegistroOnline in the
        ' event's parameter order.
        Dim StuRegOnline As stuREGONLINE = CType(obj, stuREGONLINE)

        RaiseEvent RegistroOnline(StuRegOnline.Equipamento, StuRegOnline.Cracha, StuRegOnline.Tipo, StuRegOnline.Master, StuRegOnline.Funcao, StuRegOnline.GravarGiro, StuRegOnline.Origem, StuRegOnline.Periferico)

    End Sub

    Private Function Conectar(DadosEquip As Equipamentos.stuEQUIPAMENTO) As Boolean

        ' Defaults to pinging the device after the port opens.
        Return Conectar(DadosEquip, False)

    End Function

    Private Function Conectar(DadosEquip As Equipamentos.stuEQUIPAMENTO, NaoPingar As Boolean) As Boolean

        Dim TipoConexao As Byte = 0
        Dim PortaSerial As Integer = 0

        ' While offline communication runs during online mode, it reports success without touching
        ' the port, so an open channel is not closed and reopened.
        If ComunicandoOffineDuranteOnline Then Return True

        ' The native library must sit in the application folder and have a private version part of
        ' at least VERSAO_DLL. Otherwise an exception is thrown rather than False returned.
        If File.Exists(mSessao.CaminhoApp & "EasyInner.dll") = False Then
            Throw New Exception("EasyInner.dll" & " " & mSessao.TraduzPalavra("não encontrada"))
        End If

        If FileVersionInfo.GetVersionInfo(mSessao.CaminhoApp & "EasyInner.dll").FilePrivatePart < VERSAO_DLL Then

            Throw New Exception(mSessao.TraduzPalavra("Versão da DLL incompatível"))

        End If

        ' Serial uses connection type 0 with the port number taken from PortaCOM. TCP/IP uses type
        ' 1 with port 0. Any other type keeps type 0 and port 0.
        If DadosEquip.TipoComunicacao = TipoComunicacao.Serial Then

            TipoConexao = 0
            PortaSerial = Convert.ToInt32(DadosEquip.PortaCOM)

        ElseIf DadosEquip.TipoComunicacao = TipoComunicacao.TcpIP Then

            TipoConexao = 1
            PortaSerial = 0

        End If

        ' Each failing EasyInner step returns False at once, so later steps run only after the
        ' earlier one returned RET_COMANDO_OK.
        Dim res As Byte = DefinirTipoConexao(TipoConexao)

        If res <> RET_COMANDO_OK Then

            Return False

        End If

        ' The port is closed before being reopened, so any previous session is dropped before the
        ' new connection type takes effect.
        FecharPortaComunicacao()

        res = AbrirPortaComunicacao(PortaSerial)

        If res <> RET_COMANDO_OK Then

            Return False

        End If

        ' The ping is retried until it returns RET_COMANDO_OK or the Seconds component of the
        ' elapsed time passes 20. The result is the outcome of the last ping.
        If NaoPingar = False Then

            Dim inicio As Date = Now
            Dim dif As TimeSpan

            Do
                res = Ping(Convert.ToInt32(DadosEquip.Codigo))
                dif = Now - inicio
            Loop While dif.Seconds <= 20 And res <> RET_COMANDO_OK

            Return res = RET_COMANDO_OK

        Else

            Return True

        End If

    End Function

    ''' <summary>
    ''' Mirrors Conectar: the port stays open while offline communication runs during online mode.
    ''' </summary>
    Private Sub Desconectar()

        If ComunicandoOffineDuranteOnline Then

        Else

            FecharPortaComunicacao()

        End If

    End Sub

    ''' <summary>
    ''' ByRef makes the assignments reach the caller's ConfigInner even if it is a value type. Each
    ''' message has a blank 16-space first line, the date shown, and a centred 16-character second
    ''' line.
    ''' </summary>
    Private Sub DefinirMensagensPadrao(ByRef Config As ConfigInner)

        Config.MensagemPadraoOffline.MostrarData = True
        Config.MensagemPadraoOffline.MensagemLinha1 = "                "
        Config.MensagemPadraoOffline.MensagemLinha2 = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Identifique-se")), 16)

        Config.MensagemEntradaOffline.MostrarData = True
        Config.MensagemEntradaOffline.MensagemLinha1 = "                "
        Config.MensagemEntradaOffline.MensagemLinha2 = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Entrada") & " OK"), 16)

        Config.MensagemSaidaOffline.MostrarData = True
        Config.MensagemSaidaOffline.MensagemLinha1 = "                "
        Config.MensagemSaidaOffline.MensagemLinha2 = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Saída") & " OK"), 16)

    End Sub

    ''' <summary>
    ''' VB's "/" divides as Double, so 9 item rows give 4.5. Half the row count is compared because
    ''' RetornaHorarios packs two item rows into each numbered schedule.
    ''' </summary>
    Private Function TestaLimiteHorarios() As Boolean

        Dim Consulta As New Consultas(mSessao)

        Dim dtHORARIOS As DataTable = Consulta.RetornaTabela("select count(id) as c from horarios_itens", 0)

        If Convert.ToUInt32(dtHORARIOS.Rows(0).Item("c")) / 2 > LIMITE_HORARIOS Then

            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Produces one row per weekday and time boundary, giving id, the sequential schedule number,
    ''' day 1 (Monday) to 7 (Sunday), band 1–4, hour and minute.
    ''' </summary>
    Private Function RetornaHorarios() As DataTable

        Dim dtHORARIOS_FULL As New DataTable

        With dtHORARIOS_FULL.Columns

            .Add("id")
            .Add("numero")
            .Add("dia")
            .Add("faixa")
            .Add("hora")
            .Add("minuto")

        End With

        Dim Consulta As New Consultas(mSessao)

        ' Ordering by horario_id is required, because the loop detects a new schedule only when
        ' horario_id changes from the previous row.
        Dim dtHORARIOS As DataTable = Consulta.RetornaTabela("select horario_id, inicio, fim, seg, ter, qua, qui, sex, sab, dom from horarios_itens order by horario_id", 0)

        Dim count As Integer = 0
        Dim horario_id_anterior As Integer = 0
        Dim hora As Integer = 0
        Dim min As Integer = 0
        Dim hora_fim As Integer = 0
        Dim min_fim As Integer = 0
        Dim faixa As Byte = 0

        ' total_horarios ends as the number of distinct horario_id values seen.
        total_horarios = 0

        For Each linha As DataRow In dtHORARIOS.Rows

            ' faixa is 0 before an item's first band pair (1 and 2) and 2 before its second pair
            ' (3 and 4). Two item rows therefore fill one numbered schedule.
            If Convert.ToInt32(linha("horario_id")) <> horario_id_anterior Then

                horario_id_anterior = Convert.ToInt32(linha("horario_id"))

                ' A new horario_id gets a fresh number only if the last one was half used (faixa
                ' 2) or nothing is numbered yet. After an even number of items, count was already
                ' advanced. Example: id 5 has three items, so it gets numbers 1, 1, 2; id 6 then
                ' starts at 3.
                If faixa <> 0 OrElse count = 0 Then count = count + 1
                total_horarios = total_horarios + 1

                faixa = 0

            End If

            ' The hour comes from the 24-hour "HH" text, so 14:30 gives hour 14 and minute 30.
            hora = Convert.ToByte(Convert.ToDateTime(linha("inicio")).ToString("HH"))
            min = Convert.ToDateTime(linha("inicio")).Minute

            hora_fim = Convert.ToByte(Convert.ToDateTime(linha("fim")).ToString("HH"))
            min_fim = Convert.ToDateTime(linha("fim")).Minute

            'segunda

            If Convert.ToBoolean(linha("seg")) = True Then

                ' Each enabled day adds a start row at band 1+faixa and an end row at band
                ' 2+faixa.
                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 1, 1 + faixa, hora, min)
                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 1, 2 + faixa, hora_fim, min_fim)

            End If

            'terça

            If Convert.ToBoolean(linha("ter")) = True Then

                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 2, 1 + faixa, hora, min)
                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 2, 2 + faixa, hora_fim, min_fim)

            End If

            'quarta

            If Convert.ToBoolean(linha("qua")) = True Then

                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 3, 1 + faixa, hora, min)
                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 3, 2 + faixa, hora_fim, min_fim)

            End If

            'quinta

            If Convert.ToBoolean(linha("qui")) = True Then

                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 4, 1 + faixa, hora, min)
                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 4, 2 + faixa, hora_fim, min_fim)

            End If

            'sexta

            If Convert.ToBoolean(linha("sex")) = True Then

                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 5, 1 + faixa, hora, min)
                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 5, 2 + faixa, hora_fim, min_fim)

            End If

            'sabado

            If Convert.ToBoolean(linha("sab")) = True Then

                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 6, 1 + faixa, hora, min)
                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 6, 2 + faixa, hora_fim, min_fim)

            End If

            'domingo

            If Convert.ToBoolean(linha("dom")) = True Then

                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 7, 1 + faixa, hora, min)
                dtHORARIOS_FULL.Rows.Add(horario_id_anterior, count, 7, 2 + faixa, hora_fim, min_fim)

            End If

            ' Toggles between the first and second band pair. The number advances after the second
            ' pair, so the next item starts a new number.
            If faixa = 0 Then

                faixa = 2

            ElseIf faixa = 2 Then

                faixa = 0
                count = count + 1

            End If

        Next

        Return dtHORARIOS_FULL

    End Function

    ''' <summary>
    ''' Returns one (card, schedule) row per allowed schedule number. Fixed codes 101 and 102 are
    ''' used instead of a schedule number in the cases below.
    ''' </summary>
    Private Function RetornaPessoas(dtHORARIOS As DataTable, EquipamentoID As Integer, SomenteSemDigital As Boolean, IgnorarBloqueados As Boolean) As DataTable

        Dim dtRET As New DataTable

        With dtRET.Columns

            .Add("cartao")
            .Add("horario")

        End With

        Dim Consulta As New Consultas(mSessao)

        ' Holds the access-level items for this device only, and is filtered per person below.
        Dim dtNIVEISITENS As DataTable = Consulta.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " & EquipamentoID.ToString)

        Dim cmd As New System.Text.StringBuilder

        cmd.Append("SELECT n_identificador, horario_id, estado, id ")
        cmd.Append("FROM pessoas ")
        cmd.Append("WHERE n_identificador is not null")

        ' The optional filters narrow the people to those without fingerprints and/or exclude
        ' blocked people at the query level.
        If SomenteSemDigital = True Then
            cmd.Append(" AND sem_digital = ")
            cmd.Append(Consulta.BooleanSQL(True))
        End If

        If IgnorarBloqueados = True Then

            cmd.Append(" AND estado <> ")
            cmd.Append(TipoEstadoPessoa.Bloqueado)

        End If

        ' Casting to bigint sorts cards numerically, so "9" comes before "10".
        cmd.Append(" ORDER BY cast(n_identificador as bigint)")

        Dim dtPESSOAS As DataTable = Consulta.RetornaTabela(cmd.ToString)

        Dim horario_numero_anterior As UInteger = 0
        Dim niveld_id As Integer

        ' total_pessoas counts the queried people, including those that end up with no output row.
        total_pessoas = dtPESSOAS.Rows.Count

        For Each linha As DataRow In dtPESSOAS.Rows

            Select Case CByte(linha("estado"))

                Case TipoEstadoPessoa.Livre

                    ' Schedule id 1 on the person defers to the person's access level on this
                    ' device. Any other id is expanded directly below.
                    If Convert.ToInt32(linha("horario_id")) = 1 Then

                        niveld_id = RetornaNivelIDPorPessoaEquipamento(CInt(linha("id")), EquipamentoID, mSessao)

                        dtNIVEISITENS.DefaultView.RowFilter = "nivel_id = " & niveld_id.ToString

                        ' If the level has no item for this device, the person gets code 102,
                        ' unless IgnorarBloqueados is set; then no row is written.
                        If dtNIVEISITENS.DefaultView.Count = 0 Then

                            If IgnorarBloqueados = False Then

                                dtRET.Rows.Add(linha("n_identificador"), 102)

                            End If

                        Else

                            ' Only the first matching level item is used. Its schedule id 1 maps
                            ' to code 101.
                            If Convert.ToInt32(dtNIVEISITENS.DefaultView(0).Item("horario_id")) = 1 Then

                                dtRET.Rows.Add(linha("n_identificador"), 101)

                            Else

                                horario_numero_anterior = 0

                                ' dtHORARIOS is filtered by schedule id and keeps this filter
                                ' after the call. A row is written only when numero changes from
                                ' the previous row, so numbers 1,1,2,2 give two rows.
                                dtHORARIOS.DefaultView.RowFilter = "id = " & dtNIVEISITENS.DefaultView(0).Item("horario_id").ToString

                                For x2 As Integer = 0 To dtHORARIOS.DefaultView.Count - 1

                                    If horario_numero_anterior <> Convert.ToUInt32(dtHORARIOS.DefaultView(x2).Item("numero")) Then

                                        horario_numero_anterior = Convert.ToUInt32(dtHORARIOS.DefaultView(x2).Item("numero"))

                                        dtRET.Rows.Add(linha("n_identificador"), horario_numero_anterior)

                                    End If

                                Next

                            End If

                        End If

                    Else

                        horario_numero_anterior = 0

                        dtHORARIOS.DefaultView.RowFilter = "id = " & linha("horario_id").ToString

                        For x2 As Integer = 0 To dtHORARIOS.DefaultView.Count - 1

                            If horario_numero_anterior <> Convert.ToUInt32(dtHORARIOS.DefaultView(x2).Item("numero")) Then

                                horario_numero_anterior = Convert.ToUInt32(dtHORARIOS.DefaultView(x2).Item("numero"))

                                dtRET.Rows.Add(linha("n_identificador"), horario_numero_anterior)

                            End If

                        Next

                    End If

                ' Disconnected people get 101 and blocked people get 102. Any other estado
                ' produces no row.
                Case TipoEstadoPessoa.Desligado

                    dtRET.Rows.Add(linha("n_identificador"), 101)

                Case TipoEstadoPessoa.Bloqueado

                    dtRET.Rows.Add(linha("n_identificador"), 102)

            End Select


        Next

        'numeros especiais

        Using dtNE As DataTable = Consulta.RetornaTabela("select numero from numeros_especiais")

            ' Special numbers are added with code 101 only when no queried person already has that
            ' identifier, so duplicates are not sent.
            For Each linhaNE As DataRow In dtNE.Rows

                dtPESSOAS.DefaultView.RowFilter = "n_identificador = '" & linhaNE("numero").ToString & "'"

                If dtPESSOAS.DefaultView.Count = 0 Then

                    dtRET.Rows.Add(linhaNE("numero").ToString, 101)

                End If

            Next

        End Using

        dtNIVEISITENS.Dispose()
        dtPESSOAS.Dispose()

        Return dtRET

    End Function

    ''' <summary>
    ''' Returns the fingerprint-less identifiers in a single column, with special numbers appended
    ''' when they are not already present.
    ''' </summary>
    Private Function RetornaPessoasSemDigital() As DataTable

        Dim Consulta As New Consultas(mSessao)

        Dim dtPESSOAS As DataTable = Consulta.RetornaTabela("select n_identificador from pessoas where sem_digital = " & Consulta.BooleanSQL(True) & " and n_identificador is not null")

        'numeros especiais

        Using dtNE As DataTable = Consulta.RetornaTabela("select numero from numeros_especiais")

            For Each linhaNE As DataRow In dtNE.Rows

                dtPESSOAS.DefaultView.RowFilter = "n_identificador = '" & linhaNE("numero").ToString & "'"

                If dtPESSOAS.DefaultView.Count = 0 Then

                    dtPESSOAS.Rows.Add(linhaNE("numero").ToString)

                End If

            Next

        End Using

        Return dtPESSOAS

    End Function

    ''' <summary>
    ''' The event is raised before the list is cleared, so handlers see the collected records.
    ''' Afterwards RegistrosOffline is empty.
    ''' </summary>
    Private Sub ImportaRegistrosColetados()

        RaiseEvent ReceberRegistrosOff(RegistrosOffline)

        ApagaListaDadosOffline()

    End Sub

    ''' <summary>
    ''' Configura modo ON/OFF  (usar em configuração)
    ''' </summary>
    ''' <param name="Equip">Especifica o equipamento</param>
    ''' <returns>stuRESPOSTA_OFFLINE</returns>
    Private Function ConfigurarModoOnOff(Equip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE

        Dim resp_offline As New stuRESPOSTA_OFFLINE
        Dim TipoMensagem As Byte

        Dim Config As ConfigInner = RetornaConfig(Equip.Config)

        ' Per-setting calls stage the configuration; it is sent to the device only in the single
        ' call at the end.
        HabilitarMudancaOnLineOffLine(Convert.ToByte(Config.OnOff), 15)

        If Config.HabilitarDigitais = True Then

            DefinirEntradasMudancaOffLineComBiometria(Convert.ToByte(Config.HabilitarTeclado), Convert.ToByte(Config.Leitor1), Convert.ToByte(Config.Leitor2), 1, 1)

        Else

            DefinirEntradasMudancaOffLine(Convert.ToByte(Config.HabilitarTeclado), Convert.ToByte(Config.Leitor1), Convert.ToByte(Config.Leitor2), 0)

        End If

        ' The keypad mode is 0 without a keypad and 1 with one, or 2 when OcultarDigitos is also
        ' set.
        TipoMensagem = Convert.ToByte(Config.HabilitarTeclado)

        If TipoMensagem = 1 Then

            If Config.OcultarDigitos = True Then

                TipoMensagem = 2

            End If

        End If

        Const tempo_espera_inicio As Integer = 10

        DefinirConfiguracaoTecladoOnLine(Config.QuantidadeDigitos, TipoMensagem, tempo_espera_inicio, 17)

        Dim m As String

        If Config.MensagemPadraoOffline.MostrarData = True Then

            TipoMensagem = 1
            m = ""

        Else

            TipoMensagem = 0

            m = Config.MensagemPadraoOffline.MensagemLinha1.PadRight(16)

        End If

        m = m & Config.MensagemPadraoOffline.MensagemLinha2.PadRight(16)

        DefinirMensagemPadraoMudancaOffLine(TipoMensagem, m)

        DefinirEntradasMudancaOnLine(RetornaFormasEntradas(Config))

        ' Only the final send is checked. A failure sets ErroComunicacao and a translated message;
        ' success returns an empty response.
        If EnviarConfiguracoesMudancaAutomaticaOnLineOffLine(Convert.ToInt32(Equip.Codigo)) <> RET_COMANDO_OK Then

            resp_offline.ErroComunicacao = True
            resp_offline.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar") & " " & mSessao.TraduzPalavra("configurações").ToLower & " " & mSessao.TraduzPalavra("da mudança online-offline")

        End If

        Return resp_offline

    End Function

    ''' <summary>
    ''' Uses the default of not forcing the reader type.
    ''' </summary>
    Private Function RetornaFormasEntradas(Config As ConfigInner) As Byte

        Return RetornaFormasEntradas(Config, TipoForcaLeitora.NaoForcar)

    End Function


End Class
