' Handles the events from objTRIX, which serves several devices told apart by ID: offline
' collection, connection state, turns, online access and log lines. Offline records are read from
' objTRIX for each device, handed to ComunicacaoOffline and then cleared. A state change runs the
' configured connect or disconnect process, then stores Conectado in arrCONFIGS at the device's
' position in lstEQUIPAMENTOS. An online access is logged, judged by ProcessaAcessoOnline, given a
' message time if none was set, and sent to the device by its code. Log lines raised by objTRIX
' are written straight to log_comu.
Imports Galnelia.Comum
Imports System.ServiceModel
Imports Galnelia.Comum.Equipamentos

Partial Public Class ComunicacaoOnline

    Private Sub objTRIX_ColetouOff(equipamentoId As Int32) Handles objTRIX.ColetouOff

        Try

            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, $"{minhaSESSAO.TraduzPalavra("Existem Registros Offline")} - {minhaSESSAO.TraduzPalavra("Equipamento")} ID:{equipamentoId.ToString("00000")}")

            Dim coff As New ComunicacaoOffline(minhaSESSAO)

            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, $"{minhaSESSAO.TraduzPalavra("Coletar Registros Offline")} - {minhaSESSAO.TraduzPalavra("Equipamento")} ID:{equipamentoId.ToString("00000")}")


            ' The list is fetched once to count it and again to process it. When the count is 0,
            ' nothing is processed or cleared.
            Dim numReg = objTRIX.RetornaListaDadosOffline(equipamentoId).Count

            If numReg > 0 Then

                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, $"{minhaSESSAO.TraduzPalavra("Coletados")} {numReg.ToString} {minhaSESSAO.TraduzPalavra("registros").ToLower} - {minhaSESSAO.TraduzPalavra("Equipamento")} ID:{equipamentoId.ToString("00000")}")
                ' The list is cleared only after processing returns, so an exception keeps the
                ' records in objTRIX.
                coff.ProcessaRegistrosOffline(objTRIX.RetornaListaDadosOffline(equipamentoId), Nothing)

                'apaga lista de registros offline
                objTRIX.ApagaListaDadosOffline(equipamentoId)
            End If

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub
    ''' <summary>
    ''' This handler has no Try block, so exceptions from logging, the lookup or a process go back
    ''' to objTRIX.
    ''' </summary>
    Private Sub objTrix_MudouEstado(Conectado As Boolean, EquipamentoId As Integer) Handles objTRIX.MudouEstado
        If Conectado = True Then
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, $"{minhaSESSAO.TraduzPalavra("EquipamentoId")}: {EquipamentoId.ToString()} - Status: {minhaSESSAO.TraduzPalavra("Conectado")}")
        Else
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, $"{minhaSESSAO.TraduzPalavra("EquipamentoId")}: {EquipamentoId.ToString()} - Status: {minhaSESSAO.TraduzPalavra("Desconectado")}")
        End If

        'obtem index do config
        '-------------------------------------------------------------
        Dim IndexCONFIG As Integer
        ' IndexCONFIG ends at the matching position, or at lstEQUIPAMENTOS.Count when no ID
        ' matches.
        For IndexCONFIG = 0 To lstEQUIPAMENTOS.Count - 1
            If lstEQUIPAMENTOS.Item(IndexCONFIG).ID = EquipamentoId Then
                Exit For
            End If
        Next

        ' The processes run before Conectado is stored below, so arrCONFIGS still holds the
        ' previous state while they run.
        If IndexCONFIG >= arrCONFIGS.Length Then Exit Sub
        '-------------------------------------------------------------
        With New Processos(minhaSESSAO)

            'se o estado for conectado executa processos pertinentes
            '--------------------------------------------------------------------------------------
            If Conectado = True Then
                If lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoConectadoID <> 0 Then
                    .ExecutaProcesso(lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoConectadoID, Me)
                End If
            End If
            '--------------------------------------------------------------------------------------

            'se o estado for desconectando executa processso pertinente
            '--------------------------------------------------------------------------------------
            If Conectado = False Then
                If lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoDesconectadoID <> 0 Then
                    ' executa processo  desconectado
                    .ExecutaProcesso(lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoDesconectadoID, Me)
                End If
            End If
        End With

        'altera estado da comunicacao
        '--------------------------------------------------------------------------------------
        arrCONFIGS(IndexCONFIG).Conectado = Conectado

    End Sub
    ''' <summary>
    ''' Logs the turn, then passes Sentido to GravaGiro as the side, in the same way the objTEC turn
    ''' handler passes Lado.
    ''' </summary>
    Private Sub objTRIX_GirouBraco(DadosGiro As TrixXTM.stDadosGiro) Handles objTRIX.Girou
        Dim Msg = $"Giro - EquipamentoId: {DadosGiro.id_Equip} - Sentido: {DadosGiro.Sentido}"
        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, Msg)
        GravaGiro(DadosGiro.id_Equip, DadosGiro.Sentido, "")
    End Sub
    Private Sub objTRIX_RecebeuRegistroOn(DadosRecebidos As TrixXTM.stDadosAcesso) Handles objTRIX.RegistroOnline

        Dim findex As Integer
        Dim lindex As Byte = 0
        Dim strMsgLog As String
        Dim respOnline = New stuRESPOSTA_ONLINE()

        findex = 0

        ' One access line is written for each lstEQUIPAMENTOS entry with the event's ID. Its ninth
        ' argument is the inverse of that entry's Catraca flag, and the time includes seconds.
        For findex = 0 To lstEQUIPAMENTOS.Count - 1
            With lstEQUIPAMENTOS.Item(findex)
                If .ID = DadosRecebidos.Equipamento_id Then
                    log_comu.SalvarLinha(DadosRecebidos.Matricula, DadosRecebidos.DataHora.Date, DadosRecebidos.DataHora.ToString("HH:mm:ss"), DadosRecebidos.Equipamento_codigo, False, 255, False, DadosRecebidos.EhSaida, Not lstEQUIPAMENTOS.Item(index:=findex).Catraca, DadosRecebidos.Equipamento_id, 0, DadosRecebidos.Periferico, "0")
                End If
            End With
        Next

        ' Function 255 and master False are fixed, and Periferico is passed as the seventh
        ' argument.
        respOnline = ProcessaAcessoOnline(DadosRecebidos.Matricula, DadosRecebidos.Equipamento_id, DadosRecebidos.EhSaida, 255, False, Nothing, DadosRecebidos.Periferico, False)

        ' The default of 3 is applied before the reply is sent, so the device and the log line
        ' receive the same value.
        If respOnline.TempoMensagem = 0 Then
            respOnline.TempoMensagem = 3
        End If

        ' Equipamento_codigo is converted with CByte, so a value above 255 throws
        ' OverflowException before the reply is sent.
        Me.objTRIX.EnviarRespostaOnline(respOnline, CByte(DadosRecebidos.Equipamento_codigo))

        ' The log line identifies the device by its code, not by its ID.
        strMsgLog = $"{minhaSESSAO.TraduzPalavra("Equipamento")} ID:{DadosRecebidos.Equipamento_codigo} {respOnline.Mensagem} {respOnline.TempoMensagem}"


        log_comu.SalvarLinha(TipoPacoteRegistro.Enviados, strMsgLog)

    End Sub
    ''' <summary>
    ''' Public, unlike the other handlers. It writes each objTRIX log line to log_comu with its type
    ''' unchanged.
    ''' </summary>
    Public Sub objTRIX_SalvarLog(Tipo As Comum.TipoPacoteRegistro, Linha As String) Handles objTRIX.SalvarLog
        log_comu.SalvarLinha(Tipo, Linha)
    End Sub


End Class
