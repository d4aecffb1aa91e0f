' Handles the events raised by the objHENRY6x device objects: notices that offline records exist,
' connection state changes and online access requests. For offline records, online collection for
' that device is stopped with Finalizar, ComunicacaoOffline collects the records, and Iniciar
' restarts online collection. A state change finds the device's position in lstEQUIPAMENTOS, uses
' that same position in arrCONFIGS to store the Conectado flag, and runs the connect or disconnect
' process configured for it. An access request is logged, judged by ProcessaAcessoOnline and
' answered through the matching objHENRY6x entry. Exceptions are passed on through the
' GerouException event.
Imports Galnelia.Comum
Imports System.ServiceModel
Imports Galnelia.Comum.Equipamentos

Partial Public Class ComunicacaoOnline

    ''' <summary>
    ''' Stops online collection for one device, collects its offline records, and then restarts
    ''' online collection.
    ''' </summary>
    Private Sub objHENRY6x_ExistemRegistrosOff(ByVal DadosEquip As stuEQUIPAMENTO)

        ' Records whether Finalizar has already run, so the Catch block knows whether it must call
        ' Iniciar to avoid leaving the device stopped after a failure.
        Dim parado As Boolean = False

        Try

            ' The collector is created before the halt, so if creating it throws, control reaches
            ' Catch with parado still False and Iniciar is not called.
            Dim coffline As New ComunicacaoOffline(minhaSESSAO)
            ' halt em coleta online 
            Finalizar(DadosEquip.ID)
            parado = True

            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, $"{minhaSESSAO.TraduzPalavra("Inicia coleta registros offline")} - {minhaSESSAO.TraduzPalavra("Equipamento")} ID:{DadosEquip.ID.ToString("00000")}")

            ' Both a communication error and a success fall through to Iniciar below, so online
            ' collection resumes either way and only the log text differs.
            Dim resp = coffline.RecebeRegistros(DadosEquip.ID, Nothing, True)

            If resp.ErroComunicacao Then
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, $"{minhaSESSAO.TraduzPalavra("Coleta offline concluída com erros")}: {resp.MensagemErro} - {minhaSESSAO.TraduzPalavra("Equipamento")} ID:{DadosEquip.ID.ToString("00000")}")
            Else
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, $"{minhaSESSAO.TraduzPalavra("Coleta offline concluída com êxito")} - {minhaSESSAO.TraduzPalavra("Equipamento")} ID:{DadosEquip.ID.ToString("00000")}")
            End If

            ' libera para coleta online
            Iniciar(DadosEquip.ID)
            ' Cleared only after Iniciar returns; if Iniciar itself throws, parado is still True
            ' and the Catch block calls Iniciar a second time.
            parado = False

        Catch ex As Exception
            RaiseEvent GerouException(ex)
            If parado Then Iniciar(DadosEquip.ID)
        End Try

    End Sub
    Private Sub objHENRY6x_MudouEstado(ByVal Equip As stuEQUIPAMENTO, ByVal Conectado As Boolean)

        ' Stays -1 when no entry in lstEQUIPAMENTOS has the event's ID, and the guard below then
        ' exits.
        Dim IndexCONFIG As Integer = -1
        Dim X As Integer
        Dim msgStatusComunicacao As String
        Dim p As Processos

        Try

            If Conectado = True Then
                msgStatusComunicacao = " - " & minhaSESSAO.TraduzPalavra("Conectado")
            Else
                msgStatusComunicacao = " - " & minhaSESSAO.TraduzPalavra("Desconectado")
            End If
            ' The ID is padded to three digits, so ID 7 logs as "007 - Conectado". The line is
            ' written before the lookup, so even unknown devices are logged.
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, Equip.ID.ToString("000") & msgStatusComunicacao)

            'obtem index do config
            '-------------------------------------------------------------
            For X = 0 To lstEQUIPAMENTOS.Count - 1
                If lstEQUIPAMENTOS.Item(X).ID = Equip.ID Then
                    IndexCONFIG = X
                    Exit For
                End If
            Next

            ' lstEQUIPAMENTOS and arrCONFIGS are read at the same position, so this guard also
            ' exits when a list position has no config entry.
            If IndexCONFIG < 0 OrElse IndexCONFIG >= arrCONFIGS.Length Then Exit Sub
            '-------------------------------------------------------------
            arrCONFIGS(IndexCONFIG).Conectado = Conectado

            p = New Processos(minhaSESSAO)

            'se o estado for conectado executa processos pertinentes
            '--------------------------------------------------------------------------------------
            If arrCONFIGS(IndexCONFIG).Conectado = True Then
                ' A process ID of 0 skips the call, so no process runs on connect.
                If lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoConectadoID <> 0 Then
                    p.ExecutaProcesso(lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoConectadoID, Me)
                End If
            End If
            '--------------------------------------------------------------------------------------

            'se o estado for desconectando executa processso pertinente
            '--------------------------------------------------------------------------------------
            If arrCONFIGS(IndexCONFIG).Conectado = False Then
                If lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoDesconectadoID <> 0 Then
                    ' executa processo  desconectado
                    p.ExecutaProcesso(lstEQUIPAMENTOS.Item(IndexCONFIG).ProcessoDesconectadoID, Me)
                End If
            End If
            '--------------------------------------------------------------------------------------

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Answers an online access request with the result ProcessaAcessoOnline gives for the
    ''' registration number, direction, function and master flag.
    ''' </summary>
    Private Sub objHENRY6x_RegistroOnline(ByVal Equip As stuEQUIPAMENTO, ByVal Matricula As String, ByVal Saida As Boolean, ByVal Master As Boolean, ByVal Funcao As Byte)

        Dim X As Integer
        Dim dadosRESPOSTA As New stuRESPOSTA_ONLINE

        Try

            ' inicia resposta
            dadosRESPOSTA.Liberacao = TiposRespostaOnline.Negado
            ' Each translated phrase goes through CentralizaTexto with a width of 16, and the two
            ' results are joined into one message.
            dadosRESPOSTA.Mensagem = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Sem resposta", True), 16) & Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Tente novamente"), 16)
            dadosRESPOSTA.TempoMensagem = 3

            ' obtem index de objeto w32 
            '-------------------------------------------------------------
            For X = 0 To objHENRY6x.Count - 1
                ' If no entry matches, X ends at objHENRY6x.Count after the loop.
                If objHENRY6x.Item(X).EquipamentoID = Equip.ID Then Exit For
            Next

            ' Exits before logging or replying when X is past the end of lstEQUIPAMENTOS.
            If X >= lstEQUIPAMENTOS.Count Then Exit Sub
            '-------------------------------------------------------------

            log_comu.SalvarLinha(Matricula, Now.Date, Now.ToString("HH:mm"), Equip.Codigo, False, Funcao, False, Saida, False, Equip.ID, 0, 0, "")

            'processa acesso e resposta 
            dadosRESPOSTA = ProcessaAcessoOnline(Matricula, Equip.ID, Saida, Funcao, Master, Nothing, Nothing, False)

            ' The reply goes to the objHENRY6x entry found above. The sent line logs the numeric
            ' Liberacao followed by the message.
            objHENRY6x.Item(X).ResponderOnline(dadosRESPOSTA)
            log_comu.SalvarLinha(TipoPacoteRegistro.Enviados, CInt(dadosRESPOSTA.Liberacao).ToString & " - " & dadosRESPOSTA.Mensagem)

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub


End Class
