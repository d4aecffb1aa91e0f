' Handles events from the terminal driver object and the kernel callbacks for one family of
' access-control equipment, turning them into database processes, access answers and
' communication-log lines. arrCONFIGS and lstEQUIPAMENTOS are read with the same index, so
' position N in one describes the same equipment as position N in the other. Connection changes
' update arrCONFIGS and run the connect or disconnect process only when the state differs from the
' shared field top_ult_estado_conectado. Online reads are decided by ProcessaAcessoOnline and
' answered back to the device, while pending offline records are collected by ProcessaRegistroOff,
' which stops online communication for that equipment first and restarts it afterwards, also after
' an exception.
Imports System.ServiceModel
Imports Galnelia.Comum
Imports Galnelia.Academia.Enumeradores
Imports System.Threading.Thread

Partial Public Class ComunicacaoOnline
    Implements IWCFServicoOnline

    ''' <summary>
    ''' Parametro must hold an sTHREAD_PLACA_HENRY; a failed cast lands in the Catch. Sensors 1 to 3
    ''' choose the activate or deactivate process ID by Estado, so sensor 2 going False runs
    ''' Sensor2ProcessoDesativar. Any other sensor number leaves intIDPROC at 0, and nothing runs.
    ''' </summary>
    Private Sub EstadoSensor(ByVal Parametro As Object)
        Try
            Dim stuSENSOR As sTHREAD_PLACA_HENRY = CType(Parametro, sTHREAD_PLACA_HENRY)

            Dim intIDPROC As Integer
            Select Case stuSENSOR.NumeroSensor
                Case 1
                    intIDPROC = IIf(stuSENSOR.Estado, stuSENSOR.Placa.ConfigPlaca.Sensor1ProcessoAtivar, stuSENSOR.Placa.ConfigPlaca.Sensor1ProcessoDesativar)
                Case 2
                    intIDPROC = IIf(stuSENSOR.Estado, stuSENSOR.Placa.ConfigPlaca.Sensor2ProcessoAtivar, stuSENSOR.Placa.ConfigPlaca.Sensor2ProcessoDesativar)
                Case 3
                    intIDPROC = IIf(stuSENSOR.Estado, stuSENSOR.Placa.ConfigPlaca.Sensor3ProcessoAtivar, stuSENSOR.Placa.ConfigPlaca.Sensor3ProcessoDesativar)
            End Select

            ' executa o processo
            If intIDPROC <> 0 Then
                Dim classPR As New Processos(minhaSESSAO)
                Call classPR.ExecutaProcesso(intIDPROC, Me)
            End If
        Catch ex As Exception
            ' Errors are written through GravaErro and are not rethrown to the caller.
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
        End Try
    End Sub

    ''' <summary>
    ''' DBNull gives an empty string, and longer values keep only their last 16 characters. A
    ''' 20-character value "12345678901234567890" drops its first 4 characters and becomes
    ''' "5678901234567890".
    ''' </summary>
    Private Function FormataNFolhaDisplay(ByVal xFolha As Object) As String
        If xFolha Is DBNull.Value Then
            Return ""
        End If
        If xFolha.ToString.Length > 16 Then
            xFolha = xFolha.ToString.Substring(xFolha.ToString.Length - 16)
        End If
        Return xFolha.ToString
    End Function     'FormataNFolhaDisplay

    ''' <summary>
    ''' Gathers the person's main level from pessoas, then every extra level from pessoas_niveis.
    ''' Each is kept only when niveis_itens links that level to EquipamentoID. A level that is both
    ''' main and extra is added twice. The list is empty when nothing matches.
    ''' </summary>
    Private Function RetornaListaNiveisPessoaEquipamento(ByVal PessoaID As Integer, ByVal EquipamentoID As Integer) As List(Of Integer)
        Dim classBASE As New Consultas(minhaSESSAO)
        Dim niveis As New List(Of Integer)

        Using tabela As DataTable = classBASE.RetornaTabela("select nivel_id from pessoas where id = " & PessoaID.ToString, 0, False)
            If tabela.Rows.Count > 0 Then
                If tabela.Rows(0).Item("nivel_id") IsNot DBNull.Value Then
                    If classBASE.TemRegistros("select id from niveis_itens where nivel_id = " & tabela.Rows(0).Item("nivel_id").ToString & _
                                              " and equipamento_id = " & EquipamentoID.ToString, 0) Then
                        niveis.Add(CInt(tabela.Rows(0).Item("nivel_id")))
                    End If
                End If
            End If
        End Using

        Using tabela As DataTable = classBASE.RetornaTabela("select nivel_id from pessoas_niveis where pessoa_id = " & PessoaID.ToString, 0, False)
            For Each LINHA As DataRow In tabela.Rows
                If classBASE.TemRegistros("select id from niveis_itens where nivel_id = " & LINHA.Item("nivel_id").ToString & _
                                          " and equipamento_id = " & EquipamentoID.ToString, 0) Then
                    niveis.Add(CInt(LINHA.Item("nivel_id")))
                End If
            Next
        End Using

        Return niveis
    End Function

    ''' <summary>
    ''' Only an entry whose code matches and whose brand, compared in upper case, is the expected
    ''' one is updated. Conectar sets Conectado to False and VerificarDados sets it to True. Any
    ''' other state leaves the flag as it was.
    ''' </summary>
    Private Sub objTOPDATA_MudouEstado(ByVal CodigoInner As String, ByVal Estado As Inner.EstadoOnline) Handles objTOPDATA.MudouEstado

        ' verifica qual equipamento desconectou
        Dim classEQUIP As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim intIND As Integer = 0
        ' After Exit For, intIND holds the matching position. If no entry matches, the loop ends
        ' with intIND equal to Count, which the test after the loop uses to skip all processing.
        For intIND = 0 To Me.lstEQUIPAMENTOS.Count - 1
            If lstEQUIPAMENTOS(intIND).Codigo = CodigoInner Then

                If classEQUIP.RetornaMarca(lstEQUIPAMENTOS(intIND).Tipo, False, False).ToUpper = "TOPDATA" Then
                    If Estado = Inner.EstadoOnline.Conectar Then
                        arrCONFIGS(intIND).Conectado = False

                    ElseIf Estado = Inner.EstadoOnline.VerificarDados Then
                        arrCONFIGS(intIND).Conectado = True

                    End If
                    Exit For
                End If
            End If
        Next

        If intIND < lstEQUIPAMENTOS.Count Then

            ' executa o processo no banco de dados
            Dim classPR As New Processos(minhaSESSAO)

            If arrCONFIGS(intIND).Conectado Then
                If lstEQUIPAMENTOS(intIND).ProcessoConectadoID <> 0 Then
                    ' top_ult_estado_conectado is one field for every equipment handled here. The
                    ' connect process runs only when the previous report was disconnected, and the
                    ' disconnect process only when it was connected, so repeated reports of the
                    ' same state run nothing.
                    If Not top_ult_estado_conectado Then
                        Call classPR.ExecutaProcesso(lstEQUIPAMENTOS(intIND).ProcessoConectadoID, Me)
                    End If
                End If
            End If

            If Not arrCONFIGS(intIND).Conectado Then
                If lstEQUIPAMENTOS(intIND).ProcessoDesconectadoID <> 0 Then
                    If top_ult_estado_conectado Then
                        Call classPR.ExecutaProcesso(lstEQUIPAMENTOS(intIND).ProcessoDesconectadoID, Me)
                    End If
                End If
            End If

            ' atualiza com o estado dos equipamentos
            top_ult_estado_conectado = arrCONFIGS(intIND).Conectado

            ' grava log na comunicacao
            If Estado = Inner.EstadoOnline.Conectar Then
                ' A log line is written only for Conectar reports. VerificarDados reports change
                ' state silently.
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Equipamento") & " ID:" & lstEQUIPAMENTOS(intIND).ID.ToString("00000") & " - Status " & Estado.ToString)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Offline records delivered by the driver are passed on unchanged to ComunicacaoOffline, with
    ''' Nothing as the second argument.
    ''' </summary>
    Private Sub objTOPDATA_ReceberRegistrosOff(ByVal RegistrosOff As List(Of stuDADOSOFFLINE)) Handles objTOPDATA.ReceberRegistrosOff
        Dim classONLOFF As New ComunicacaoOffline(minhaSESSAO)
        Call classONLOFF.ProcessaRegistrosOffline(RegistrosOff, Nothing)
    End Sub

    ''' <summary>
    ''' A turnstile rotation (GravarGiro) is logged and recorded, then returns without any access
    ''' check. Tipo Saida maps to "S", any other defined type to "E", and Indefinido to a blank.
    ''' </summary>
    Private Sub objTOPDATA_RegistroOnline(ByVal Equipamento As Equipamentos.stuEQUIPAMENTO, ByVal Cracha As String, ByVal Tipo As Inner.TipoRegistroOnline, ByVal Master As Boolean, ByVal Funcao As Byte, ByVal GravarGiro As Boolean, ByVal Origem As Inner.TipoOrigemDados, ByVal Periferico As TiposPerifericos) Handles objTOPDATA.RegistroOnline
        Dim LiberarCatracaOnline As Boolean
        Dim stuRESP As stuRESPOSTA_ONLINE

        Try
            If GravarGiro Then
                Dim strTipoGIRO As Char = " "
                If Tipo <> Galnelia.Comum.Inner.TipoRegistroOnline.Indefinido Then
                    strTipoGIRO = IIf(Tipo = Galnelia.Comum.Inner.TipoRegistroOnline.Saida, "S", "E")
                End If
                log_comu.SalvarLinha(TipoPacoteRegistro.Recebidos, minhaSESSAO.TraduzPalavra("Equipamento") & " ID: " & Equipamento.ID.ToString("00000") & " " & minhaSESSAO.TraduzPalavra("GIRO").ToUpper & " " & strTipoGIRO)
                Call GravaGiro(Equipamento.ID, strTipoGIRO, "")
                Exit Sub
            End If

            ' The raw read is logged before the access decision, so it appears even if
            ' ProcessaAcessoOnline throws.
            log_comu.SalvarLinha(Cracha, Now.Date, Now.ToString("HH:mm:ss"), Equipamento.Codigo, Master, Funcao, False, (Tipo = Inner.TipoRegistroOnline.Saida), Not Equipamento.Catraca, Equipamento.ID, 0, 0, "")

            stuRESP = ProcessaAcessoOnline(Cracha, Equipamento.ID, Tipo = Inner.TipoRegistroOnline.Saida, Funcao, Master, Nothing, Periferico, False)
            ' A zero display time from the decision becomes 3, so the device always gets a nonzero
            ' time.
            If stuRESP.TempoMensagem = 0 Then stuRESP.TempoMensagem = 3

            ' With urn control on, the turnstile is released online for a visitor whose answer is
            ' Saida and whose card came from reader 2. And evaluates all four conditions.
            If Equipamento.ControlarUrna And stuRESP.EhVisitante And stuRESP.Liberacao = TiposRespostaOnline.Saida And Origem = Inner.TipoOrigemDados.Leitor2 Then
                LiberarCatracaOnline = True
            End If

            ' An entry read that was not denied is answered as Entrada, whatever liberation
            ' ProcessaAcessoOnline returned.
            If Tipo = Inner.TipoRegistroOnline.Entrada And stuRESP.Liberacao <> TiposRespostaOnline.Negado Then
                stuRESP.Liberacao = TiposRespostaOnline.Entrada
            End If

            log_comu.SalvarLinha(TipoPacoteRegistro.Enviados, minhaSESSAO.TraduzPalavra("Equipamento") & " ID:" & Equipamento.ID.ToString("00000") & " " & stuRESP.Mensagem & " " & stuRESP.TempoMensagem)

            ' The third argument is True unless Funcao is 255.
            objTOPDATA.ResponderOnline(Equipamento, stuRESP, Funcao <> 255, LiberarCatracaOnline)
        Catch ex As Exception
            ' Failures are surfaced through the GerouException event instead of being thrown to
            ' the driver.
            RaiseEvent GerouException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only flags the equipment found by RetornaPosicaoIndiceKernel from pThreadIndex and pNumRel.
    ''' The actual collection happens later in ProcessaRegistroOff.
    ''' </summary>
    Private Sub mKernel_OnExistOff(ByVal pThreadIndex As Integer, ByVal pCount As Integer, ByVal pNumRel As Byte)
        Dim intEQUIP As Integer = RetornaPosicaoIndiceKernel(pThreadIndex, pNumRel)

        ' deixa a thread off liberada para coleta, ela sera verificada nas proximas coletas online
        arrCONFIGS(intEQUIP).ColetarRegsOffline = True
        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Existem Registros Offline") & " - " & minhaSESSAO.TraduzPalavra("Equipamento") & " ID:" & lstEQUIPAMENTOS(intEQUIP).ID.ToString("00000") & " - KIndex:" & pThreadIndex.ToString("000"))
    End Sub

    ''' <summary>
    ''' objINDICE is the position in arrCONFIGS and lstEQUIPAMENTOS. intINDPARADO records which
    ''' equipment was stopped so the Catch can restart it.
    ''' </summary>
    Private Sub ProcessaRegistroOff(ByVal objINDICE As Object)
        Dim ErroComunicacao As Integer = 0
        Dim id_kernel As Galnelia.Comum.Henry7x = Nothing
        Dim classONLOFF As ComunicacaoOffline = Nothing
        Dim intFULL As Integer
        Dim intINDPARADO As Integer = -1

        Try
            id_kernel = New Galnelia.Comum.Henry7x(minhaSESSAO)
            classONLOFF = New ComunicacaoOffline(minhaSESSAO)

            ' indice no array de placas
            Dim intINDICE As Integer = CInt(objINDICE)

            ' coleta o kernelthreadIndex correto
            Dim intKERNELTHREAD As Integer = arrCONFIGS(intINDICE).H7xIndice
            log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Coletar Registros Offline") & " - " & minhaSESSAO.TraduzPalavra("Equipamento") & " ID:" & lstEQUIPAMENTOS(intINDICE).ID.ToString("00000") & " - KIndex:" & intKERNELTHREAD.ToString("000"))

            'se a conexao com o kernel for via serial no mesmo processo 
            If arrCONFIGS(intINDICE).H7xConfig.Serial485 Then
            Else
                ' Runs only for connections that are not Serial485. It waits one second, then
                ' stops online communication for this equipment with Finalizar before the offline
                ' channel is opened.
                Sleep(1000)

                ' para a comunicacao online antes de abrir canal offline
                Call Me.Finalizar(lstEQUIPAMENTOS(intINDICE).ID)
                intINDPARADO = intINDICE

                ' ##############################################################
                ' ################### COLETA REGISTROS OFFLINE #################
                ' ##############################################################
                classONLOFF.NaoAlterarComunicacaoOnline(True)
                ' A communication error is logged, but processing continues with whatever the
                ' kernel object's list holds.
                Dim stuRESP As stuRESPOSTA_OFFLINE = id_kernel.RecebeRegistrosOffline(lstEQUIPAMENTOS(intINDICE), False)
                If stuRESP.ErroComunicacao Then
                    log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Houve um erro na coleta de registros") & " - " & minhaSESSAO.TraduzPalavra("Equipamento") & " ID:" & lstEQUIPAMENTOS(intINDICE).ID.ToString("00000") & " - " & stuRESP.MensagemErro)
                End If
            End If


            ' Collected records are processed, then the list is cleared so a later call on the
            ' same object cannot submit them again.
            intFULL = id_kernel.RetornaListaDadosOffline.Count
            If intFULL > 0 Then
                log_comu.SalvarLinha(TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Coletados") & " " & intFULL.ToString & " " & minhaSESSAO.TraduzPalavra("registros").ToLower & " - " & minhaSESSAO.TraduzPalavra("Equipamento") & " ID:" & lstEQUIPAMENTOS(intINDICE).ID.ToString("00000"))
                Call classONLOFF.ProcessaRegistrosOffline(id_kernel.RetornaListaDadosOffline(), Nothing)

                'apaga a lista para evitar duplicidade
                id_kernel.ApagaListaDadosOffline()
            End If

            id_kernel = Nothing

            ' The marker is reset before Iniciar, so an exception thrown by Iniciar itself does
            ' not trigger a second restart in the Catch.
            intINDPARADO = -1
            Call Me.Iniciar(lstEQUIPAMENTOS(intINDICE).ID)
        Catch ex As Exception
            RaiseEvent GerouException(ex)
            ' After any failure, online communication is restarted for the equipment that was
            ' stopped, if one was.
            If intINDPARADO >= 0 Then Call Me.Iniciar(lstEQUIPAMENTOS(intINDPARADO).ID)
        End Try
    End Sub

    ''' <summary>
    ''' Searches arrCONFIGS for the entry whose H7xIndice equals pThreadIndex. If none matches,
    ''' intEQUIP ends at Length and an exception is raised as an event.
    ''' </summary>
    Private Sub mKernel_OnRegistro(ByVal pThreadIndex As Integer)
        Dim intEQUIP As Integer

        Try
            ' localiza o indice do kernelindex na base de configurações
            For intEQUIP = 0 To arrCONFIGS.Length - 1
                If arrCONFIGS(intEQUIP).H7xIndice = pThreadIndex Then Exit For
            Next

            ' registro nao encontrado
            If intEQUIP >= arrCONFIGS.Length Then
                Throw New Exception("KernelThreadIndex " & minhaSESSAO.TraduzPalavra("não encontrado").ToLower)
            End If

            ' ProcessaOnline7x receives the kernel thread index, not the array position. Running
            ' it on a new thread lets this callback return at once.
            Dim threadON As New Threading.Thread(AddressOf ProcessaOnline7x)
            threadON.Start(pThreadIndex)
        Catch ex As Exception
            RaiseEvent GerouException(ex)
        End Try
    End Sub

End Class
