' Handles the communication commands for one equipment: reading offline punch records in batches,
' confirming them, opening and closing the TCP connection, running the online polling loop, and
' sending people with a check of their per-person results. Commands go through EnviaComandoPadrao,
' and replies come back as byte buffers. The buffers are turned into text, split into records on
' "]" and into fields on "[". The members share connection state in myCLIENT, mySTREAM and
' IsConnected. Conectar must succeed before any exchange, and FazPoolingOnline reconnects by
' itself and raises MudouEstadoOnline whenever that state changes.
Imports System.Net.Sockets
Imports System.Threading

Partial Public Class HenryPrimmeAcesso
    Implements IEquipamentoOffline

#Region "Constantes"

#End Region

#Region "Variaveis de comunicação"

#End Region

#Region "Comunicação Online"

#End Region

#Region "Comunicação Offline"

    ''' <summary>
    ''' Requests one batch of offline records, parses each one and stores it in both oArquivo and
    ''' _registrosOffline. On return, indice_inicial holds the index of the last record parsed. If
    ''' that field is not numeric, TryParse sets it to 0. The returned structure carries
    ''' ErroComunicacao and MensagemErro when the exchange or the parsing fails.
    ''' </summary>
    Private Function LerRegistrosOffline(ByVal stEquip As Equipamentos.stuEQUIPAMENTO, ByRef oArquivo As ArquivoDeBatidas, ByVal cfgREL As sDadosConfigs, ByRef indice_inicial As Long) As stuRESPOSTA_OFFLINE

        Dim oRespostaAux As stuRESPOSTA_OFFLINE = Nothing
        Dim dadosLeitura As sDadosLeitura = Nothing

        Dim sComando As New System.Text.StringBuilder

        Dim listaRegistrosRecebidos As New List(Of Long)

        ' Batch size asked of the equipment. It goes into the request for both command forms.
        Dim iMaxRegistrosPorLote As Integer = DIVISAO_PACOTE_ENVIO_PRIMME

        Try
            Dim iInicio As Integer = 0

            Dim sDadosRegistro() As String

            Dim dado_offline As stuDADOSOFFLINE

            Dim passarCodigosSinalizacao As Boolean

            Dim posicaoSeparador As Integer

            sComando.Length = 0

            ' ARGOS reads from a given position: with batch size N and start index 250 the command
            ' is "T]N]250". Other models always send "C]N]0" and are later sent the list of
            ' received indices instead.
            If cfgREL.Modelo = TiposModelo.ARGOS Then
                sComando.Append("T]")
                sComando.Append(iMaxRegistrosPorLote.ToString)
                sComando.Append("]")
                sComando.Append(indice_inicial)
            Else
                sComando.Append("C]")
                sComando.Append(iMaxRegistrosPorLote.ToString)
                sComando.Append("]0")
            End If

            ' EnviaComandoPadrao fills dadosLeitura by reference, and the loops below parse its
            ' BufferComu.
            oRespostaAux = EnviaComandoPadrao(stEquip, sComando.ToString, PC_CMD_RECEBER_REGISTROS, dadosLeitura, False, "01")

            ' A communication failure replaces any message with the generic invalid-response text
            ' and returns before anything is parsed or confirmed.
            If oRespostaAux.ErroComunicacao Then
                oRespostaAux.ErroComunicacao = True
                oRespostaAux.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.RespostaNaComunicacaoInvalida)
                Return oRespostaAux
            End If

            sComando.Length = 0

            ' Every byte except the last two is copied as text. Those two trailing bytes of the
            ' frame are not part of the record data.
            For i = 0 To dadosLeitura.BufferComu.Length - 3
                sComando.Append(Chr(dadosLeitura.BufferComu(i)))
            Next

            Dim rr As String() = sComando.ToString.Split("]"c)

            'Separa o numero de mensagens
            posicaoSeparador = rr(0).LastIndexOf("+"c)

            ' Keeps only the text after the last "+", so the header in front of it is dropped and
            ' rr(0) becomes the first record. Without a "+", LastIndexOf gives -1 and Substring(0)
            ' keeps the whole string.
            rr(0) = rr(0).Substring(posicaoSeparador + 1)

            ' A first record shorter than 10 characters is treated as an invalid reply. Code "240"
            ' goes into myUltimoCodigoErro and no message is set. Nothing is confirmed, because
            ' this returns before the confirmation step.
            If rr(0).Length < 10 Then
                myUltimoCodigoErro = "240"
                oRespostaAux.ErroComunicacao = True
                Return oRespostaAux
            End If

            For iInicio = 0 To rr.Length - 1

                sDadosRegistro = rr(iInicio).Split("["c)

                ' Fragments with fewer than 6 fields, such as an empty trailing piece, are skipped
                ' before their index is recorded, so they are never confirmed.
                If sDadosRegistro.Length < 6 Then Continue For

                dado_offline = New stuDADOSOFFLINE
                'Atribui valores fixos
                dado_offline.TipoEvento = TiposEventoRegsOffline.RegistroOffline
                dado_offline.Funcao = 255
                dado_offline.Confirmado = True
                dado_offline.TipoRegistro = TiposRegistroAcesso.Registro
                dado_offline.EquipamentoCodigo = stEquip.Codigo
                dado_offline.EquipamentoID = stEquip.ID

                ' The index is added to the confirmation list before any filtering. Records later
                ' skipped by the signal flag or by an unknown type are therefore still confirmed
                ' and will not be read again.
                Long.TryParse(sDadosRegistro(0), indice_inicial)

                'Adiciona o indice à lista principal de indices
                listaRegistrosRecebidos.Add(indice_inicial)

                ' CByte throws on a non-numeric value or one above 255. The outer Catch then
                ' abandons the rest of the batch.
                Dim tipoRegistro As Byte = CByte(sDadosRegistro(1))

                'Pega o codigo de sinalizacao; se existir (V2.00.0X ou superior)
                If sDadosRegistro.Length > 7 Then
                    ' A signal field equal to 1 in position 7 drops the record, though its index
                    ' was already queued for confirmation.
                    If (CType(sDadosRegistro(7), Byte) = 1) Then Continue For
                End If

                ' Types 30 to 36 are stored as denied, and types 1, 3, 5 and 6 as allowed. Any
                ' other type is not stored at all.
                If tipoRegistro >= 30 And tipoRegistro <= 36 Then
                    dado_offline.Negado = True
                ElseIf tipoRegistro = 1 Or tipoRegistro = 3 Or tipoRegistro = 5 Or tipoRegistro = 6 Then
                    dado_offline.Negado = False
                Else
                    Continue For
                End If

                ' Field 3 must hold the date in characters 0 to 9 and the time in characters 11 to
                ' 18. The date text is converted with the current culture, so a format it does not
                ' accept throws and ends the batch.
                dado_offline.Data = CType(sDadosRegistro(3).Substring(0, 10), Date)
                dado_offline.Hora = sDadosRegistro(3).Substring(11, 8)
                dado_offline.Matricula = sDadosRegistro(2)

                'Pega o tipo de registro
                Select Case (CType(sDadosRegistro(4), Byte) - 1)
                    ' Field 4 minus one chooses the direction: 1 gives Entrada and 2 gives Saida.
                    ' Any other value keeps the Registro value set above.
                    Case 0 : dado_offline.TipoRegistro = TiposRegistroAcesso.Entrada
                    Case 1 : dado_offline.TipoRegistro = TiposRegistroAcesso.Saida
                End Select

                ' Field 6 names the source of the read: 1 or 6 is reader 1, 2 or 7 is reader 2, 4
                ' is the keypad, 3, 5 or 8 is biometrics and 0 is not informed. A reader's
                ' peripheral type comes from how that reader is configured, not from the record
                ' itself.
                Select Case (CType(sDadosRegistro(6), Byte))
                    Case 0 : dado_offline.TipoPeriferico = TiposPerifericos.NaoInformado
                    Case 1, 6
                        ' Barcode configurations are tested first, so a combined configuration
                        ' such as BarrasMifare reports Barras. If no group matches the
                        ' configuration, TipoPeriferico keeps the default value of the new
                        ' structure.
                        passarCodigosSinalizacao = cfgREL.Leitor1.Configuracao = ConfiguracoesLeitores.CodigoDeBarras Or cfgREL.Leitor1.Configuracao = ConfiguracoesLeitores.BarrasMifare _
                                                   Or cfgREL.Leitor1.Configuracao = ConfiguracoesLeitores.BarrasWiegandEMifare

                        If passarCodigosSinalizacao Then
                            dado_offline.TipoPeriferico = TiposPerifericos.Barras
                        Else
                            passarCodigosSinalizacao = cfgREL.Leitor1.Configuracao = ConfiguracoesLeitores.Mifare

                            If passarCodigosSinalizacao Then
                                dado_offline.TipoPeriferico = TiposPerifericos.Mifare
                            Else
                                passarCodigosSinalizacao = cfgREL.Leitor1.Configuracao = ConfiguracoesLeitores.AbatrackII Or cfgREL.Leitor1.Configuracao = ConfiguracoesLeitores.ProximidadeEBarras _
                                                        Or cfgREL.Leitor1.Configuracao = ConfiguracoesLeitores.Wiegand Or cfgREL.Leitor1.Configuracao = ConfiguracoesLeitores.WigandMifare

                                If passarCodigosSinalizacao Then dado_offline.TipoPeriferico = TiposPerifericos.Proximidade
                            End If
                        End If

                    Case 2, 7

                        ' Same decision order as for reader 1, applied to Leitor2's configuration.
                        passarCodigosSinalizacao = cfgREL.Leitor2.Configuracao = ConfiguracoesLeitores.CodigoDeBarras Or cfgREL.Leitor2.Configuracao = ConfiguracoesLeitores.BarrasMifare _
                                                    Or cfgREL.Leitor2.Configuracao = ConfiguracoesLeitores.BarrasWiegandEMifare

                        If passarCodigosSinalizacao Then
                            dado_offline.TipoPeriferico = TiposPerifericos.Barras
                        Else
                            passarCodigosSinalizacao = (cfgREL.Leitor2.Configuracao = ConfiguracoesLeitores.Mifare)

                            If passarCodigosSinalizacao Then
                                dado_offline.TipoPeriferico = TiposPerifericos.Mifare
                            Else
                                passarCodigosSinalizacao = cfgREL.Leitor2.Configuracao = ConfiguracoesLeitores.AbatrackII Or cfgREL.Leitor2.Configuracao = ConfiguracoesLeitores.ProximidadeEBarras _
                                                          Or cfgREL.Leitor2.Configuracao = ConfiguracoesLeitores.Wiegand Or cfgREL.Leitor2.Configuracao = ConfiguracoesLeitores.WigandMifare

                                If passarCodigosSinalizacao Then dado_offline.TipoPeriferico = TiposPerifericos.Proximidade
                            End If
                        End If

                    Case 4
                        dado_offline.TipoPeriferico = TiposPerifericos.Teclado

                    Case 3, 5, 8
                        dado_offline.TipoPeriferico = TiposPerifericos.Biometria

                    Case Else
                        dado_offline.TipoPeriferico = TiposPerifericos.Outros
                End Select

                ' The exit flag is true only for Saida, so Entrada and Registro are both written
                ' as not-exit. Funcao is always 255 here.
                oArquivo.InsereRegistro(dado_offline.Matricula, dado_offline.Data, dado_offline.Hora, dado_offline.TipoRegistro = TiposRegistroAcesso.Saida,
                                         dado_offline.EquipamentoID, CType(dado_offline.Funcao, Byte), False, dado_offline.Negado, dado_offline.Confirmado, dado_offline.TipoPeriferico)

                ' The same record is also kept in the in-memory list _registrosOffline, which
                ' lives at class level.
                _registrosOffline.Add(dado_offline)

            Next

        Catch ex As Exception
            ' Any conversion or parsing exception ends the batch without confirming anything.
            ' Records inserted before the failure stay in oArquivo and _registrosOffline, and will
            ' be read again next time because they were not confirmed.
            oRespostaAux.ErroComunicacao = True
            oRespostaAux.MensagemErro = _sessao.TraduzPalavra("Houve um erro inesperado", False, False) & " " & ex.Message
            GravaErro(_sessao, ex)
            Return oRespostaAux
        End Try

        ' Only non-ARGOS models confirm, and only when at least one index was collected. The
        ' result of the confirmation is discarded, so a failed confirmation does not change what
        ' this method returns.
        If cfgREL.Modelo <> TiposModelo.ARGOS And listaRegistrosRecebidos.Count <> 0 Then
            ResponderLeituraOffline(listaRegistrosRecebidos)
        End If

        Return oRespostaAux
    End Function

    ''' <summary>
    ''' Sends the list of collected indices so the equipment can mark them as read. For example,
    ''' indices 15, 16 and 17 produce "3+15]16]17".
    ''' </summary>
    Private Function ResponderLeituraOffline(ByVal listaRegistrosColetados As List(Of Long)) As stuRESPOSTA_OFFLINE

        Dim sComando As New System.Text.StringBuilder
        Dim oDados As sDadosLeitura = Nothing

        sComando.Append(listaRegistrosColetados.Count)
        sComando.Append("+"c)

        For Each numeroRegistro As Long In listaRegistrosColetados
            sComando.Append(numeroRegistro.ToString())
            sComando.Append("]"c)
        Next

        'Remove o ultimo separador ]
        If sComando.ToString(sComando.Length - 1, 1) = "]" Then
            sComando.Remove(sComando.Length - 1, 1)
        End If

        Return Me.EnviaComandoPadrao(Nothing, sComando.ToString, PC_CMD_ENVIAR_REGISTROS_COLETADOS, oDados, False, PC_ERRO_VAZIO)
    End Function

#End Region

#Region "Comandos de comunicação"

    ''' <summary>
    ''' Opens the TCP connection with BeginConnect and polls IsConnected every 50 ms. Nothing in
    ''' this method sets IsConnected to true, so the wait ends only when it is set elsewhere, after
    ''' myTIMEOUT seconds, or when _op_cancelada is set.
    ''' </summary>
    Private Function Conectar(ByVal dadosEquipamento As Equipamentos.stuEQUIPAMENTO) As ResultadoConectar

        Dim ok As Boolean = False
        Dim configEquip As sDadosConfigs = RetornaConfig(dadosEquipamento.Config)
        Dim inicioConexao As Date
        Dim timeoutConexao As TimeSpan

        myREMOTE_IP = dadosEquipamento.IP
        myREMOTE_PORT = configEquip.PortaTCP

        _op_cancelada = False

        ' These checks happen before any existing connection is closed, so missing settings leave
        ' the current connection untouched.
        If myREMOTE_IP.Trim.Length = 0 Then
            Return ResultadoConectar.IPNaoInformado
        ElseIf myREMOTE_PORT = 0 Then
            Return ResultadoConectar.PortaNaoInformada
        End If

        'Se já existir uma conecção ela será fechada
        If myCLIENT IsNot Nothing Then Desconectar()

        ' Each attempt uses a fresh client. IsConnected is reset so the wait below cannot end on a
        ' stale true value.
        myCLIENT = New TcpClient()
        IsConnected = False

        'Se o ping falhar e não for para desabilitar o ICMP retorna erro de conexão
        If Not configEquip.DesativarICMP Then
            ' When ICMP is enabled, a failed ping aborts before the connect is attempted, leaving
            ' an unconnected myCLIENT in place.
            If Not (FazPing(dadosEquipamento.IP, PING_N_VEZES, PING_TIMEOUT)) Then
                Return ResultadoConectar.FalhaAoConectar
            End If
        End If


        Try

            myCLIENT.BeginConnect(myREMOTE_IP, myREMOTE_PORT, AddressOf SocketAccepted, Nothing)

            inicioConexao = Now

            'Espera o timeout enquanto a conecção não é efetivada
            While Not IsConnected

                Thread.Sleep(50)

                timeoutConexao = Now.Subtract(inicioConexao)
                ' For example, with myTIMEOUT at 5 the loop gives up after about 100 sleeps of 50
                ' ms.
                If timeoutConexao.TotalSeconds >= myTIMEOUT Then
                    Exit While
                End If

                If _op_cancelada Then Exit While

            End While

            If IsConnected Then ok = True

            ' GetStream is called even when the wait timed out. On an unconnected TcpClient it
            ' throws InvalidOperationException, which the Catch turns into a failure. Reads wait
            ' three times longer than writes: with myTIMEOUT at 5 that is 15000 ms against 5000
            ' ms.
            mySTREAM = myCLIENT.GetStream()
            mySTREAM.ReadTimeout = CInt((myTIMEOUT * 1000) * 3)
            mySTREAM.WriteTimeout = CInt(myTIMEOUT * 1000)

        Catch ex As Exception
            ok = False
        End Try

        If ok Then
            Return ResultadoConectar.OK
        Else
            Return ResultadoConectar.FalhaAoConectar
        End If
    End Function

    ''' <summary>
    ''' Closes the stream and then the client, clears both references and marks the state as
    ''' disconnected. Exceptions are swallowed, so it can be called with no connection open, which
    ''' is how Conectar and the end of the polling loop use it.
    ''' </summary>
    Private Sub Desconectar()
        Try

            If mySTREAM IsNot Nothing Then
                mySTREAM.Close()
                mySTREAM.Dispose()
            End If

            If myCLIENT IsNot Nothing Then
                myCLIENT.Close()
            End If

            mySTREAM = Nothing
            myCLIENT = Nothing

            IsConnected = False

        Catch ex As Exception
        End Try

        GC.Collect()
    End Sub

    ''' <summary>
    ''' Sends the fixed command "1+L" under the message index the caller chooses. The reply is
    ''' checked only by EnviaComandoPadrao.
    ''' </summary>
    Private Function LimparLista(ByVal INDICE_MENSAGEM As String) As stuRESPOSTA_OFFLINE

        Dim oDados As sDadosLeitura = Nothing

        Return EnviaComandoPadrao(Nothing, "1+L", INDICE_MENSAGEM, oDados, False, PC_ERRO_VAZIO)
    End Function

    ''' <summary>
    ''' Runs until _online_parar is set, making one pass every 100 ms. Each pass reconnects when
    ''' needed, handles any event the equipment sent, sends a pending reply, pings every 3 seconds
    ''' and asks for status after a minute without traffic. Exceptions are raised through
    ''' GerouException and the loop continues.
    ''' </summary>
    Private Sub FazPoolingOnline()

        Dim EstadoAntigo As Boolean
        Dim dadosLeitura As sDadosLeitura
        Dim indice As Integer
        Dim tipoEventoFunc As String = ""
        Dim dadosComando As New System.Text.StringBuilder()
        Dim oRespostaAux As stuRESPOSTA_OFFLINE
        Dim resposta_evento As String = ""
        Dim tempoUltimoICMP As Date = Date.MinValue
        Dim tempoUltimoPolling As Date = Now

        Dim respostas As List(Of Byte)

        While True

            Thread.Sleep(100)

            If _online_parar Then Exit While

            Try

                If Not IsConnected Then
                    Conectar(_online_equip)
                End If

                ' EstadoAntigo is brought in line with IsConnected at the end of each pass, so a
                ' mismatch here normally follows a successful Conectar. Each connection or
                ' reconnection therefore first collects offline records and starts
                ' DefinirDataEHoraEmLote on its own thread.
                If EstadoAntigo <> IsConnected Then

                    RecebeRegistrosOffline(_online_equip, True)
                    'inicia a thread de sincronização de data e hora
                    Dim el As New Threading.Thread(AddressOf DefinirDataEHoraEmLote)
                    el.Start()

                    EstadoAntigo = IsConnected
                    RaiseEvent MudouEstadoOnline(IsConnected, _online_equip.ID)

                End If

                ' IsConnected is tested first so that mySTREAM is only used after a connection has
                ' been set up.
                If IsConnected AndAlso mySTREAM.DataAvailable Then
                    dadosLeitura = ReadData()
                    If Not dadosLeitura.Erro Then
                        ' Any valid incoming frame counts as traffic and postpones the one-minute
                        ' status request. The first two bytes are the event type, which is kept
                        ' for the reply sent later.
                        tempoUltimoPolling = Now
                        'Separa o tipo de evento
                        tipoEventoFunc = Chr(dadosLeitura.BufferComu(0)) & Chr(dadosLeitura.BufferComu(1))
                        'Separa o restante da resposta do evento
                        dadosLeitura.BufferComu = LimpaBufferResposta(dadosLeitura.BufferComu)
                        Dim sRegsBatidas() As String
                        'Copia os dados da leitura para uma string
                        dadosComando.Length = 0
                        ' As in the offline read, the last two bytes of the frame are left out of
                        ' the text.
                        For indice = 0 To dadosLeitura.BufferComu.Length - 3
                            dadosComando.Append(Chr(dadosLeitura.BufferComu(indice)))
                        Next
                        'Separa os dados enviados pelo relogio
                        sRegsBatidas = dadosComando.ToString.Split("]"c)

                        Dim info_leitura As New sAcessoOnline()
                        info_leitura.Leitor = Me
                        info_leitura.Evento = dadosComando.ToString

                        ' Field 0 equal to "0" marks an access read, with fields 1 to 5 holding
                        ' the registration, date and time, direction ("2" means exit), master flag
                        ' ("1") and source. Any other event is only confirmed. Both cases run on a
                        ' new thread that is not waited for.
                        If sRegsBatidas(0) = "0" Then
                            info_leitura.Matricula = sRegsBatidas(1)

                            ' If the date text cannot be parsed, TryParse leaves DataHora at
                            ' DateTime.MinValue.
                            DateTime.TryParse(sRegsBatidas(2), info_leitura.DataHora)

                            info_leitura.EhSaida = (sRegsBatidas(3) = "2")
                            info_leitura.EhMaster = (sRegsBatidas(4) = "1")
                            info_leitura.EquipamentoID = _online_equip.ID

                            ' This mapping differs from the offline one. Here 3 is not biometric,
                            ' and a reader whose configuration is neither barcode nor Mifare is
                            ' reported as Proximidade. Codes such as 0 and 3 leave Periferico
                            ' unset.
                            If sRegsBatidas(5) = "5" Or sRegsBatidas(5) = "8" Then
                                'Biometria
                                info_leitura.Periferico = TiposPerifericos.Biometria
                            ElseIf sRegsBatidas(5) = "4" Then
                                'Teclado
                                info_leitura.Periferico = TiposPerifericos.Teclado
                            ElseIf sRegsBatidas(5) = "1" Or sRegsBatidas(5) = "6" Then

                                'Verifica se é codigo de barras ou cartao mifare, sem sinalização
                                Dim passarCodigosSinalizacao As Boolean = _online_equip_config.Leitor1.Configuracao = ConfiguracoesLeitores.CodigoDeBarras Or
                                                                          _online_equip_config.Leitor1.Configuracao = ConfiguracoesLeitores.BarrasMifare Or
                                                                          _online_equip_config.Leitor1.Configuracao = ConfiguracoesLeitores.BarrasWiegandEMifare

                                If passarCodigosSinalizacao Then
                                    info_leitura.Periferico = TiposPerifericos.Barras
                                Else
                                    passarCodigosSinalizacao = (_online_equip_config.Leitor1.Configuracao = ConfiguracoesLeitores.Mifare)

                                    If passarCodigosSinalizacao Then
                                        info_leitura.Periferico = TiposPerifericos.Mifare
                                    Else
                                        info_leitura.Periferico = TiposPerifericos.Proximidade
                                    End If
                                End If
                            ElseIf sRegsBatidas(5) = "2" Or sRegsBatidas(5) = "7" Then

                                Dim passarCodigosSinalizacao As Boolean = _online_equip_config.Leitor2.Configuracao = ConfiguracoesLeitores.CodigoDeBarras Or
                                                                          _online_equip_config.Leitor2.Configuracao = ConfiguracoesLeitores.BarrasMifare Or
                                                                          _online_equip_config.Leitor2.Configuracao = ConfiguracoesLeitores.BarrasWiegandEMifare

                                If passarCodigosSinalizacao Then
                                    info_leitura.Periferico = TiposPerifericos.Barras
                                Else

                                    passarCodigosSinalizacao = (_online_equip_config.Leitor2.Configuracao = ConfiguracoesLeitores.Mifare)

                                    If passarCodigosSinalizacao Then
                                        info_leitura.Periferico = TiposPerifericos.Mifare
                                    Else
                                        info_leitura.Periferico = TiposPerifericos.Proximidade
                                    End If
                                End If
                            End If

                            Dim tr As New Threading.Thread(AddressOf info_leitura.Executar)
                            tr.Start()
                        Else
                            Dim thr As New Thread(AddressOf info_leitura.ConfirmaRegistro)
                            thr.Start()
                        End If

                    Else
                        IsConnected = False
                    End If
                End If

                'Envia uma resposta para o evento online recebida pelo Executar()
                If IsConnected AndAlso Not String.IsNullOrEmpty(_online_resposta) Then
                    ' The reply frame uses the event type of the last event received, then "+" and
                    ' the reply text, one byte per character.
                    respostas = New List(Of Byte)()

                    MontaInicioBuffer(respostas, PC_CMD_EVENTO_ONLINE, tipoEventoFunc, PC_ERRO_VAZIO)

                    respostas.Add(CType(Asc("+"), Byte))
                    For indice = 0 To _online_resposta.Length - 1
                        respostas.Add(CType(Asc(_online_resposta.Chars(indice)), Byte))
                    Next
                    MontaFimBuffer(respostas)

                    ' The pending reply is cleared before sending, so it is sent at most once even
                    ' if SendData fails.
                    _online_resposta = ""
                    SendData(respostas.ToArray())

                    ' The equipment's answer to the reply is read straight away, and a read error
                    ' marks the link as down.
                    dadosLeitura = ReadData()
                    If dadosLeitura.Erro Then
                        IsConnected = False
                    End If
                End If

                'Verifica a comunicação a cada 3 segundos
                If IsConnected AndAlso Not _online_equip_config.DesativarICMP AndAlso Now.Subtract(tempoUltimoICMP).TotalSeconds > 3 Then
                    ' A failed ping marks the link as down, so the next pass calls Conectar again.
                    If Not FazPing(_online_equip.IP, PING_N_VEZES, PING_TIMEOUT) Then IsConnected = False
                    tempoUltimoICMP = Now
                End If

                'Faz o pooling online o equipamento a cada 1 minuto
                If IsConnected AndAlso Now.Subtract(tempoUltimoPolling).TotalMinutes > 1 Then
                    ' The request for the total record count works as a keepalive after a minute
                    ' without traffic. A communication error marks the link as down.
                    oRespostaAux = Me.RecebeStatusInterno(False, _online_equip, TiposStatus.QtdeRegistrosTotais, resposta_evento)
                    If oRespostaAux.ErroComunicacao Then
                        IsConnected = False
                    End If
                    tempoUltimoPolling = Now
                End If

                'Envia o evento de mudança de estado de comunicação havendo uma diferença do estado anterior
                If EstadoAntigo <> IsConnected Then
                    EstadoAntigo = IsConnected
                    RaiseEvent MudouEstadoOnline(IsConnected, _online_equip.ID)
                End If

            Catch ex As Exception
                ' The Catch sits inside the loop, so one failed pass does not stop polling.
                RaiseEvent GerouException(ex)
            End Try

            If _online_parar Then Exit While

        End While

        ' After a stop the connection is always closed, and the offline state is raised whatever
        ' the previous state was.
        Desconectar()
        RaiseEvent MudouEstadoOnline(False, _online_equip.ID)

    End Sub

    ''' <summary>
    ''' Builds one list command for all the people given. For example, one inclusion with Indice
    ''' 123, name Jose, 1 reference and reference text R produces "1+I[123[Jose[[1[R". Entries are
    ''' separated by "]". A person whose Acao is none of the three gets no action letter.
    ''' </summary>
    Private Function EnviaPessoas(ByVal pessoas() As sDadosUsuario) As stuRESPOSTA_OFFLINE

        Dim oRetorno As stuRESPOSTA_OFFLINE = Nothing
        Dim sDados As New System.Text.StringBuilder
        Dim dadosLeitura As sDadosLeitura = Nothing

        With sDados

            .Length = 0

            .Append(pessoas.Length)
            .Append("+")

            For iIndice As Integer = 0 To pessoas.Length - 1

                If (iIndice <> 0) Then .Append("]")

                If pessoas(iIndice).Acao = TiposAcaoUsuario.Inclusao Then
                    .Append("I[")
                ElseIf pessoas(iIndice).Acao = TiposAcaoUsuario.Alteracao Then
                    .Append("A[")
                ElseIf pessoas(iIndice).Acao = TiposAcaoUsuario.Exclusao Then
                    .Append("E[")
                End If

                .Append(pessoas(iIndice).Indice)
                .Append("[")
                ' Accents are removed from the name before sending, and the double "[" that
                ' follows leaves an empty field between the name and the reference count.
                .Append(Tira_Acentos(pessoas(iIndice).Nome))
                .Append("[")
                .Append("[")
                .Append(pessoas(iIndice).QuantReferencias)
                .Append("[")
                .Append(pessoas(iIndice).Referencias)

            Next

        End With

        oRetorno = EnviaComandoPadrao(Nothing, sDados.ToString, PC_CMD_ENVIAR_USUARIO, dadosLeitura, False, PC_ERRO_VAZIO)

        If Not oRetorno.ErroComunicacao Then
            ' When the exchange itself succeeded, the per-person status list in the reply decides
            ' the final result.
            oRetorno = ProcessaRetornoDeLista(dadosLeitura.BufferComu, pessoas)
        End If

        Return oRetorno
    End Function

    ''' <summary>
    ''' Reads the status list between the first "+" and the next "+", stopping before the last two
    ''' bytes. The list is split on "[" and its items are matched to pessoas by position. If there
    ''' is no "+", reading starts at byte 0.
    ''' </summary>
    Private Function ProcessaRetornoDeLista(ByRef buffer() As Byte, ByVal pessoas() As sDadosUsuario) As stuRESPOSTA_OFFLINE

        Dim oRetorno As New stuRESPOSTA_OFFLINE
        Dim iIndiceInicio As Integer

        For i As Integer = 0 To buffer.Length - 1
            If buffer(i) = 43 Then '43 = +
                iIndiceInicio = i + 1
                Exit For
            End If
        Next

        Dim stb As New System.Text.StringBuilder()
        For i As Integer = iIndiceInicio To buffer.Length - 3
            If buffer(i) = 43 Then Exit For
            stb.Append(Chr(buffer(i)))
        Next

        Dim rLista As List(Of String) = New List(Of String)(stb.ToString.Split("["c))

        ' Any item other than "2" turns the whole result into an error. An empty list splits into
        ' one empty item, which also counts as an error and names the first person.
        If rLista.Exists(Function(valor As String) (valor <> "2")) Then
            oRetorno.ErroComunicacao = True
            oRetorno.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.HouveErroComunicacao)
            oRetorno.MensagemErro += ". "
            oRetorno.MensagemErro += _sessao.TraduzPalavra("Pessoas não enviadas", False, False)
            oRetorno.MensagemErro += ": "

            Dim iContador As Integer = 0
            Dim sRetorno As String = ""

            rLista.ForEach(
                          Sub(valor2 As String)
                              ' Status items beyond the number of people sent are ignored. Each
                              ' failed person is added as "Name (PIS: index), ", so the message
                              ' ends with a trailing separator.
                              If valor2 <> "2" AndAlso iContador < pessoas.Length Then '2=OpOk
                                  sRetorno &= pessoas(iContador).Nome.ToString & " (PIS: " & pessoas(iContador).Indice & "), "
                              End If
                              iContador += 1
                          End Sub
                          )

            oRetorno.MensagemErro += sRetorno

        End If

        Return oRetorno
    End Function

#End Region

End Class
