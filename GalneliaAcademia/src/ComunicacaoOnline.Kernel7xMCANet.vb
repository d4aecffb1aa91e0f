' Answers online access reads from two kinds of controller and records their status changes. For
' mKernel reads, ProcessaOnline7x finds the equipment entry for a kernel thread index and reads
' the pending record. It then works out which device reported it, its direction and peripheral,
' and logs the read. Unless the record is a turnstile rotation or a Permissao of 5 or more, it
' asks ProcessaAcessoOnline for a decision and answers through RespostaOn or RespostaOnB. The
' objMCANET handlers follow the same read, decide, reply and log path for the other network, and
' also handle rotations, connection changes and offline batches. All handlers treat arrCONFIGS(i)
' and lstEQUIPAMENTOS(i) as the same equipment, and lstSENHAS holds a badge waiting for its
' fingerprint read.
Option Strict On

Imports System.Text
Imports System.ServiceModel

Imports Kernel7x
Imports Galnelia.Comum
Imports Galnelia.Comum.Equipamentos

Partial Public Class ComunicacaoOnline

#Region " Definições Iniciais "

    '=== Variaveis onlines 7.x

    'Criado pois quando usa biometria uma sequencia de passos eh necessario
    'Na primeira passada digital'e cracha
    'Na segunda cracha e digital

#End Region

#Region " Processamento do Kernel 7.x "

    ''' <summary>
    ''' Handles one pending online record for the kernel thread in objINDICE. Any exception inside
    ''' the first Try is raised through GerouException, and control still falls through to
    ''' Pule_Processamento. So the device always gets a reply unless EscreveOnline was cleared.
    ''' </summary>
    Private Sub ProcessaOnline7x(objINDICE As Object)

        Dim objRespostaOnline As Galnelia.Comum.stuRESPOSTA_ONLINE

        Dim i As Integer
        ' This conversion runs outside the Try, so an objINDICE that cannot become an Integer
        ' escapes the method instead of being reported through GerouException.
        Dim intKIndex As Integer = CInt(objINDICE)
        Dim intEQID As Integer
        Dim bytTeclado As Byte
        Dim bytConfigGeral As Byte
        Dim strCred As String = ""
        Dim datHora As Date
        Dim Permissao As SFlagRegistro
        Dim CrcCfg As Boolean
        Dim Digital As Boolean
        Dim Digito As Char
        Dim Biometria As Boolean
        Dim slcFonteEntrada As SFonteEntrada
        Dim respOnline As SAcessoOnline
        Dim TipoPeriferico As TiposPerifericos

        Dim Giro As Boolean = False
        Dim EscreveOnline As Boolean = True

        Dim XTipoCracha As STipoNegado

        Dim respOnlineB As Henry7x.Config7xControladora

        '=== Verifica se o registro foi obtido de 7.6
        Dim kOnlineVersao6 As Boolean = False

        Dim blnNaoEncontrado As Boolean = False

        Dim blnAcessoRemoto As Boolean = False

        Dim objH7 As Henry7x

        ' objH7 is only used in the reply step, to read relay settings for Tipo 9 controllers.
        objH7 = New Henry7x(minhaSESSAO)

        ' Default reply is a denial reading "Sem resposta" over "Tente novamente", each centred to
        ' 16 characters to fill one display line. It is what gets sent if anything below throws
        ' before a decision is made.
        objRespostaOnline.Liberacao = TiposRespostaOnline.Negado
        objRespostaOnline.Mensagem = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Sem resposta", True), 16)
        objRespostaOnline.Mensagem &= Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Tente novamente"), 16)
        objRespostaOnline.TempoMensagem = 3

        respOnline = SAcessoOnline.Negado

        Try

            ' After this loop i points at the matching entry. Later code reuses i for both
            ' arrCONFIGS and lstEQUIPAMENTOS until a device search below moves it.
            For i = 0 To lstEQUIPAMENTOS.Count - 1

                If arrCONFIGS(i).H7xIndice = intKIndex Then

                    intEQID = lstEQUIPAMENTOS.Item(i).ID

                    Exit For

                End If

            Next

            ' intEQID stays 0 when no config carries this thread index. Throwing jumps to the
            ' Catch, and the default denial is then sent through RespostaOn because kOnlineVersao6
            ' is still False.
            If intEQID = 0 Then

                Throw New Exception("KernelThreadIndex " & minhaSESSAO.TraduzPalavra("não encontrado").ToLower & " - " & intKIndex.ToString)

            End If

            ' Tipo 9 controllers are read with RegistroOnExt and answered with RespostaOnB.
            ' kOnlineVersao6 carries that choice to the reply step.
            If lstEQUIPAMENTOS.Item(i).Tipo = 9 Then

                kOnlineVersao6 = True

                Dim bytEquipamento As Byte
                Dim numrel As Byte = 0
                mKernel.RegistroOnExt(intKIndex, bytEquipamento, bytTeclado, strCred, datHora, Permissao, Giro, Digital, slcFonteEntrada, Biometria, CrcCfg, XTipoCracha, bytConfigGeral, numrel)

                Dim whereEqid As Byte = 0

                ' Looks for the device under this controller: ControladorID must equal the
                ' controller's ID and Codigo, parsed as a Byte, must equal bytConfigGeral. A
                ' Codigo that fails to parse, or is above 255, counts as 0. Example: controller ID
                ' 12 and bytConfigGeral 3 match an entry with ControladorID 12 and Codigo "3" or
                ' "03". intEQID and i then refer to that device.
                For i = 0 To lstEQUIPAMENTOS.Count - 1

                    whereEqid = 0
                    Byte.TryParse(lstEQUIPAMENTOS.Item(i).Codigo, whereEqid)

                    If (lstEQUIPAMENTOS(i).ControladorID = intEQID) And (bytConfigGeral = whereEqid) Then

                        intEQID = lstEQUIPAMENTOS.Item(i).ID

                        Exit For

                    End If

                Next


                ' i equals Count only when the loop ran out without a match. The reply becomes the
                ' "Equipamento / nao encontrado" denial, and blnNaoEncontrado skips both the
                ' decision and the relay lookup.
                If i = lstEQUIPAMENTOS.Count Then

                    objRespostaOnline.Liberacao = TiposRespostaOnline.Negado
                    objRespostaOnline.Mensagem = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Equipamento"), 16)
                    objRespostaOnline.Mensagem &= Comum.modPUBLICO.CentralizaTexto(Comum.modPUBLICO.Tira_Acentos(minhaSESSAO.TraduzPalavra("não encontrado").ToLower), 16)
                    objRespostaOnline.TempoMensagem = 3

                    respOnline = SAcessoOnline.Negado

                    blnNaoEncontrado = True

                End If

                'Registro do kernel7.x normal
            Else

                ' Normal record. bytConfigGeral is only used below, on serial 485 lines, to pick
                ' the device that produced the read.
                mKernel.RegistroOn(intKIndex,
                               bytConfigGeral,
                               bytTeclado,
                               strCred,
                               datHora,
                               Permissao,
                               Giro,
                               Digital,
                               Biometria,
                               CrcCfg,
                               slcFonteEntrada,
                               XTipoCracha)

                ' i still points at the controller's own config here. On a 485 line the device is
                ' the first entry in list order whose Codigo parses to bytConfigGeral, searched
                ' over the whole list with no ControladorID filter.
                If arrCONFIGS(i).H7xConfig.Serial485 Then

                    Dim whereEqid As Byte = 0

                    For i = 0 To lstEQUIPAMENTOS.Count - 1

                        whereEqid = 0
                        Byte.TryParse(lstEQUIPAMENTOS.Item(i).Codigo, whereEqid)

                        If (bytConfigGeral = whereEqid) Then

                            intEQID = lstEQUIPAMENTOS.Item(i).ID

                            Exit For

                        End If

                    Next

                    ' Same not-found handling as the Tipo 9 path: a 16+16 character denial and the
                    ' decision step skipped.
                    If i = lstEQUIPAMENTOS.Count Then

                        objRespostaOnline.Liberacao = TiposRespostaOnline.Negado
                        objRespostaOnline.Mensagem = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Equipamento"), 16)
                        objRespostaOnline.Mensagem &= Comum.modPUBLICO.CentralizaTexto(Comum.modPUBLICO.Tira_Acentos(minhaSESSAO.TraduzPalavra("não encontrado").ToLower), 16)
                        objRespostaOnline.TempoMensagem = 3

                        respOnline = SAcessoOnline.Negado

                        blnNaoEncontrado = True


                    End If

                End If

            End If

            ' From here on, i is the device chosen above, or the original entry when no device
            ' search ran.
            If Not blnNaoEncontrado Then


                '=== Verifica se a leitora da controladora neste momento sera apenas de entrada ou apenas de saida
                If (lstEQUIPAMENTOS.Item(i).Tipo = 4 Or _
                    lstEQUIPAMENTOS.Item(i).Tipo = 7) Then




                    ' Only Tipo 4 and 7 equipment reach this check. A reader setting of 3 forces
                    ' Giro to True: Leitor1 is checked for the front reader, and Leitor3 for the
                    ' V35 and back readers.
                    If (slcFonteEntrada = SFonteEntrada.CrcFrente) Then

                        ' FrenteCRC: CRC do leitor CrcFrente

                        If (arrCONFIGS(i).H7xConfig.Leitor1 = 3) Then
                            ' se tem leitora recusando passe para saida o checking do registro eh invertido

                            Giro = True

                        End If

                    Else

                        ' CrcV35: CRC do leitor CrcV35


                        If ((slcFonteEntrada = SFonteEntrada.CrcV35) Or _
                            (slcFonteEntrada = SFonteEntrada.CrcTras)) Then

                            If (arrCONFIGS(i).H7xConfig.Leitor3 = 3) Then
                                ' se tem leitora recusando passe para saida o checking do registro eh invertido

                                Giro = True

                            End If

                        End If

                    End If

                End If


                '=== Verifica a fonte da leitora que gerou a resposta
                Select Case slcFonteEntrada

                    ' The front reader is logged as Barras and the V35 and back readers as
                    ' Biometria. Any source other than these and the keypad is logged as Outros.
                    Case SFonteEntrada.CrcFrente

                        TipoPeriferico = Comum.TiposPerifericos.Barras

                    Case SFonteEntrada.CrcV35

                        TipoPeriferico = Comum.TiposPerifericos.Biometria

                    Case SFonteEntrada.CrcTras

                        TipoPeriferico = Comum.TiposPerifericos.Biometria

                    Case SFonteEntrada.Teclado

                        TipoPeriferico = Comum.TiposPerifericos.Teclado

                    Case Else

                        TipoPeriferico = Comum.TiposPerifericos.Outros

                End Select

                '=== Adiciona zeros a esquerda do status
                Dim statusPassouPara As String = CInt(Permissao).ToString("00")

                ' statusPassouPara is Permissao padded to two digits; for example 3 gives "03".
                ' The time keeps seconds. The ninth argument is False only for turnstile equipment
                ' whose Permissao is not Giro.
                log_comu.SalvarLinha _
                (strCred, _
                 datHora.Date, datHora.ToString("HH:mm:ss"), _
                 lstEQUIPAMENTOS(i).Codigo, _
                 Digital, _
                 bytTeclado, _
                 CrcCfg, _
                 Giro, _
                 If((lstEQUIPAMENTOS.Item(i).Catraca) AndAlso (Permissao <> SFlagRegistro.Giro), False, True), _
                 lstEQUIPAMENTOS(i).ID, _
                 intKIndex, _
                 TipoPeriferico, _
                 statusPassouPara)


                ' Digito is "S" when Giro is True and "E" otherwise, and is only passed on to
                ' GravaGiro.
                If (Giro) Then
                    Digito = "S"c
                Else
                    Digito = "E"c
                End If

                Dim procGIRO As Byte = 0

                ' procGIRO is 1 only for a Giro record on equipment flagged as a turnstile.
                If (Permissao = SFlagRegistro.Giro) And lstEQUIPAMENTOS.Item(i).Catraca Then
                    procGIRO = 1
                End If


                ' Permissao values of 5 and above send no reply and skip the sent-packet log,
                ' because the method exits right after Pule_Processamento.
                If (CInt(Permissao) >= 5) Then

                    EscreveOnline = False

                Else

                    If (procGIRO = 1) Then

                        If Not (arrCONFIGS(i).NaoControlarGiro) Then

                            ' A rotation is recorded, with no reply, only when control is enabled
                            ' and the current time is past DataHoraControlarGiro. Otherwise
                            ' EscreveOnline stays True and the default denial is sent.
                            If (Now > arrCONFIGS(i).DataHoraControlarGiro) Then
                                EscreveOnline = False

                                Call GravaGiro(intEQID, Digito, strCred)
                            End If

                        End If

                    Else

                        '==========================================================
                        '=== Aquitem que controlar a etapa da leitura da digital
                        '==========================================================
                        If (ESPECIAL_RALVIRO And _
                            arrCONFIGS(i).H7xConfig.BiometriaOnline) Then

                            ' Takes the pending badge for this equipment: the first entry with the
                            ' same IDEquipamento is read and removed. Every read that reaches this
                            ' branch therefore uses up the stored badge, whichever reader it came
                            ' from.
                            Dim strDigitalLida As String = ""
                            For j As Integer = 0 To lstSENHAS.Count - 1

                                Dim objSenhaAtual = lstSENHAS.Item(j)
                                If (objSenhaAtual.IDEquipamento = intEQID) Then

                                    strDigitalLida = lstSENHAS.Item(j).Senha
                                    lstSENHAS.RemoveAt(j)

                                    Exit For
                                End If
                            Next

                            '=== Primeiro verifica se este colaborador possui biometria
                            Dim hTemBiometria As Byte = 0


                            Dim oCon As New Consultas(minhaSESSAO)
                            Dim pTABpes As DataTable

                            ' The credential has its leading zeros stripped and its quotes doubled
                            ' before being matched against n_identificador or n_provisorio. Only
                            ' the first returned row is read.
                            pTABpes = oCon.RetornaTabela("select sem_digital from pessoas " &
                                                       "where n_identificador = '" & Comum.modPUBLICO.TiraZerosEsquerda(strCred).Replace("'", "''") & "' " &
                                                       "or n_provisorio = '" & Comum.modPUBLICO.TiraZerosEsquerda(strCred).Replace("'", "''") & "'", 0, False)

                            If (pTABpes.Rows.Count <> 0) Then

                                ' hTemBiometria becomes 1 when sem_digital is true, and the
                                ' two-step check below is then skipped. When no row is found it
                                ' stays 0, so the two-step check applies.
                                If CBool(pTABpes.Rows(0).Item(0)) Then

                                    hTemBiometria = 1

                                End If

                            End If

                            pTABpes.Dispose()
                            '=== Se não possui biometria nada a fazer

                            If (hTemBiometria = 0) Then

                                ' Step one, on the front reader: store the badge, show the request
                                ' for a fingerprint for 5 seconds, and reply with respOnline still
                                ' Negado. Substring(12, 8) needs a credential of at least 20
                                ' characters. The 4 spaces, 8 characters and 4 spaces make 16,
                                ' which fills the first display line.
                                If (slcFonteEntrada = SFonteEntrada.CrcFrente) Then
                                    '=== Primeiro acesso para essa tentiva de identificação
                                    lstSENHAS.Add(New stuCTRL_SENHA With {.IDEquipamento = intEQID, .Senha = strCred})

                                    objRespostaOnline.Mensagem = "    " & strCred.Substring(12, 8) & "    Informe digital "
                                    objRespostaOnline.TempoMensagem = 5

                                    GoTo Pule_Processamento
                                Else

                                    ' Step two: a read whose credential equals the stored badge
                                    ' goes on to the decision. With no stored badge, or a
                                    ' different one, the reply is a 32-character denial message
                                    ' shown for 5 seconds.
                                    If Not (strDigitalLida = strCred) Then

                                        If (strDigitalLida.Length = 0) Then

                                            objRespostaOnline.Mensagem = "  Use antes o       cracha      "

                                        Else

                                            objRespostaOnline.Mensagem = "Digital e cracha sao diferentes "

                                        End If

                                        objRespostaOnline.TempoMensagem = 5

                                        GoTo Pule_Processamento

                                    End If

                                End If

                            End If

                        End If


                        objRespostaOnline = ProcessaAcessoOnline(strCred, _
                                                                 intEQID, _
                                                                 Giro, _
                                                                 bytTeclado, _
                                                                 Digital, _
                                                                 Nothing, _
                                                                 TipoPeriferico, _
                                                                 False)

                        ' Turns the decision into the kernel's answer code. Entrada, Saida and
                        ' AmbosOsLados all become Amplo, and any Liberacao not listed leaves
                        ' respOnline at Negado.
                        Select Case objRespostaOnline.Liberacao

                            Case TiposRespostaOnline.Negado

                                respOnline = SAcessoOnline.Negado

                            Case TiposRespostaOnline.Entrada, TiposRespostaOnline.Saida, TiposRespostaOnline.AmbosOsLados

                                respOnline = SAcessoOnline.Amplo

                            Case TiposRespostaOnline.AreaComum

                                respOnline = SAcessoOnline.AreaComum

                            Case TiposRespostaOnline.Especial

                                respOnline = SAcessoOnline.AcessoRemoto

                        End Select

                        ' A decision that gives no display time is shown for 3 seconds.
                        If (objRespostaOnline.TempoMensagem = 0) Then

                            objRespostaOnline.TempoMensagem = 3

                        End If

                        ' With LiberarAmbos, a granted read is answered as AcessoRemoto. There are
                        ' two exceptions. A front reader or keypad read where LeitorasNDigitais is
                        ' True and AmbosLadosLeitoras is False keeps the mapped code. A visitor
                        ' also keeps it when AmbosLadosExcetoVisitantes is True.
                        If (objRespostaOnline.Liberacao <> TiposRespostaOnline.Negado) Then

                            If (arrCONFIGS(i).H7xConfig.LiberarAmbos) Then

                                blnAcessoRemoto = True

                                If arrCONFIGS(i).H7xConfig.LeitorasNDigitais = True And _
                                   arrCONFIGS(i).H7xConfig.AmbosLadosLeitoras = False AndAlso _
                                    (slcFonteEntrada = SFonteEntrada.CrcFrente Or slcFonteEntrada = SFonteEntrada.Teclado) Then

                                    '=== Se for entrada na leitora que eh controlada na outra ponta, entao nao libera

                                    blnAcessoRemoto = False

                                End If

                                If objRespostaOnline.EhVisitante = True And _
                                   arrCONFIGS(i).H7xConfig.AmbosLadosExcetoVisitantes = True Then
                                    blnAcessoRemoto = False
                                End If

                            End If

                        End If

                        ' This overrides the mapping above, so a granted Amplo or AreaComum
                        ' becomes AcessoRemoto.
                        If (blnAcessoRemoto) Then respOnline = SAcessoOnline.AcessoRemoto

                    End If

                End If


            End If

        Catch ex As Exception

            ' After reporting, execution continues to Pule_Processamento, so whatever reply state
            ' was reached before the failure is still sent.
            RaiseEvent GerouException(ex)

        End Try

Pule_Processamento:

        ' EscreveOnline is False only for recorded rotations and for Permissao of 5 or more; both
        ' end without a reply or a sent log line.
        If Not (EscreveOnline) Then Exit Sub


        Try

            '=== Pode ser que a resposta já tenha sido gerada remotamente, não deve executar a abaixo
            If (kOnlineVersao6) Then

                ' Relay states come from the chosen device's Config. The lookup is skipped when no
                ' device matched.
                If Not (blnNaoEncontrado) Then

                    respOnlineB = objH7.RetornaConfig7xControladora(lstEQUIPAMENTOS.Item(i).Config)

                End If

                ' CBool turns respOnline into True for any non-zero SAcessoOnline value.
                ' bytConfigGeral is sent back so the reply reaches the same device that produced
                ' the read.
                mKernel.RespostaOnB(intKIndex, CBool(respOnline), bytConfigGeral, CBool(respOnlineB.Rele1), CBool(respOnlineB.Rele2), CBool(respOnlineB.Rele3))

            Else
                ' Non-Tipo 9 controllers receive the answer code together with the display text
                ' and duration.
                mKernel.RespostaOn(intKIndex, respOnline, objRespostaOnline.Mensagem, objRespostaOnline.TempoMensagem)
            End If

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

        Try

            ' Example line: equipment ID 42, answer code 1 and thread index 7 give "ID:00042 ...
            ' 001 KIndex:007".
            log_comu.SalvarLinha _
            (TipoPacoteRegistro.Enviados, minhaSESSAO.TraduzPalavra("Equipamento") & " " & "ID:" & intEQID.ToString("00000") & " " _
             & objRespostaOnline.Mensagem & " " & objRespostaOnline.TempoMensagem.ToString & " " & CInt(respOnline).ToString("000") & _
             " KIndex:" & intKIndex.ToString("000"))

        Catch ex As Exception

            RaiseEvent GerouException(ex)

        End Try

    End Sub

#End Region

#Region " Em comum para ambos os Kernels "

    ''' <summary>
    ''' Called for kernel status events. It records the connection state, logs the event, and runs
    ''' the process configured for that status code.
    ''' </summary>
    Private Sub mKernel_OnStatus(pThreadIndex As Integer, pDeviceID As Integer, pStatus As Integer)

        Try

            ' CByte throws for device IDs outside 0 to 255; that is caught below and written
            ' through GravaErro.
            Dim i As Integer = Me.RetornaPosicaoIndiceKernel(pThreadIndex, CByte(pDeviceID))

            ' A position equal to arrCONFIGS.Length means the thread index or device was not
            ' found.
            If i >= arrCONFIGS.Length Then Exit Sub

            ' On 485 lines, a connect for a device already marked connected, or a disconnect for
            ' one already disconnected, is dropped. This prevents repeated logs and repeated
            ' processes. Other lines do not filter repeats.
            If (arrCONFIGS(i).H7xConfig.Serial485) Then

                If ((pStatus = 0) And (arrCONFIGS(i).Conectado)) Then Exit Sub

                If ((pStatus = 1) And (Not arrCONFIGS(i).Conectado)) Then Exit Sub

            End If

            Dim Status As String

            ' Codes 0 and 1 change Conectado. Codes 2 to 5 are door and button events. Any other
            ' code is logged as its number.
            If pStatus = 0 Then

                arrCONFIGS(i).Conectado = True

                Status = minhaSESSAO.TraduzPalavra("Conectado")

            ElseIf pStatus = 1 Then

                arrCONFIGS(i).Conectado = False

                Status = minhaSESSAO.TraduzPalavra("Desconectado")

            ElseIf pStatus = 3 Then

                Status = Comum.modPUBLICO.Tira_Acentos(minhaSESSAO.TraduzPalavra("Botão"))

            ElseIf pStatus = 2 Then

                Status = minhaSESSAO.TraduzPalavra("Porta aberta")

            ElseIf pStatus = 4 Then

                Status = minhaSESSAO.TraduzPalavra("Porta arrombada")

            ElseIf pStatus = 5 Then

                Status = Comum.modPUBLICO.Tira_Acentos(minhaSESSAO.TraduzPalavra("Porta forçada"))

            Else
                Status = pStatus.ToString

            End If

            log_comu.SalvarLinha _
            (TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Equipamento") & " " & "ID:" & lstEQUIPAMENTOS(i).ID.ToString("00000") & " - " & "KIndex:" & pThreadIndex.ToString("000") & " - " & "Status: " & Status & " - " & pDeviceID.ToString)

            ' Codes 0 and 1 use the process IDs stored on the equipment, and codes 2 to 5 use
            ' those in H7xConfig. An ID of 0 means no process is configured.
            Dim processo As New Processos(minhaSESSAO)

            If (pStatus = 0) And lstEQUIPAMENTOS.Item(i).ProcessoConectadoID <> 0 Then

                processo.ExecutaProcesso(lstEQUIPAMENTOS.Item(i).ProcessoConectadoID, Me)

            End If

            If (pStatus = 1) And lstEQUIPAMENTOS.Item(i).ProcessoDesconectadoID <> 0 Then

                processo.ExecutaProcesso(lstEQUIPAMENTOS.Item(i).ProcessoDesconectadoID, Me)

            End If


            If (pStatus = 2) And (arrCONFIGS(i).H7xConfig.ProcessoPortaAbertaID <> 0) Then

                processo.ExecutaProcesso(arrCONFIGS(i).H7xConfig.ProcessoPortaAbertaID, Me)

            End If

            If (pStatus = 4) And (arrCONFIGS(i).H7xConfig.ProcessoPortaArrombadaID <> 0) Then

                processo.ExecutaProcesso(arrCONFIGS(i).H7xConfig.ProcessoPortaArrombadaID, Me)

            End If

            If (pStatus = 3) And (arrCONFIGS(i).H7xConfig.ProcessoBotoeiraID <> 0) Then

                processo.ExecutaProcesso(arrCONFIGS(i).H7xConfig.ProcessoBotoeiraID, Me)

            End If

            If (pStatus = 5) And (arrCONFIGS(i).H7xConfig.ProcessoPortaForcadaID <> 0) Then

                processo.ExecutaProcesso(arrCONFIGS(i).H7xConfig.ProcessoPortaForcadaID, Me)

            End If

        Catch ex As Exception

            ' Failures in status handling go to GravaErro, not to GerouException.
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)

        End Try


    End Sub

#End Region

#Region "Registro Controlador"

    ''' <summary>
    ''' Retorna a entrada da configuração ao server conforme o indice de kernel passado 
    ''' </summary>
    ''' <param name="IndiceKernel">Indicador do equipamento</param>
    ''' <returns>Retorna a entrada da configuração ao server</returns>
    ''' <remarks></remarks>
    Private Function RetornaPosicaoIndiceKernel(IndiceKernel As Integer, pNumRel As Byte) As Integer
        ' Finds the config whose H7xIndice matches. If none matches, i ends at arrCONFIGS.Length
        ' with bIs485 False, and that value is returned as "not found".
        Dim i As Integer = 0, bIs485 As Boolean

        For i = 0 To arrCONFIGS.Length - 1

            If arrCONFIGS(i).H7xIndice = IndiceKernel Then

                bIs485 = arrCONFIGS(i).H7xConfig.Serial485

                Exit For

            End If

        Next

        ' On a 485 line the position is chosen by device instead: the first equipment whose Codigo
        ' parses to pNumRel. For example, Codigo "05" matches pNumRel 5. A Codigo that fails to
        ' parse counts as 0. If nothing matches, lstEQUIPAMENTOS.Count is returned.
        If bIs485 Then

            Dim tmpNumrel As Byte

            For i = 0 To lstEQUIPAMENTOS.Count - 1

                Byte.TryParse(lstEQUIPAMENTOS.Item(i).Codigo, tmpNumrel)

                If tmpNumrel = pNumRel Then

                    Exit For

                End If

            Next

        End If

        ' Callers compare the result with arrCONFIGS.Length to detect a miss.
        Return i
    End Function

#End Region

#Region " Quando Encontra o MCA que esta procurando "

#Region "Eventos MCA"
    ''' <summary>
    ''' Passes errors from the network objects to this class's own GerouException subscribers.
    ''' </summary>
    Private Sub objMCANET_GerouException(ex As Exception)

        RaiseEvent GerouException(ex)

    End Sub

    ''' <summary>
    ''' Handles one online read from a network device. It logs the read, asks ProcessaAcessoOnline
    ''' for a decision, and sends the reply through the objMCANET object that owns the device.
    ''' </summary>
    Private Sub objMCANET_RegistroOnline(Registro As Comum.DigiconMCANet.McaNetRegistro)

        Dim i As Integer

        Dim objRespostaOnline As Galnelia.Comum.stuRESPOSTA_ONLINE

        objRespostaOnline.Liberacao = TiposRespostaOnline.Negado
        objRespostaOnline.Mensagem = Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Sem resposta", True), 16)
        objRespostaOnline.Mensagem &= Comum.modPUBLICO.CentralizaTexto(minhaSESSAO.TraduzPalavra("Tente novamente"), 16)
        objRespostaOnline.TempoMensagem = 3

        ' If no object owns this EquipamentoID, i ends at Count. Item(i) then throws in the send
        ' block, which is reported through GerouException, and no reply is sent.
        For i = 0 To objMCANET.Count - 1
            If (objMCANET.Item(i).EquipamentoID = Registro.EquipamentoID) Then Exit For
        Next

        Dim slcTipoPeriferico As Comum.TiposPerifericos

        Try

            slcTipoPeriferico = Nothing

            Select Case Registro.Periferico

                Case Comum.DigiconMCANet.McaNetTipoPeriferico.Biometria

                    slcTipoPeriferico = TiposPerifericos.Biometria

                Case Comum.DigiconMCANet.McaNetTipoPeriferico.CodBarras

                    slcTipoPeriferico = TiposPerifericos.Barras

                Case Comum.DigiconMCANet.McaNetTipoPeriferico.Mifare

                    slcTipoPeriferico = TiposPerifericos.Mifare

                Case Comum.DigiconMCANet.McaNetTipoPeriferico.Proximidade

                    slcTipoPeriferico = TiposPerifericos.Proximidade

                Case Comum.DigiconMCANet.McaNetTipoPeriferico.Teclado

                    slcTipoPeriferico = TiposPerifericos.Teclado

                Case Else

                    slcTipoPeriferico = TiposPerifericos.Outros

            End Select

            ' Unlike the kernel path, the time is logged without seconds, with an empty equipment
            ' code, thread index 0 and an empty status.
            log_comu.SalvarLinha _
            (Registro.NIdentificador, Now.Date, Now.ToString("HH:mm"), "", False, 0, False, Registro.EhSaida, False, Registro.EquipamentoID, 0, slcTipoPeriferico, "")

            ' The device's own EhSaida flag is passed as the direction, and 255 is passed in the
            ' keypad byte position.
            objRespostaOnline = ProcessaAcessoOnline(Registro.NIdentificador,
                                                     Registro.EquipamentoID,
                                                     Registro.EhSaida, 255, False, Nothing, slcTipoPeriferico, False)

            slcTipoPeriferico = Nothing

            If (objRespostaOnline.TempoMensagem = 0) Then objRespostaOnline.TempoMensagem = 3
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

        Try

            ' The reply goes out even if the decision failed; in that case it is the default "Sem
            ' resposta" denial.
            objMCANET.Item(i).EnviaRespostaOnline(objRespostaOnline.Liberacao, objRespostaOnline.Mensagem, objRespostaOnline.TempoMensagem)

            log_comu.SalvarLinha _
            (TipoPacoteRegistro.Enviados, Registro.EquipamentoID.ToString("00000") & " " & CInt(objRespostaOnline.Liberacao).ToString & " " & objRespostaOnline.Mensagem)

        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Logs a turnstile rotation from the sensor, for example "00042 - GIRO: S", and records it
    ''' through GravaGiro with an empty credential.
    ''' </summary>
    Private Sub objMCANET_SensorGiroCatraca(EquipamentoID As Integer, EhSaida As Boolean)

        Dim Digito As Char
        Dim strCred As New System.Text.StringBuilder

        If (EhSaida) Then
            Digito = "S"c
        Else
            Digito = "E"c

        End If

        strCred.Append(EquipamentoID.ToString("00000"))
        strCred.Append(" - ")
        strCred.Append(minhaSESSAO.TraduzPalavra("Giro", False).ToUpper)
        strCred.Append(": ")
        strCred.Append(Digito)

        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, strCred.ToString)

        Call Me.GravaGiro(EquipamentoID, Digito, "")

    End Sub

    ''' <summary>
    ''' Logs a connection change, stores it on the matching config, and runs the equipment's connect
    ''' or disconnect process.
    ''' </summary>
    Private Sub objMCANET_MudouEstadoOnline(Conectado As Boolean, EquipamentoID As Integer)

        Dim i As Integer
        Dim minhaPosicao As Integer

        Dim strStatus As New System.Text.StringBuilder

        strStatus.Append(EquipamentoID.ToString("00000"))
        strStatus.Append(" - ")

        If (Conectado) Then
            strStatus.Append(minhaSESSAO.TraduzPalavra("Conectado", False))
        Else
            strStatus.Append(minhaSESSAO.TraduzPalavra("Desconectado", False))

        End If

        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, strStatus.ToString)

        Try


            For i = 0 To lstEQUIPAMENTOS.Count - 1

                If lstEQUIPAMENTOS.Item(i).ID = EquipamentoID Then

                    minhaPosicao = i

                    Exit For

                End If

            Next

            ' An ID missing from the equipment list, or a position past the end of arrCONFIGS, has
            ' no stored state to update.
            If i = lstEQUIPAMENTOS.Count Then Exit Sub
            If minhaPosicao >= arrCONFIGS.Length Then Exit Sub

            ' There is no repeat filter here, so every connect or disconnect event runs its
            ' process again.
            arrCONFIGS(minhaPosicao).Conectado = Conectado
            Dim processo As New Processos(minhaSESSAO)

            If (arrCONFIGS(minhaPosicao).Conectado) Then
                If (lstEQUIPAMENTOS.Item(minhaPosicao).ProcessoConectadoID <> 0) Then
                    processo.ExecutaProcesso(lstEQUIPAMENTOS.Item(minhaPosicao).ProcessoConectadoID, Me)
                End If
            End If

            If Not (arrCONFIGS(minhaPosicao).Conectado) Then
                If (lstEQUIPAMENTOS.Item(minhaPosicao).ProcessoDesconectadoID <> 0) Then
                    processo.ExecutaProcesso(lstEQUIPAMENTOS.Item(minhaPosicao).ProcessoDesconectadoID, Me)
                End If
            End If


        Catch ex As Exception

            ' Errors are written through GravaErro and not raised as GerouException.
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)

            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' Hands the offline batch from a network device to ComunicacaoOffline for processing.
    ''' </summary>
    Private Sub objMCANET_ReceberRegistrosOff(RegistrosOff As List(Of Comum.stuDADOSOFFLINE))

        Dim objComuOff As New ComunicacaoOffline(minhaSESSAO)
        Dim tabREJEITADOS As DataTableRejeitados = Nothing
        objComuOff.ProcessaRegistrosOffline(RegistrosOff, tabREJEITADOS)

    End Sub

    ''' <summary>
    ''' Writes the network object's own communication text to the log as an event.
    ''' </summary>
    Private Sub objMCANET_LogComunicacao(Texto As String)

        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, Texto)

    End Sub

#End Region

#End Region


End Class
