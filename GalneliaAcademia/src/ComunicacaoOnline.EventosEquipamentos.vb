' Handles events from several kinds of access-control device for the online communication class.
' Each handler finds the reporting device, usually by matching its ID in lstEQUIPAMENTOS, and then
' does one of four things. It records an arm turn through GravaGiro, or it asks
' ProcessaAcessoOnline for an access decision and sends that decision back to the device. It may
' instead store the new connected flag in arrCONFIGS and run the equipment's configured connect or
' disconnect process, or pass the device's offline records to ComunicacaoOffline and then clear
' them. arrCONFIGS is read at the same position as lstEQUIPAMENTOS, and most handlers write to
' log_comu and report a caught exception through GerouException instead of rethrowing it.
Imports System.Data.SqlClient
Imports Galnelia.Comum.ScannersDigitais
Imports System.Drawing
Imports Galnelia.Comum

Partial Public Class ComunicacaoOnline
    Implements IWCFServicoOnline

#Region "Declarações"


#End Region

#Region "Comunicações"

#Region "Código de apoio do objHENRY6x"

    ''' <summary>
    ''' Writes a log line with the ID padded to five digits and the direction as S (Saida is True)
    ''' or E, then records the turn. For ID 42 leaving, the log reads "GIRO 00042 S" and GravaGiro
    ''' receives 'S' with an empty third argument.
    ''' </summary>
    Private Sub objHENRY6x_GirouBraco(ByVal Equip As Equipamentos.stuEQUIPAMENTO, ByVal Saida As Boolean)
        Try
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, "GIRO " & Equip.ID.ToString("00000") & " " & If(Saida, "S", "E"))
            GravaGiro(Equip.ID, If(Saida, "S"c, "E"c), "")
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

#End Region

#Region "Código de apoio do objPRIMME"

    ''' <summary>
    ''' Replies to a PRIMME access request. The position found in objPRIMME is kept in indice
    ''' because the reply must go back through that same list item. Decision and reply run in
    ''' separate Try blocks, so a failed decision still leads to an attempt to send whatever CreRes
    ''' holds.
    ''' </summary>
    Private Sub objPRIMME_RegistroOnline(Registro As HenryPrimmeAcesso.sAcessoOnline)
        Dim indice As Integer
        Dim CreRes As stuRESPOSTA_ONLINE

        Try
            ' On a match the loop exits with indice at the matching item. When nothing matches,
            ' the For loop ends with indice equal to objPRIMME.Count.
            For indice = 0 To objPRIMME.Count - 1
                Dim [cOBJ] = objPRIMME.Item(indice).DadosEquipamentoOnline
                'Se for o equipamento solicitado 
                If [cOBJ].ID = Registro.EquipamentoID Then
                    Exit For
                End If
            Next
            'Não achou o Equipamento
            If indice >= lstEQUIPAMENTOS.Count Then
                Exit Sub
            End If

            ' The attempt is logged before any decision, with today's date, an HH:mm time, the
            ' equipment code and EhSaida as the direction.
            log_comu.SalvarLinha(Registro.Matricula, Date.Now.Date, Date.Now.ToString("HH:mm"), objPRIMME.Item(indice).DadosEquipamentoOnline.Codigo, False, 0, False, Registro.EhSaida, False, Registro.EquipamentoID, 0, 0, "")

            ' Passes 255, the master flag and the peripheral reported by the device. The result is
            ' only stored here and is sent in the block below.
            CreRes = ProcessaAcessoOnline(Registro.Matricula, Registro.EquipamentoID, Registro.EhSaida, 255, Registro.EhMaster, Nothing, Registro.Periferico, False)
        Catch ex As Exception
            ' Replaces the response with a denial. Its message is two translated texts, each
            ' centred to a width of 16 and joined, with TempoMensagem 3.
            With CreRes
                .Liberacao = TiposRespostaOnline.Negado
                .Mensagem = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Sem resposta", True, False), 16) & Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Tente novamente", False, False), 16)
                .TempoMensagem = 3
            End With

            RaiseEvent GerouException(ex)

        End Try

        ' The sent-packet log line comes after RespostaOnline in the same Try, so it is written
        ' only if the reply call did not throw.
        Try
            objPRIMME.Item(indice).RespostaOnline(CreRes) 'Responde o Primme 
            log_comu.SalvarLinha(TipoPacoteRegistro.Enviados, CInt(CreRes.Liberacao).ToString() & " - " & CreRes.Mensagem & " - " & CreRes.TempoMensagem.ToString())
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Logs the new state with the ID padded to three digits. The device is then found in
    ''' lstEQUIPAMENTOS rather than in objPRIMME, because that position is also used to index
    ''' arrCONFIGS.
    ''' </summary>
    Private Sub objPRIMME_MudouEstadoOnline(Conectado As Boolean, EquipamentoID As Integer)
        Dim indice As Integer = -1
        Dim sStatus As String

        Try
            If Conectado Then
                sStatus = " - " & minhaSESSAO.TraduzPalavra("Conectado", False, False)
            Else
                sStatus = " - " & minhaSESSAO.TraduzPalavra("Desconectado", False, False)
            End If
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, EquipamentoID.ToString("000") & sStatus)

            For i As Integer = 0 To lstEQUIPAMENTOS.Count - 1
                'Se for o equipamento solicitado
                If lstEQUIPAMENTOS.Item(i).ID = EquipamentoID Then
                    indice = i
                    Exit For
                End If
            Next

            'Não achou o Equipamento
            If indice = -1 OrElse indice >= arrCONFIGS.Length Then Exit Sub

            ' Stores the flag before the process checks below, which read it back. Exactly one of
            ' the two branches therefore runs for each event.
            arrCONFIGS(indice).Conectado = Conectado
            ' A new Processos is created for every event, and ExecutaProcesso receives this
            ' instance. A process ID of 0 means none is configured, and the call is skipped.
            Dim cPROC As New Processos(minhaSESSAO)
            'Processo de Conectado
            If arrCONFIGS(indice).Conectado = True Then
                If lstEQUIPAMENTOS.Item(indice).ProcessoConectadoID <> 0 Then
                    cPROC.ExecutaProcesso(lstEQUIPAMENTOS.Item(indice).ProcessoConectadoID, Me)
                End If
            End If

            'Processo de Desconectado
            If arrCONFIGS(indice).Conectado = False Then
                If lstEQUIPAMENTOS.Item(indice).ProcessoDesconectadoID <> 0 Then
                    cPROC.ExecutaProcesso(lstEQUIPAMENTOS.Item(indice).ProcessoDesconectadoID, Me)
                End If
            End If

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Forwards a PRIMME exception unchanged to listeners of this class.
    ''' </summary>
    Private Sub objPRIMME_GerouException(ex As Exception)
        RaiseEvent GerouException(ex)
    End Sub

    ''' <summary>
    ''' Collects a PRIMME device's offline records: it finds the device in objPRIMME, logs the start
    ''' and hands the device's list to ComunicacaoOffline. The list is erased only after processing
    ''' returns, so an exception during processing skips ApagaListaDadosOffline and the records stay
    ''' on the device's list.
    ''' </summary>
    Private Sub objPRIMME_ExistemRegistrosOffline(equipamentoID As Integer, quantidade As Integer)
        Dim indice As Integer
        Try
            Dim objOFF As New ComunicacaoOffline(minhaSESSAO)
            Dim objRES As stuRESPOSTA_OFFLINE
            For indice = 0 To objPRIMME.Count - 1
                Dim [cOBJ] = objPRIMME.Item(indice).DadosEquipamentoOnline
                'Se for o equipamento solicitado 
                If [cOBJ].ID = equipamentoID Then
                    Exit For
                End If
            Next
            'Não achou o Equipamento
            If indice >= lstEQUIPAMENTOS.Count Then
                Exit Sub
            End If

            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Inicia coleta registros offline", False, False) & " - " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & equipamentoID.ToString("00000"))
            With objOFF
                ' Nothing is passed as the second argument, and any result of the call is not
                ' kept.
                .ProcessaRegistrosOffline(objPRIMME.Item(indice).RetornaListaDadosOffline(), Nothing)
            End With
            objPRIMME.Item(indice).ApagaListaDadosOffline()

            If objRES.ErroComunicacao Then
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Coleta offline concluída com erros", False, False) & ": " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & equipamentoID.ToString("00000"))
            Else
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Coleta offline concluída com êxito", False, False) & " - " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & equipamentoID.ToString("00000"))
            End If

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only logs the device's free-form data, with the ID padded to three digits. There is no Try
    ''' here, so an exception from SalvarLinha reaches whoever raised the event.
    ''' </summary>
    Private Sub objPRIMME_EventoOnline(equipamentoID As Integer, dados As String)
        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, equipamentoID.ToString("000") & " " & dados)
    End Sub

#End Region

#Region "Código de apoio do objPROVEU"

    ''' <summary>
    ''' Handles a Proveu connection change in the same steps as the PRIMME handler: log, locate in
    ''' lstEQUIPAMENTOS, store the flag in arrCONFIGS, run the matching process.
    ''' </summary>
    Private Sub objPROVEU_MudouEstadoOnline(ByVal Conectado As Boolean, EquipamentoId As Integer) Handles objPROVEU.MudouEstadoOnline
        Dim sStatus As String
        Dim indiceEquip As Integer = -1

        Try
            If Conectado Then
                sStatus = " - " & minhaSESSAO.TraduzPalavra("Conectado", False, False)
            Else
                sStatus = " - " & minhaSESSAO.TraduzPalavra("Desconectado", False, False)
            End If
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, EquipamentoId.ToString("000") & sStatus)

            For i As Integer = 0 To lstEQUIPAMENTOS.Count - 1
                If lstEQUIPAMENTOS.Item(i).ID = EquipamentoId Then
                    indiceEquip = i
                    Exit For
                End If
            Next

            ' This guard rejects an equipment that was not found and a position beyond the end of arrCONFIGS.
            If indiceEquip = -1 OrElse indiceEquip >= arrCONFIGS.Length Then Exit Sub
            arrCONFIGS(indiceEquip).Conectado = Conectado

            ' After the flag is stored, exactly one of the two branches below runs. A process ID
            ' of 0 skips it.
            Dim cPROC As New Processos(minhaSESSAO)
            'Processo de Conectado
            If arrCONFIGS(indiceEquip).Conectado = True Then
                If lstEQUIPAMENTOS.Item(indiceEquip).ProcessoConectadoID <> 0 Then
                    cPROC.ExecutaProcesso(lstEQUIPAMENTOS.Item(indiceEquip).ProcessoConectadoID, Me)
                End If
            End If

            'Processo de Desconectado
            If arrCONFIGS(indiceEquip).Conectado = False Then
                If lstEQUIPAMENTOS.Item(indiceEquip).ProcessoDesconectadoID <> 0 Then
                    cPROC.ExecutaProcesso(lstEQUIPAMENTOS.Item(indiceEquip).ProcessoDesconectadoID, Me)
                End If
            End If
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Answers a Proveu access request. crpRES is filled with a denial first, so if
    ''' ProcessaAcessoOnline throws, the reply block below still sends that denial. An unknown
    ''' equipment exits with no reply at all.
    ''' </summary>
    Private Sub objPROVEU_RegistroOnline(indiceProveu As Integer, idEquipamento As Integer, numeroCracha As String, periferico As TiposPerifericos, operacao As ProveuAcesso.TipoSentidoProveu, dataHora As String, crachaMestre As String) Handles objPROVEU.RegistroOnline
        Dim clResultado As ProveuAcesso.TipoAcaoAcesso
        Dim indiceEquip As Integer = -1
        Dim crpRES As stuRESPOSTA_ONLINE

        crpRES.Liberacao = TiposRespostaOnline.Negado
        crpRES.Mensagem = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Sem resposta", True, False), 16) & Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Tente novamente", False, False), 16)
        crpRES.TempoMensagem = 3

        Try
            For i As Integer = 0 To lstEQUIPAMENTOS.Count - 1
                Dim objEQUIP As Equipamentos.stuEQUIPAMENTO = lstEQUIPAMENTOS.Item(i)
                'Se for o equipamento solicitado
                If objEQUIP.ID = idEquipamento Then
                    indiceEquip = i
                    Exit For
                End If
            Next

            'Não achou o Equipamento
            If indiceEquip = -1 Then
                Exit Sub
            End If

            ' The direction is True only for TipoSentidoProveu.Saida, so Automatico and any other
            ' value count as entry in both the log and the decision call.
            log_comu.SalvarLinha(numeroCracha, Date.Now.Date, Date.Now.ToString("HH:mm"), lstEQUIPAMENTOS(indiceEquip).Codigo, False, 0, False, operacao = ProveuAcesso.TipoSentidoProveu.Saida, False, idEquipamento, 0, periferico, "")
            crpRES = ProcessaAcessoOnline(numeroCracha, idEquipamento, operacao = ProveuAcesso.TipoSentidoProveu.Saida, 255, False, Nothing, periferico, False)
            ' A zero display time from the decision is replaced with 3, so the device never
            ' receives 0.
            If crpRES.TempoMensagem = 0 Then
                crpRES.TempoMensagem = 3
            End If

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

        Try
            ' The order of the checks matters. A Negado response, and any request whose direction
            ' is Automatico, block before the granted direction is looked at. For example,
            ' Liberacao Entrada with operacao Automatico still yields Bloquear.
            If crpRES.Liberacao = TiposRespostaOnline.Negado Then 'Sem resposta
                clResultado = ProveuAcesso.TipoAcaoAcesso.Bloquear
            ElseIf operacao = ProveuAcesso.TipoSentidoProveu.Automatico Then 'Nao Girou
                clResultado = ProveuAcesso.TipoAcaoAcesso.Bloquear
            Else
                If crpRES.Liberacao = TiposRespostaOnline.Entrada Then 'entrada liberada
                    clResultado = ProveuAcesso.TipoAcaoAcesso.LiberarEntrada
                ElseIf crpRES.Liberacao = TiposRespostaOnline.Saida Then 'saida liberada
                    clResultado = ProveuAcesso.TipoAcaoAcesso.LiberarSaida
                ElseIf crpRES.Liberacao = 3 Then 'acesso negado
                    clResultado = ProveuAcesso.TipoAcaoAcesso.Bloquear
                End If
            End If

            ' The message is sent as two 16-character lines, taken from positions 0–15 and 16–31,
            ' and biometrics are not required. A message shorter than 32 characters makes
            ' Substring throw. That exception is caught below, and neither the reply nor the log
            ' line happens.
            objPROVEU.RespondeOnline(indiceProveu, clResultado, ProveuAcesso.TipoAcaoBiometria.NaoExige, crpRES.Mensagem.Substring(0, 16), crpRES.Mensagem.Substring(16, 16), crpRES.TempoMensagem)

            log_comu.SalvarLinha(TipoPacoteRegistro.Enviados, CInt(crpRES.Liberacao).ToString() & " - " & crpRES.Mensagem & " - " & crpRES.TempoMensagem.ToString())
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Only GirouEntrada and GirouSaida record a turn, mapped to 'E' or 'S'. Desistencia, biometric
    ''' failure and NaoGirou only write a log line, and any other status does nothing. Unlike the
    ''' other handlers, the ID is logged without padding here.
    ''' </summary>
    Private Sub objPROVEU_StatusOnline(ByVal EquipamentoId As Integer, ByVal status As ProveuAcesso.TipoStatusProveu) Handles objPROVEU.StatusOnline
        Dim sentido As Char
        Dim indiceEquip As Integer

        Try
            For i As Integer = 0 To lstEQUIPAMENTOS.Count - 1
                If lstEQUIPAMENTOS.Item(i).ID = EquipamentoId Then
                    indiceEquip = i
                    Exit For
                End If
            Next

            If status = ProveuAcesso.TipoStatusProveu.GirouEntrada Or status = ProveuAcesso.TipoStatusProveu.GirouSaida Then
                If status = ProveuAcesso.TipoStatusProveu.GirouEntrada Then sentido = "E"c
                If status = ProveuAcesso.TipoStatusProveu.GirouSaida Then sentido = "S"c
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, "GIRO " & EquipamentoId.ToString() & " " & sentido.ToString)
                GravaGiro(EquipamentoId, sentido, "")
            ElseIf status = ProveuAcesso.TipoStatusProveu.DesistenciaDeAcesso Then
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, EquipamentoId.ToString() & " - Desistencia de Acesso")
            ElseIf status = ProveuAcesso.TipoStatusProveu.FalhaValidacaoBiometrica Then
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, EquipamentoId.ToString() & " - Falha na Verificação Biometrica")
            ElseIf status = ProveuAcesso.TipoStatusProveu.NaoGirou Then
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, EquipamentoId.ToString() & " - Nao Girou")
            End If
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Collects a Proveu device's offline records by equipment ID. The list is read once to count
    ''' it and again to process it, and nothing is processed or cleared when the count is zero.
    ''' </summary>
    Private Sub objPROVEU_ExistemRegistrosOffline(ByVal EquipamentoId As Integer) Handles objPROVEU.ExistemRegistrosOffline
        'Processar os registros offline
        Try
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Existem Registros Offline", False, False) & " - " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & EquipamentoId.ToString("00000"))

            Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Coletar Registros Offline", False, False) & " - " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & EquipamentoId.ToString("00000"))

            Dim qtd As Integer = objPROVEU.RetornaListaDadosOffline(EquipamentoId).Count
            If qtd > 0 Then 'se quantidade Coletada for maior que zero
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Coletados", False, False) & " " & qtd.ToString() & " " & minhaSESSAO.TraduzPalavra("registros", False, False).ToLower & " - " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & EquipamentoId.ToString("00000"))
                With cOFF
                    .ProcessaRegistrosOffline(objPROVEU.RetornaListaDadosOffline(EquipamentoId), Nothing)
                End With

                ' Clearing comes after processing, so an exception in ProcessaRegistrosOffline
                ' leaves the records on the device for a later collection.
                objPROVEU.ApagaListaDadosOffline(EquipamentoId)
            End If

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

#End Region

#Region "Código de apoio do objGRIAULE"

    ''' <summary>
    ''' Handles an access request from the biometric device. A request flagged semDigital is stored
    ''' directly as a denied access, and this handler sends no reply to the device for it. Every
    ''' other request goes through ProcessaAcessoOnline and is answered with ResponderOnline.
    ''' </summary>
    Private Sub objGRIAULE_AcessoOnline(ByVal pessoaId As Integer, ByVal matricula As String, ByVal equipamentoId As Integer, ByVal sentido As BiometriaGalnelia.Sentido, ByVal semDigital As Boolean) Handles objSECBIO.AcessoOnline
        Dim indiceEquip As Integer = -1
        Dim cREP As stuRESPOSTA_ONLINE

        Try
            For i As Integer = 0 To lstEQUIPAMENTOS.Count - 1
                Dim objEQUI As Equipamentos.stuEQUIPAMENTO = lstEQUIPAMENTOS.Item(i)
                'Se for o equipamento solicitado
                If objEQUI.ID = equipamentoId Then
                    indiceEquip = i
                    Exit For
                End If
            Next

            'Não achou o Equipamento
            If indiceEquip = -1 Then
                Exit Sub
            End If

            ' Logs with an HH:mm:ss time and 255. The fingerprint flag is the inverse of
            ' semDigital, and the last Boolean is the inverse of the equipment's Catraca flag.
            log_comu.SalvarLinha(matricula, Date.Now.Date, Date.Now.ToString("HH:mm:ss"), lstEQUIPAMENTOS.Item(indiceEquip).Codigo, False, 255, Not semDigital, sentido = BiometriaGalnelia.Sentido.Saida, Not lstEQUIPAMENTOS.Item(indiceEquip).Catraca, equipamentoId, 0, TiposPerifericos.NaoInformado, "0")

            cREP = New stuRESPOSTA_ONLINE

            If semDigital Then
                Dim objACE As New Acessos(minhaSESSAO, False)
                Dim objDAT As New Acessos.stuACESSO

                With objDAT
                    .PessoaID = pessoaId
                    .Data = Date.Now.Date
                    ' Hora is filled by passing the current time, as HH:mm:ss text, through
                    ' Segundos.
                    .Hora = Comum.modPUBLICO.Segundos(Date.Now.ToString("HH:mm:ss"))
                    ' The description is the upper-cased translation of "Acesso Negado" followed
                    ' by the translation of "Digital não permitida". It is also reused as the
                    ' logged message.
                    .Descricao = minhaSESSAO.TraduzPalavra("Acesso Negado", False, False).ToUpper & " " & minhaSESSAO.TraduzPalavra("Digital não permitida", False, False)
                    .EquipamentoID = equipamentoId
                    .Periferico = TiposPerifericos.NaoInformado
                    ' Any direction other than Entrada or Saida is stored as a plain Registro.
                    Select Case sentido
                        Case BiometriaGalnelia.Sentido.Entrada
                            .TipoAcesso = TiposRegistroAcesso.Entrada
                        Case BiometriaGalnelia.Sentido.Saida
                            .TipoAcesso = TiposRegistroAcesso.Saida
                        Case Else
                            .TipoAcesso = TiposRegistroAcesso.Registro
                    End Select
                    ' The record is written both confirmed and negado, so it is stored as a final
                    ' denial rather than a pending one.
                    .Confirmado = True
                    .Negado = True
                End With

                objACE.IncluirAcessos(objDAT)
                cREP.TempoMensagem = 0
                cREP.Mensagem = objDAT.Descricao
            Else
                cREP = ProcessaAcessoOnline(matricula, equipamentoId, sentido = BiometriaGalnelia.Sentido.Saida, 255, False, Nothing, TiposPerifericos.NaoInformado, False)
                objSECBIO.ResponderOnline(equipamentoId, cREP)
            End If

            ' Both branches reach this log line: the denial branch with TempoMensagem 0, the other
            ' with the decision's own values.
            log_comu.SalvarLinha(TipoPacoteRegistro.Enviados, minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & equipamentoId.ToString("00000") & " " & cREP.Mensagem & " " & cREP.TempoMensagem)
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

#End Region

#Region "Código de apoio do Biometrico Galnelia"

    ''' <summary>
    ''' Stores the biometric device's connection flag and runs the configured process. Unlike the
    ''' PRIMME and Proveu handlers, it writes no log line for the change.
    ''' </summary>
    Private Sub objSECBIO_EstadoComunicacao(equipamentoId As Integer, conectado As Boolean) Handles objSECBIO.EstadoComunicacao
        Dim indiceEquip As Integer = -1

        Try
            For i As Integer = 0 To lstEQUIPAMENTOS.Count - 1
                Dim objEQUI As Equipamentos.stuEQUIPAMENTO = lstEQUIPAMENTOS.Item(i)
                'Se for o equipamento solicitado
                If objEQUI.ID = equipamentoId Then
                    indiceEquip = i
                    Exit For
                End If
            Next

            'Não achou o Equipamento
            If indiceEquip = -1 Then
                Exit Sub
            End If

            ' The flag is stored before the checks below read it back, so only one of the connect
            ' or disconnect branches runs. A process ID of 0 skips it.
            arrCONFIGS(indiceEquip).Conectado = conectado
            Dim cPROC As New Processos(minhaSESSAO)
            'Processo de Conectado
            If arrCONFIGS(indiceEquip).Conectado = True Then
                If lstEQUIPAMENTOS.Item(indiceEquip).ProcessoConectadoID <> 0 Then
                    cPROC.ExecutaProcesso(lstEQUIPAMENTOS.Item(indiceEquip).ProcessoConectadoID, Me)
                End If
            End If

            'Processo de Desconectado
            If arrCONFIGS(indiceEquip).Conectado = False Then
                If lstEQUIPAMENTOS.Item(indiceEquip).ProcessoDesconectadoID <> 0 Then
                    cPROC.ExecutaProcesso(lstEQUIPAMENTOS.Item(indiceEquip).ProcessoDesconectadoID, Me)
                End If
            End If
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

    Private Sub objGRIAULE_GirouBraco(equipamentoId As Integer, sentido As Char?) Handles objSECBIO.GirouBraco
        Dim _sentido As Char
        Try
            ' A missing direction becomes a space, so GravaGiro always receives a character. It
            ' gets ' ' when the device did not report 'E' or 'S'.
            _sentido = If(sentido, " "c)
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Giro", False, False) & " - " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " Id: " & equipamentoId & " - " & minhaSESSAO.TraduzPalavra("Sentido", False, False) & ": " & _sentido)

            GravaGiro(equipamentoId, _sentido, "")
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

#End Region

#End Region

End Class
