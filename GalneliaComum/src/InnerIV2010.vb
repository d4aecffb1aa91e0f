' Drives a set of Inner devices in online mode from one blocking polling loop. Each device in
' ListaInnersOnline has its state in lstESTADOS and its session data in variaveis_on, and both use
' the same index c. A device starts in Conectar, gets the offline configuration, has its stored
' records collected and then gets the online configuration. After that it cycles between showing
' the default message, sending entry modes and reading data. Readings become two-line display
' prompts, multi-step choices (function number, direction, biometric card, master badge) or
' records passed to GeraEventoOnline. Failures send a device back to Conectar, and the loop runs
' until PararOnline is set, then closes the communication port.
Imports System.Windows.Forms
Imports Galnelia.Comum.Equipamentos

Partial Public Class Inner

    Implements IEquipamentoOffline

#Region "Implementação Online"

    ''' <summary>
    ''' Blocks the calling thread until PararOnline becomes True. Application.DoEvents inside the
    ''' loop keeps a Windows Forms message queue moving, so this can run on a UI thread and still
    ''' let events such as MudouEstado and SalvarLog be handled. Every device is served in turn on
    ''' each pass of the While loop.
    ''' </summary>
    Public Sub IniciarOnline()

        ' Filled by ReceberDadosOnLine with the key or direction code of a reading. When no data
        ' arrives, the code reuses it to hold the PingOnLine result. The next successful reading
        ' overwrites it.
        Dim sentido As Byte
        ' Code of where the last reading came from, filled by ReceberDadosOnLine. The mapping
        ' further down turns some of its values into tipo_origem and special events.
        Dim origem As Byte
        Dim cartao As Byte
        ' Declared outside the loops, so it keeps its value between readings and between devices.
        ' It is only assigned for origem 1, 2, 3, 8, 9, 10 and 12. Any other origem leaves
        ' whatever the previous reading set.
        Dim tipo_origem As TipoOrigemDados
        Dim tipo_registro As TipoRegistroOnline
        ' Shared buffer for the badge or typed digits of the current reading. It is refilled by
        ' ReceberDadosOnLine and, in the manual proximity flow, replaced by a stored card number
        ' before the record is built.
        Dim sCRACHA As New Text.StringBuilder
        Dim forcar_leitora As TipoForcaLeitora
        Dim config_inner As ConfigInner
        ' Time of the last data received from each device. When 5 seconds pass without data, the
        ' code sends an online ping instead of a reading request.
        Dim ultima_comunicacao() As DateTime
        ' Consecutive failed online pings per device. After three failures have been counted, the
        ' next failure sends the device back to Conectar.
        Dim CONTADOR_PING() As Byte
        ' Retry count per device. The shared nTENTATIVAS is loaded from here at the start of each
        ' device's turn and written back at the end, so each device keeps its own count between
        ' passes.
        Dim TENTATIVAS_DISP() As Integer
        ' Set when a master badge is accepted in the current reading, so no access record is
        ' generated for that same reading. It is cleared again before each record is built.
        Dim flag_bio_master As Boolean = False

        ' Resize and then Clear give exactly one state per device, all reset to the enum's
        ' default. Index c of lstESTADOS matches index c of ListaInnersOnline for the whole run.
        Array.Resize(lstESTADOS, ListaInnersOnline.Count)
        Array.Clear(lstESTADOS, 0, ListaInnersOnline.Count)

        ' ReDim takes the upper bound, so Count - 1 yields Count elements. For example, with 3
        ' devices the indices are 0 to 2, matching c in the loop.
        ReDim ultima_comunicacao(ListaInnersOnline.Count - 1)
        ReDim CONTADOR_PING(ListaInnersOnline.Count - 1)
        ReDim TENTATIVAS_DISP(ListaInnersOnline.Count - 1)

        ' Per-device session data such as the pending function, the biometric card, turnstile
        ' waiting, the direction choice and timers. Clearing it means no choice from an earlier
        ' run carries over.
        Array.Resize(variaveis_on, ListaInnersOnline.Count)
        Array.Clear(variaveis_on, 0, ListaInnersOnline.Count)

        'Reseta todos os estados
        For x = 0 To ListaInnersOnline.Count - 1
            RaiseEvent SalvarLog(TipoPacoteRegistro.Evento, mSessao.TraduzPalavra("Equipamento") & " ID:" & ListaInnersOnline(x).ID.ToString("00000") & " - Status Conectar")
            lstESTADOS(x) = EstadoOnline.Conectar
            ' Starting at Now means the first online ping for a silent device happens only 5
            ' seconds after the loop begins.
            ultima_comunicacao(x) = Now
            CONTADOR_PING(x) = 0
            ' 255 is also the Funcao value the turnstile rotation event sends. Setting it here
            ' means a device starts with that value before any function is typed.
            variaveis_on(x).funcao = 255
        Next

        ' Cleared before the loop so that an earlier stop request does not end this run at once.
        ' Setting it to True from elsewhere is the only way out of the While loop.
        PararOnline = False

        ' Conectar is called once, with the first device only. After that, every device is
        ' addressed through its ID in the calls below, and FecharPortaComunicacao is called once
        ' after the loop ends.
        Conectar(ListaInnersOnline(0), True)

        'Laco de Eventos

        While Not PararOnline

            'Estado das portas
            For c = 0 To ListaInnersOnline.Count - 1

                ' Rebuilt from the stored Config string on every pass. Changes made to Config by
                ' the ConfigurarOff and ConfigurarReconectar steps therefore take effect on the
                ' device's next turn.
                config_inner = RetornaConfig(ListaInnersOnline(c).Config)
                Dim ID = Convert.ToInt32(ListaInnersOnline(c).Codigo)
                ' Must be paired with the store into TENTATIVAS_DISP at the end of the turn.
                ' Without that pair, one device's retries would count against the next device.
                nTENTATIVAS = TENTATIVAS_DISP(c)

                ' Expires a pending interaction such as a function prompt, a master window or a
                ' direction choice. For example, with TempoMsg 3, tempo is 8; an interaction
                ' started at 10:00:00 is cleared on the first pass after 10:00:08. A tempo of zero
                ' means no timer is running.
                If variaveis_on(c).tempo > 0 Then

                    If variaveis_on(c).inicio.AddSeconds(variaveis_on(c).tempo) < DateTime.Now Then
                        LimparVariaveis(c, False)
                    End If

                End If

                ' Set only when a paused device has been put into offline mode. This method never
                ' sets it back to False, so the device is skipped on every later pass of this run.
                If Not variaveis_on(c).nao_comunicar Then

                    Select Case lstESTADOS(c)

                        Case EstadoOnline.Conectar

                            ' A failed ping leaves the device in Conectar and waits 200 ms, and
                            ' the next pass tries again with no retry limit.
                            If Ping(ID) = RET_COMANDO_OK Then

                                RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.ConfigurarOff)

                                lstESTADOS(c) = EstadoOnline.ConfigurarOff
                                nTENTATIVAS = 0

                            Else

                                Threading.Thread.Sleep(200)

                            End If

                        Case EstadoOnline.ConfigurarOff

                            ' The device is first switched to offline mode, so its configuration
                            ' is sent with ModoDeComunicao set to Offline before any stored
                            ' records are collected.
                            config_inner.ModoDeComunicao = ModoComunicacao.Offline
                            Dim equipamento = ListaInnersOnline(c)
                            equipamento.Config = RetornaStringConfig(config_inner)

                            Dim Resposta = EnviaConfiguracoes(equipamento, True)

                            If Not Resposta.ErroComunicacao Then

                                ' A pause request is served here. The device stays in offline
                                ' mode, goes back to Conectar and is marked nao_comunicar, so the
                                ' loop stops talking to it.
                                If variaveis_on(c).pausar Then

                                    variaveis_on(c).pausar = False
                                    lstESTADOS(c) = EstadoOnline.Conectar
                                    variaveis_on(c).nao_comunicar = True

                                Else

                                    RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.ColetarOff)

                                    lstESTADOS(c) = EstadoOnline.ColetarOff

                                End If

                                ' nTENTATIVAS holds this device's count, kept per device in
                                ' TENTATIVAS_DISP, and every successful step resets it.
                                nTENTATIVAS = 0

                            Else

                                ' On a communication error, TestaTentativas decides whether to
                                ' keep retrying. While it returns True the state stays
                                ' ConfigurarOff and the send is repeated on the next pass. When it
                                ' returns False, the error is logged and the device starts over
                                ' from Conectar.
                                If Not TestaTentativas() Then
                                    RaiseEvent SalvarLog(TipoPacoteRegistro.Evento,
                                                         mSessao.TraduzPalavra("ERRO:").ToUpper() & " " &
                                                         ID.ToString() & " - " &
                                                         mSessao.TraduzPalavra("Enviar") & " " &
                                                         mSessao.TraduzPalavra("Configurações") & " " &
                                                         mSessao.TraduzPalavra("Offline")
                                                        )
                                    RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.Conectar)
                                    lstESTADOS(c) = EstadoOnline.Conectar
                                End If

                            End If

                        Case EstadoOnline.ColetarOff

                            ' Collects the records the device stored while it was in offline mode.
                            ' Success leads to switching the device back to online mode.
                            Dim Resposta = RecebeRegistrosOffline(ListaInnersOnline(c), True)

                            If Not Resposta.ErroComunicacao Then

                                RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.ConfigurarReconectar)

                                lstESTADOS(c) = EstadoOnline.ConfigurarReconectar
                                nTENTATIVAS = 0

                            Else

                                If Not TestaTentativas() Then

                                    RaiseEvent SalvarLog(TipoPacoteRegistro.Evento,
                                                         mSessao.TraduzPalavra("ERRO:").ToUpper() & " " &
                                                         ID.ToString() & " - " &
                                                         mSessao.TraduzPalavra("Coletar") & " " &
                                                         mSessao.TraduzPalavra("Registros") & " " &
                                                         mSessao.TraduzPalavra("Offline")
                                                        )
                                    RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.Conectar)
                                    lstESTADOS(c) = EstadoOnline.Conectar

                                End If

                            End If

                            ' A new import thread is started every time this state runs, after
                            ' both a successful and a failed collection. It runs alongside the
                            ' polling loop.
                            Dim imp = New Threading.Thread(AddressOf ImportaRegistrosColetados)
                            imp.Start()


                        Case EstadoOnline.ConfigurarOn

                            Dim Resposta = ConfigurarModoOnOff(ListaInnersOnline(c))

                            If Not Resposta.ErroComunicacao Then

                                RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.ConfigurarOn)
                                lstESTADOS(c) = EstadoOnline.ConfigurarOn
                                nTENTATIVAS = 0

                            Else

                                If Not TestaTentativas() Then
                                    RaiseEvent SalvarLog(TipoPacoteRegistro.Evento,
                                                         mSessao.TraduzPalavra("ERRO:").ToUpper() & " " &
                                                         ID.ToString() & " - " &
                                                         mSessao.TraduzPalavra("Configurar") & " OnOff"
                                                        )
                                    RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.Conectar)
                                    lstESTADOS(c) = EstadoOnline.Conectar
                                End If

                            End If

                        Case EstadoOnline.ConfigurarReconectar

                            ' Sends the configuration again with ModoDeComunicao set to Online.
                            ' Only after this succeeds does the device enter the message,
                            ' entry-mode and reading cycle.
                            config_inner.ModoDeComunicao = ModoComunicacao.Online
                            Dim equipamento = ListaInnersOnline(c)
                            equipamento.Config = RetornaStringConfig(config_inner)

                            Dim Resposta = EnviaConfiguracoes(equipamento, True)

                            If Not Resposta.ErroComunicacao Then

                                RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.EnviarMensagemPadraoOnline)

                                lstESTADOS(c) = EstadoOnline.EnviarMensagemPadraoOnline

                                nTENTATIVAS = 0

                            Else

                                If Not TestaTentativas() Then
                                    RaiseEvent SalvarLog(TipoPacoteRegistro.Evento,
                                                         mSessao.TraduzPalavra("ERRO:").ToUpper() & " " &
                                                         ID.ToString() & " - " &
                                                         mSessao.TraduzPalavra("Configurar") & " " &
                                                         mSessao.TraduzPalavra("Online")
                                                        )
                                    RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.Conectar)
                                    lstESTADOS(c) = EstadoOnline.Conectar
                                End If

                            End If

                        Case EstadoOnline.EnviarMensagemPadraoOnline

                            ' Holds back the default message until TempoMsg seconds have passed
                            ' since inicio_msg, so a prompt shown by the reading step stays on the
                            ' display long enough. For example, with TempoMsg 3 and a prompt sent
                            ' at 10:00:00, the default message is sent on the first pass after
                            ' 10:00:03.
                            If variaveis_on(c).inicio_msg.AddSeconds(ListaInnersOnline(c).TempoMsg) < DateTime.Now Then

                                Dim Resposta = EnviaMensagens(ListaInnersOnline(c), True)

                                If Not Resposta.ErroComunicacao Then

                                    RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.ConfigurarFormasDeEntrada)
                                    lstESTADOS(c) = EstadoOnline.ConfigurarFormasDeEntrada
                                    nTENTATIVAS = 0

                                Else

                                    If Not TestaTentativas() Then
                                        RaiseEvent SalvarLog(TipoPacoteRegistro.Evento,
                                                             mSessao.TraduzPalavra("ERRO:").ToUpper() & " " &
                                                             ID.ToString() & " - " &
                                                             mSessao.TraduzPalavra("Enviar") & " " &
                                                             mSessao.TraduzPalavra("Mensagem")
                                                            )
                                        RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.Conectar)
                                        lstESTADOS(c) = EstadoOnline.Conectar
                                    End If

                                End If

                            End If


                        Case EstadoOnline.ConfigurarFormasDeEntrada


                            ' Picks one of three set-ups. An idle device gets its normal entry
                            ' modes. A device waiting for a function number or a direction after a
                            ' biometric read gets keypad-only entry. A device waiting for a
                            ' turnstile rotation is not reconfigured and goes straight to reading.
                            If Not variaveis_on(c).usou_funcao And Not variaveis_on(c).espera_giro And String.IsNullOrEmpty(variaveis_on(c).cartao_bio) Then

                                ' Convert.ToByte on the Boolean gives 1 when the keypad is enabled
                                ' and 0 when it is not.
                                cartao = Convert.ToByte(config_inner.HabilitarTeclado)

                                ' forcar_uso_teclado is a one-shot flag set when the next reading
                                ' must be a keypad choice. It is cleared here once, so the
                                ' following configuration goes back to the normal entry modes.
                                If variaveis_on(c).forcar_uso_teclado Then
                                    cartao = 1
                                    variaveis_on(c).forcar_uso_teclado = False

                                    forcar_leitora = TipoForcaLeitora.IncluirTeclado
                                Else
                                    forcar_leitora = TipoForcaLeitora.NaoForcar
                                End If


                                ' Only an enabled keypad can become mode 2. For example, keypad on
                                ' with OcultarDigitos gives 2, keypad on without it gives 1, and
                                ' keypad off stays 0 whatever OcultarDigitos is.
                                If cartao = 1 Then
                                    'Se for teclado, configura para ocultar numeros de cadastramento(exigir senhas)
                                    If config_inner.OcultarDigitos Then
                                        cartao = 2
                                    End If

                                End If

                                If EnviarFormasEntradasOnLine(ID,
                                       config_inner.QuantidadeDigitos,
                                       cartao,
                                       RetornaFormasEntradas(config_inner, forcar_leitora),
                                       10,
                                       17
                                       ) = RET_COMANDO_OK Then

                                    RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.VerificarDados)
                                    lstESTADOS(c) = EstadoOnline.VerificarDados
                                    nTENTATIVAS = 0

                                Else

                                    If Not TestaTentativas() Then
                                        RaiseEvent SalvarLog(TipoPacoteRegistro.Evento,
                                                             mSessao.TraduzPalavra("ERRO:").ToUpper() & " " &
                                                             ID.ToString() & " - " &
                                                             mSessao.TraduzPalavra("Enviar") & " " &
                                                             mSessao.TraduzPalavra("Formas de Entrada")
                                                            )
                                        RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.Conectar)
                                        lstESTADOS(c) = EstadoOnline.Conectar
                                    End If

                                End If

                            ElseIf variaveis_on(c).usou_funcao Or Not String.IsNullOrEmpty(variaveis_on(c).cartao_bio) Then

                                ' Keypad value 1 and SomenteTeclado are fixed here so the user can
                                ' type the function number or press a direction key, whatever the
                                ' normal configuration says.
                                If EnviarFormasEntradasOnLine(ID,
                                           config_inner.QuantidadeDigitos,
                                           1,
                                           RetornaFormasEntradas(config_inner, TipoForcaLeitora.SomenteTeclado),
                                           10,
                                           17
                                           ) = RET_COMANDO_OK Then

                                    RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.VerificarDados)
                                    lstESTADOS(c) = EstadoOnline.VerificarDados
                                    nTENTATIVAS = 0

                                Else

                                    If Not TestaTentativas() Then
                                        RaiseEvent SalvarLog(TipoPacoteRegistro.Evento,
                                                             mSessao.TraduzPalavra("ERRO:").ToUpper() & " " &
                                                             ID.ToString() & " - " &
                                                             mSessao.TraduzPalavra("Enviar") & " " &
                                                             mSessao.TraduzPalavra("Formas de Entrada")
                                                            )
                                        RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.Conectar)
                                        lstESTADOS(c) = EstadoOnline.Conectar
                                    End If

                                End If

                            Else

                                RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.VerificarDados)
                                lstESTADOS(c) = EstadoOnline.VerificarDados
                                nTENTATIVAS = 0

                            End If


                        Case EstadoOnline.VerificarDados

                            Threading.Thread.Sleep(2)

                            ' One request per turn. On success, origem, sentido and sCRACHA
                            ' describe the reading. On failure, the code falls to the
                            ' silent-device check at the end of this state.
                            If ReceberDadosOnLine(ID, origem, sentido, sCRACHA, 0, 0, 0, 0, 0, 0) = RET_COMANDO_OK Then

                                ' Any reading counts as proof the device is alive, so both the
                                ' silence timer and the failed-ping counter start over.
                                ultima_comunicacao(c) = Now
                                CONTADOR_PING(c) = 0

                                Dim msg As String = ""
                                Dim resp As Boolean = False

                                ' PerifericoEntrada keeps the first peripheral seen in an
                                ' interaction. It is only set while it is NaoInformado, so a later
                                ' keypad step does not overwrite a barcode, proximity or biometric
                                ' start.
                                If origem = 2 Or origem = 3 Then
                                    If config_inner.TipoDeLeitor = TipoLeitor.CodigoDeBarras Then
                                        If variaveis_on(c).PerifericoEntrada = TiposPerifericos.NaoInformado Then
                                            variaveis_on(c).PerifericoEntrada = TiposPerifericos.Barras
                                        End If
                                    End If
                                End If

                                If origem = 1 Then
                                    tipo_origem = TipoOrigemDados.Teclado
                                    If variaveis_on(c).PerifericoEntrada = TiposPerifericos.NaoInformado Then
                                        variaveis_on(c).PerifericoEntrada = TiposPerifericos.Teclado
                                    End If
                                ElseIf origem = 2 Then
                                    tipo_origem = TipoOrigemDados.Leitor1
                                ElseIf origem = 3 Then
                                    tipo_origem = TipoOrigemDados.Leitor2
                                ElseIf origem = 8 Then
                                    tipo_origem = TipoOrigemDados.Sensor1
                                ElseIf origem = 9 Then
                                    tipo_origem = TipoOrigemDados.Sensor2
                                ElseIf origem = 10 Then
                                    tipo_origem = TipoOrigemDados.Sensor3
                                ElseIf origem = 12 Then
                                    tipo_origem = TipoOrigemDados.Biometrico
                                    If variaveis_on(c).PerifericoEntrada = TiposPerifericos.NaoInformado Then
                                        variaveis_on(c).PerifericoEntrada = TiposPerifericos.Biometria
                                    End If
                                End If

                                ' Every display message is two lines of 16 characters built with
                                ' CentralizaTexto. Setting resp makes the end of this step send
                                ' msg and a long beep instead of building a record.
                                If origem = 19 Then ' Erro Identificar biometria
                                    msg = CentralizaTexto(mSessao.TraduzPalavra("Reconhecimento"), 16) &
                                          CentralizaTexto(mSessao.TraduzPalavra("falhou").ToLower, 16)
                                    resp = True

                                ElseIf origem = 5 Then ' Erro Identificar tempo de giro
                                    ' A turn timeout ends the wait for rotation. This lets the
                                    ' next ConfigurarFormasDeEntrada reconfigure the device again.
                                    variaveis_on(c).espera_giro = False
                                    msg = CentralizaTexto(mSessao.TraduzPalavra("Tempo"), 16) &
                                          CentralizaTexto(mSessao.TraduzPalavra("esgotado").ToLower, 16)
                                    resp = True

                                ElseIf origem = 6 Then ' Identificar rotação da catraca

                                    ' A completed rotation also ends the wait. When the default
                                    ' type is LiberaAmbosRegistraConformeGiro, the record type
                                    ' comes from the rotation direction, not from the badge
                                    ' reading.
                                    variaveis_on(c).espera_giro = False

                                    If config_inner.TipoRegistroProximidade = TipoRegistroDefault.LiberaAmbosRegistraConformeGiro Then
                                        ' Direction 1 means Saida and anything else means Entrada.
                                        ' The reader setting and CatracaInvertida are then applied
                                        ' in turn, so two inversions cancel out. For example,
                                        ' sentido 1 gives Saida; an inverted reader 1 makes it
                                        ' Entrada; an inverted turnstile then makes it Saida
                                        ' again.
                                        If sentido = 1 Then
                                            tipo_registro = TipoRegistroOnline.Saida
                                        Else
                                            tipo_registro = TipoRegistroOnline.Entrada
                                        End If

                                        ' leitora_prox holds the origem stored when the badge was
                                        ' read in LibAmbos mode, so 2 means reader 1 and 3 means
                                        ' reader 2, the same as the origem mapping above.
                                        If variaveis_on(c).leitora_prox = 2 Then 'Se foi liberado por leitora 1
                                            If config_inner.Leitor1 = ConfigLeitor.EntradaESaidaInvertidas Then
                                                InverteSentido(tipo_registro)
                                            End If
                                        ElseIf variaveis_on(c).leitora_prox = 3 Then
                                            If config_inner.Leitor2 = ConfigLeitor.EntradaESaidaInvertidas Then
                                                InverteSentido(tipo_registro)
                                            End If
                                        End If

                                        If config_inner.CatracaInvertida Then
                                            InverteSentido(tipo_registro)
                                        End If

                                    Else

                                        tipo_registro = TipoRegistroOnline.Indefinido

                                    End If

                                    ' The rotation record is always marked GravarGiro, uses origin
                                    ' Teclado and function 255, and takes the badge from sCRACHA
                                    ' as delivered with the rotation reading.
                                    Dim ev As stuREGONLINE
                                    ev.Equipamento = ListaInnersOnline(c)
                                    ev.Cracha = sCRACHA.ToString
                                    ev.Tipo = tipo_registro
                                    ev.Master = False
                                    ev.Funcao = 255
                                    ev.GravarGiro = True
                                    ev.Origem = TipoOrigemDados.Teclado
                                    ev.Periferico = variaveis_on(c).PerifericoEntrada
                                    GeraEventoOnline(ev)

                                ElseIf origem = 7 Then
                                    'Libera uma entrada ou saída geral

                                    Dim ev As stuRESPOSTA_ONLINE
                                    ev.Liberacao = TiposRespostaOnline.Saida
                                    ' IIf returns Object, so TempoMsg is used unless it is zero,
                                    ' in which case 3 seconds is used. resp is not set here, so
                                    ' the end of this step sends no extra message or beep.
                                    ev.TempoMensagem = IIf(ListaInnersOnline(c).TempoMsg <> 0, ListaInnersOnline(c).TempoMsg, 3)
                                    ev.Mensagem = CentralizaTexto("** " & mSessao.TraduzPalavra("Liberado").ToUpper & " **", 16)
                                    ev.Mensagem &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Saída")) & " OK", 16)

                                    ResponderOnline(ListaInnersOnline(c), ev, False, False)

                                ElseIf sentido = 65 And Not variaveis_on(c).usou_funcao Then

                                    'Esta no menu para identificar uma função
                                    msg = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Informe") & " " &
                                                                       mSessao.TraduzPalavra("o").ToLower & " " &
                                                                       mSessao.TraduzPalavra("número").ToLower()
                                                                       ) _
                                                          , 16)

                                    msg &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("da") & " " &
                                                                        mSessao.TraduzPalavra("função").ToLower
                                                                        ) _
                                                           , 16)

                                    variaveis_on(c).usou_funcao = True
                                    variaveis_on(c).inicio = DateTime.Now
                                    variaveis_on(c).tempo = 5 + ListaInnersOnline(c).TempoMsg

                                    resp = True

                                ElseIf variaveis_on(c).usou_funcao Then

                                    ' The typed digits are the function number. An empty entry and
                                    ' a value above 99 are rejected with a message. For example,
                                    ' typing 7 shows "Função 07" followed by a request to
                                    ' identify.
                                    If sCRACHA.ToString = "" Then

                                        msg = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Função") & " " &
                                                                           mSessao.TraduzPalavra("não").ToLower
                                                                           ) _
                                                              , 16)

                                        msg &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("foi").ToLower & " " & mSessao.TraduzPalavra("digitada").ToLower), 16)

                                        resp = True

                                    ElseIf Convert.ToUInt64(sCRACHA.ToString()) > 99 Then

                                        msg = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Função")), 16)
                                        msg &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("incorreta").ToLower), 16)

                                        resp = True

                                    Else

                                        msg = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Função")) &
                                                              " " &
                                                              Convert.ToInt32(sCRACHA.ToString()).ToString("00") _
                                                              , 16)
                                        msg &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Identifique-se")), 16)

                                        resp = True

                                        ' The state is cleared first and funcao, inicio and tempo
                                        ' are assigned afterwards, so that call cannot overwrite
                                        ' the chosen function. The function then stays pending for
                                        ' 5 + TempoMsg seconds, waiting for the user's badge.
                                        LimparVariaveis(c, True)

                                        ' The value is at most 99 here, so the conversion to Byte
                                        ' fits.
                                        variaveis_on(c).funcao = Convert.ToByte(sCRACHA.ToString)
                                        variaveis_on(c).inicio = DateTime.Now
                                        variaveis_on(c).tempo = 5 + ListaInnersOnline(c).TempoMsg

                                    End If

                                ElseIf sentido = 35 Then
                                    'Permitir que o usuário escolha entre entrada ou saida no teclado

                                    msg = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Escolher") & " " &
                                                                       mSessao.TraduzPalavra("saída").ToLower
                                                                       ) _
                                                         , 16)
                                    msg &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("ou") & " " &
                                                                        mSessao.TraduzPalavra("entrada").ToLower
                                                                        ) _
                                                           , 16)

                                    resp = True

                                ElseIf variaveis_on(c).cartao_bio <> "" And (sentido = 66 Or sentido = 67) Then
                                    'Permitir que o usuário escolha entre entrada ou saida no teclado para o modulo biometrico

                                    If sentido = 66 Then
                                        tipo_registro = TipoRegistroOnline.Entrada
                                    ElseIf sentido = 67 Then
                                        tipo_registro = TipoRegistroOnline.Saida
                                    End If


                                    If Not sCRACHA.ToString = "" Then
                                        msg = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Escolher") & " " &
                                                                       mSessao.TraduzPalavra("saída").ToLower
                                                                       ) _
                                                         , 16)
                                        msg &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("ou") & " " &
                                                                        mSessao.TraduzPalavra("entrada").ToLower
                                                                        ) _
                                                           , 16)

                                        resp = True
                                    Else
                                        ' On a device with a turnstile, espera_giro keeps the
                                        ' entry modes untouched until origem 6 or origem 5 reports
                                        ' the result of the turn.
                                        If ListaInnersOnline(c).Catraca Then
                                            variaveis_on(c).espera_giro = True
                                        End If

                                        Dim ev As stuREGONLINE
                                        ev.Equipamento = ListaInnersOnline(c)
                                        ev.Cracha = variaveis_on(c).cartao_bio
                                        ev.Tipo = tipo_registro
                                        ev.Master = variaveis_on(c).master
                                        ev.Funcao = variaveis_on(c).funcao
                                        ev.GravarGiro = False
                                        ev.Origem = tipo_origem
                                        ev.Periferico = variaveis_on(c).PerifericoEntrada

                                        GeraEventoOnline(ev)

                                        LimparVariaveis(c, True)
                                    End If

                                Else

                                    ' Fallback for ordinary readings. ev.Tipo starts as
                                    ' Indefinido, and each check below may set it. If none does,
                                    ' the reading is refused with "Comando negado".
                                    Dim ev As stuREGONLINE

                                    ev.Tipo = TipoRegistroOnline.Indefinido
                                    flag_bio_master = False

                                    ' With ControlarUrna, anything read on reader 2 is an exit,
                                    ' and the proximity rules below are skipped.
                                    If ListaInnersOnline(c).ControlarUrna And origem = 3 Then
                                        ev.Tipo = TipoRegistroOnline.Saida
                                    ElseIf config_inner.TipoDeLeitor > 1 And ((Not origem = 1) Or sCRACHA.ToString = "") Then

                                        If variaveis_on(c).PerifericoEntrada = TiposPerifericos.NaoInformado Then
                                            variaveis_on(c).PerifericoEntrada = TiposPerifericos.Proximidade
                                        End If

                                        If tipo_origem = TipoOrigemDados.Leitor1 Then
                                            If config_inner.Leitor1 = ConfigLeitor.Entrada Then
                                                ev.Tipo = TipoRegistroOnline.Entrada
                                            ElseIf config_inner.Leitor1 = ConfigLeitor.Saida Then
                                                ev.Tipo = TipoRegistroOnline.Saida
                                            End If
                                        ElseIf tipo_origem = TipoOrigemDados.Leitor2 Then
                                            If config_inner.Leitor2 = ConfigLeitor.Entrada Then
                                                ev.Tipo = TipoRegistroOnline.Entrada
                                            ElseIf config_inner.Leitor2 = ConfigLeitor.Saida Then
                                                ev.Tipo = TipoRegistroOnline.Saida
                                            End If
                                        End If

                                        If ev.Tipo = TipoRegistroOnline.Indefinido Then
                                            If config_inner.TipoRegistroProximidade = TipoRegistroDefault.Entrada Then
                                                ev.Tipo = TipoRegistroOnline.Entrada
                                            ElseIf config_inner.TipoRegistroProximidade = TipoRegistroDefault.Saida Then
                                                ev.Tipo = TipoRegistroOnline.Saida
                                            ElseIf config_inner.TipoRegistroProximidade = TipoRegistroDefault.LiberaAmbosRegistraConformeGiro Then
                                                ev.Tipo = TipoRegistroOnline.LibAmbos
                                                ' Stores which reader granted the badge, so the
                                                ' later rotation event can apply that reader's
                                                ' inversion setting.
                                                variaveis_on(c).leitora_prox = origem
                                            ElseIf config_inner.TipoRegistroProximidade = TipoRegistroDefault.Manual Then
                                                ' Manual mode accepts the key and the card in either
                                                ' order, and lado_prox holds the first half. A key
                                                ' first stores "E" or "S" and asks for the card. A
                                                ' card first stores the card number and asks for the
                                                ' key. For example, key 66 then card 123 gives an
                                                ' Entrada for 123; card 123 then key 67 gives a
                                                ' Saida for 123.
                                                If sCRACHA.ToString = "" And (sentido = 66 Or sentido = 67) Then

                                                    If String.IsNullOrEmpty(variaveis_on(c).lado_prox) Or variaveis_on(c).lado_prox = "E" Or variaveis_on(c).lado_prox = "S" Then

                                                        If sentido = 66 Then
                                                            variaveis_on(c).lado_prox = "E"
                                                        ElseIf sentido = 67 Then
                                                            variaveis_on(c).lado_prox = "S"
                                                        End If

                                                        variaveis_on(c).inicio = DateTime.Now
                                                        variaveis_on(c).tempo = 5 + ListaInnersOnline(c).TempoMsg

                                                        msg = CentralizaTexto(Tira_Acentos(
                                                            mSessao.TraduzPalavra("Aproxime").ToLower & " " &
                                                            mSessao.TraduzPalavra("seu").ToLower
                                                            ), 16)

                                                        msg &= CentralizaTexto(Tira_Acentos(
                                                            mSessao.TraduzPalavra("Cartão")
                                                            ), 16)

                                                        resp = True

                                                        ' The keypad press that started this flow should not
                                                        ' count as the peripheral, so it is reset and the
                                                        ' card reading that follows can record its own.
                                                        If variaveis_on(c).PerifericoEntrada = TiposPerifericos.Teclado Then
                                                            variaveis_on(c).PerifericoEntrada = TiposPerifericos.NaoInformado
                                                        End If

                                                    Else

                                                        ' Here lado_prox holds a card stored by an earlier
                                                        ' reading. The badge is replaced with it, so the
                                                        ' record goes to that card with the direction of the
                                                        ' key just pressed.
                                                        sCRACHA.Length = 0
                                                        sCRACHA.Append(variaveis_on(c).lado_prox)

                                                        If sentido = 66 Then
                                                            ev.Tipo = TipoRegistroOnline.Entrada
                                                        ElseIf sentido = 67 Then
                                                            ev.Tipo = TipoRegistroOnline.Saida
                                                        End If


                                                    End If

                                                Else

                                                    If variaveis_on(c).lado_prox = "E" Then
                                                        ev.Tipo = TipoRegistroOnline.Entrada
                                                    ElseIf variaveis_on(c).lado_prox = "S" Then
                                                        ev.Tipo = TipoRegistroOnline.Saida
                                                    Else

                                                        ' A card without a pending direction is parked in
                                                        ' lado_prox, and the next entry-mode step is forced
                                                        ' to include the keypad so the direction key can be
                                                        ' pressed.
                                                        variaveis_on(c).lado_prox = sCRACHA.ToString
                                                        variaveis_on(c).inicio = DateTime.Now
                                                        variaveis_on(c).tempo = 5 + ListaInnersOnline(c).TempoMsg

                                                        variaveis_on(c).forcar_uso_teclado = True
                                                        msg = CentralizaTexto(Tira_Acentos(
                                                       mSessao.TraduzPalavra("Escolher") & " " &
                                                       mSessao.TraduzPalavra("saída").ToLower
                                                       ) _
                                                        , 16)
                                                        msg &= CentralizaTexto(Tira_Acentos(
                                                           mSessao.TraduzPalavra("ou") & " " &
                                                           mSessao.TraduzPalavra("entrada").ToLower
                                                           ) _
                                                        , 16)

                                                        resp = True

                                                    End If

                                                End If
                                            End If
                                        End If

                                    Else

                                        ' Keypad and other readings take their type from the
                                        ' direction code. Codes not listed here leave Indefinido,
                                        ' which is refused further down.
                                        Select Case sentido

                                            Case 0
                                                ev.Tipo = TipoRegistroOnline.Saida
                                            Case 1
                                                ev.Tipo = TipoRegistroOnline.Entrada
                                            Case 67 'C Saída
                                                ev.Tipo = TipoRegistroOnline.Saida
                                            Case 66 'B Entrada
                                                ev.Tipo = TipoRegistroOnline.Entrada
                                            Case 65 'A Funcao
                                                ev.Tipo = TipoRegistroOnline.Funcao
                                            Case 37 'Biometria - Leitor da biometrica manda 2 pra saida e 1 para entrada
                                                Select Case config_inner.ModuloBimetrico
                                                    Case 0
                                                        ' With ModuloBimetrico 0, the biometric
                                                        ' identification only stores the card and asks for
                                                        ' the direction. The record is built later, in the
                                                        ' cartao_bio branch, when key 66 or 67 arrives.
                                                        ' Settings 1 and 2 fix the type at once.
                                                        variaveis_on(c).cartao_bio = sCRACHA.ToString
                                                        variaveis_on(c).inicio = DateTime.Now
                                                        variaveis_on(c).tempo = 5 + ListaInnersOnline(c).TempoMsg

                                                        variaveis_on(c).forcar_uso_teclado = True

                                                        msg = CentralizaTexto(Tira_Acentos(
                                                           mSessao.TraduzPalavra("Entrada") & " " &
                                                           mSessao.TraduzPalavra("ou")
                                                           ) _
                                                        , 16)
                                                        msg &= CentralizaTexto(Tira_Acentos(
                                                           mSessao.TraduzPalavra("saída").ToLower
                                                           ) & "?" _
                                                        , 16)
                                                        resp = True
                                                    Case 1
                                                        ev.Tipo = TipoRegistroOnline.Entrada
                                                    Case 2
                                                        ev.Tipo = TipoRegistroOnline.Saida
                                                End Select
                                        End Select

                                    End If


                                    'Inverter status caso se tenha selecionado a opção no inner
                                    If origem = 2 Then
                                        If config_inner.Leitor1 = ConfigLeitor.EntradaESaidaInvertidas Then
                                            InverteSentido(ev.Tipo)
                                        ElseIf config_inner.TipoDeLeitor = TipoLeitor.CodigoDeBarras Then
                                            If config_inner.Leitor1 = ConfigLeitor.Entrada Then
                                                ev.Tipo = TipoRegistroOnline.Entrada
                                            ElseIf config_inner.Leitor1 = ConfigLeitor.Saida Then
                                                ev.Tipo = TipoRegistroOnline.Saida
                                            End If
                                        End If
                                    ElseIf origem = 3 Then
                                        If config_inner.Leitor2 = ConfigLeitor.EntradaESaidaInvertidas Then
                                            InverteSentido(ev.Tipo)
                                        ElseIf config_inner.TipoDeLeitor = TipoLeitor.CodigoDeBarras Then
                                            If config_inner.Leitor2 = ConfigLeitor.Entrada Then
                                                ev.Tipo = TipoRegistroOnline.Entrada
                                            ElseIf config_inner.Leitor2 = ConfigLeitor.Saida Then
                                                ev.Tipo = TipoRegistroOnline.Saida
                                            End If
                                        End If
                                    End If

                                    If Not resp Then

                                        'Master

                                        If Not ev.Tipo = TipoRegistroOnline.Funcao And Not variaveis_on(c).master And Not origem = 1 Then
                                            ' Leading zeros are removed on both sides, so "000123"
                                            ' matches a master of "123". Keypad readings, function
                                            ' types and devices already in a master window are not
                                            ' checked. An accepted master opens a window of 5 +
                                            ' TempoMsg seconds, and ev2.Master carries it into the
                                            ' next record.
                                            If TiraZerosEsquerda(sCRACHA.ToString) = TiraZerosEsquerda(config_inner.Master) And config_inner.MasterLibera Then

                                                msg = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Master")), 16)

                                                msg &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Liberado 5 " & mSessao.TraduzPalavra("segs", False, False), False, False)), 16)

                                                resp = True

                                                variaveis_on(c).master = True
                                                flag_bio_master = True

                                                variaveis_on(c).inicio = DateTime.Now
                                                variaveis_on(c).tempo = 5 + ListaInnersOnline(c).TempoMsg

                                            End If
                                        End If

                                        ' The message checks run after the master check. A refused
                                        ' or empty reading replaces any master message built
                                        ' above, and an empty badge also resets the peripheral for
                                        ' the next try.
                                        If ev.Tipo = TipoRegistroOnline.Indefinido Then

                                            msg = CentralizaTexto(mSessao.TraduzPalavra("Comando negado"), 16)
                                            msg &= CentralizaTexto(mSessao.TraduzPalavra("pelo servidor"), 16)

                                            resp = True

                                        ElseIf sCRACHA.ToString = "" Then

                                            msg = CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("Matrícula") & " " &
                                                                               mSessao.TraduzPalavra("não").ToLower
                                                                               ) _
                                                                  , 16)

                                            msg &= CentralizaTexto(Tira_Acentos(mSessao.TraduzPalavra("foi").ToLower & " " & mSessao.TraduzPalavra("digitada").ToLower), 16)

                                            resp = True

                                            variaveis_on(c).PerifericoEntrada = TiposPerifericos.NaoInformado

                                        Else

                                            If Not flag_bio_master Then

                                                ' A record on a turnstile device makes the next
                                                ' entry-mode step skip reconfiguration until the
                                                ' rotation or timeout reading arrives.
                                                If ListaInnersOnline(c).Catraca Then
                                                    variaveis_on(c).espera_giro = True
                                                End If


                                                ' The record copies the current function and master
                                                ' flags from the session. The session is then
                                                ' cleared with False, so a function or master window
                                                ' applies to one record only.
                                                Dim ev2 As stuREGONLINE
                                                ev2.Equipamento = ListaInnersOnline(c)
                                                ev2.Cracha = sCRACHA.ToString
                                                ev2.Tipo = ev.Tipo
                                                ev2.Master = variaveis_on(c).master
                                                ev2.Funcao = variaveis_on(c).funcao
                                                ev2.GravarGiro = False
                                                ev2.Origem = tipo_origem
                                                ev2.Periferico = variaveis_on(c).PerifericoEntrada

                                                GeraEventoOnline(ev2)

                                                LimparVariaveis(c, False)

                                            End If

                                        End If
                                    End If

                                End If

                                ' inicio_msg is stamped before sending, which makes
                                ' EnviarMensagemPadraoOnline wait TempoMsg seconds before it
                                ' restores the default text.
                                If resp Then

                                    variaveis_on(c).inicio_msg = DateTime.Now

                                    EnviarMensagemPadraoOnLine(ID, 0, Tira_Acentos(msg))

                                    AcionarBipLongo(ID)

                                End If

                                ' Every successful reading goes through message, entry modes and
                                ' reading again. The entry modes therefore follow the new session
                                ' flags (function, biometric card, turnstile wait) from the next
                                ' pass on.
                                RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.EnviarMensagemPadraoOnline)
                                lstESTADOS(c) = EstadoOnline.EnviarMensagemPadraoOnline

                            Else

                                ' No data for over 5 seconds triggers one online ping, and the
                                ' timer restarts. A non-zero result counts as a failure. For
                                ' example, failures at 5, 10 and 15 seconds raise the counter to
                                ' 3, and a fourth failure at 20 seconds logs the error and returns
                                ' the device to Conectar.
                                If (Now - ultima_comunicacao(c)).TotalSeconds > 5 Then

                                    ultima_comunicacao(c) = Now
                                    sentido = PingOnLine(ID)

                                    If sentido <> 0 Then

                                        If CONTADOR_PING(c) >= 3 Then

                                            RaiseEvent SalvarLog(TipoPacoteRegistro.Evento,
                                                                 mSessao.TraduzPalavra("ERRO:").ToUpper() & " " &
                                                                 ID.ToString() & " - " &
                                                                 mSessao.TraduzPalavra("Ping") & " " &
                                                                 mSessao.TraduzPalavra("Online") & " (" & sentido.ToString & ")"
                                                                 )

                                            RaiseEvent MudouEstado(ListaInnersOnline(c).Codigo, EstadoOnline.Conectar)
                                            lstESTADOS(c) = EstadoOnline.Conectar
                                            CONTADOR_PING(c) = 0
                                        Else

                                            CONTADOR_PING(c) += 1

                                        End If

                                    Else

                                        CONTADOR_PING(c) = 0

                                    End If

                                End If

                            End If


                    End Select

                End If

                ' Saves this device's retry count before moving to the next index, whichever
                ' branch ran.
                TENTATIVAS_DISP(c) = nTENTATIVAS

                ' A pause of 50 ms per device, so one pass over N devices takes at least 50 × N ms
                ' even when nothing happens.
                Threading.Thread.Sleep(50)

                ' Application.DoEvents is tried up to three times, and any exception is ignored.
                ' The loop stops after the first call that does not throw.
                For l = 1 To 3
                    Try

                        Application.DoEvents()
                        Exit For

                    Catch ex As Exception

                    End Try
                Next

            Next

        End While

        ' Reached only after PararOnline is set, and the While loop ends once the current pass
        ' over all devices has finished.
        FecharPortaComunicacao()

    End Sub

#End Region

End Class
