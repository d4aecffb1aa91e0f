' Runs as one WCF service object that accepts concurrent calls (InstanceContextMode.Single with
' ConcurrencyMode.Multiple), so every field here is shared by all callers and the device lists are
' locked while they are changed. It handles online communication with time-clock and access
' devices of several brands. Each service operation creates a fresh ComunicacaoOffline for the
' session, gives it the live device objects this class holds, and delegates the work to it with
' True as the last argument. lstEQUIPAMENTOS and arrCONFIGS are read as parallel collections,
' where one index names an equipment and its connection state. Finalizar walks that pair to stop
' devices brand by brand, and when stopping everything it also closes the WCF host and the Henry
' controller and CommboxMIO arrays.
Imports Galnelia.Comum.Equipamentos.Horarios
Imports Galnelia.Comum.Equipamentos.Digitais
Imports Kernel7x
Imports Stimulsoft.Report
Imports System.Timers
Imports System.ServiceModel

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple)>
Partial Public Class ComunicacaoOnline
    Implements Galnelia.Comum.IWCFServicoOnline

    Public Event RegistroOnline As RegistroOnlineEventHandler
    ''' <summary>
    ''' The session given to the constructor; it is reused by every ComunicacaoOffline, Henry7x,
    ''' list and logger created here, so they all read the same configuration and translations.
    ''' </summary>
    Dim minhaSESSAO As Galnelia.Comum.Sessao
    Dim mExibirAcessos As Boolean

    ''' <summary>
    ''' Kept in step with arrCONFIGS: entry i here and arrCONFIGS(i) describe the same equipment.
    ''' RetornaInstanciaHenry7xComunicacaoServidor and Finalizar both index one by the position
    ''' found in the other, so adding or removing in only one of them misaligns every later lookup.
    ''' </summary>
    Dim lstEQUIPAMENTOS As New List(Of Galnelia.Comum.Equipamentos.stuEQUIPAMENTO)
    Dim arrCONFIGS() As stuCONFIG_EQUIPS

    'Tabela na qual será salva as senhas dos acessos-provisórios
    Dim lstSENHAS As New List(Of stuCTRL_SENHA) 'antes Control_Senha

    ''' <summary>
    ''' Shared, so each constructor call replaces the single logger used by every instance of the
    ''' class.
    ''' </summary>
    Private Shared log_comu As Galnelia.Comum.LogComunicacao

    ''' <summary>
    ''' The initial empty structure is replaced in the constructor by whatever
    ''' ConfigImpressaoFicha.CarregaConfigs returns.
    ''' </summary>
    Dim stCONFIGIMPRESSAO As New ConfigImpressaoFicha.stuConfigs

    ''' <summary>
    ''' Set only when the ExibirNFolhaDisplay setting reads "true" in any letter case; every other
    ''' value leaves it False.
    ''' </summary>
    Private xUSA_NFOLHA_MENSAGEM As Boolean
    Public ExibirDadosOnline As Boolean

    'Objetos primme
    Private WithEvents objPRIMME As List(Of Comum.HenryPrimmeAcesso)
    ''' <summary>
    ''' Raised by Finalizar when an exception escapes its per-equipment handling, at the same time
    ''' as it returns False.
    ''' </summary>
    Public Event GerouException As GerouExceptionEventHandler

    'Kernel Henry 7x
    Private WithEvents mKernel As Kernel7x.Alternativo
    ''' <summary>
    ''' Each element is disconnected only in a full Finalizar (ID 0); the array may be Nothing.
    ''' </summary>
    Private mHPlaca() As Comum.HenryPControladora
    Private WithEvents objHENRY6x As List(Of Galnelia.Comum.Henry6x)
    Private WithEvents objTOPDATA As Galnelia.Comum.Inner
    Private top_ult_estado_conectado As Boolean = False

    'Digicon
    Private objMCANET As List(Of Comum.DigiconMCANet)

    'Trix
    Private WithEvents objTRIX As Comum.TrixXTM

    'Tecnibra TCAIHM
    Private objTEC As List(Of Comum.TecnibraTCAIHM)

    'Tecnibra TH1, FACE1, SX760, Criptus Anviz, Nitgen FEV
    Private mMIOSeries() As Comum.CommboxMIO

    ''' <summary>
    ''' Finalizar stops polling on the matching entry and disposes it before removing it from this
    ''' list.
    ''' </summary>
    Private objIR As List(Of Galnelia.Comum.IRHandKey)

    'BIOMETRIA GALNELIA ABACO
    Private WithEvents objSECBIO As Galnelia.Comum.BiometriaGalnelia

    'Maxtel
    Private objMAXTEL As List(Of Galnelia.Comum.MaxtelUTRM)

    'Digitais
    Private WithEvents tmrDIGITAIS As System.Timers.Timer
    Dim Dig_Total_Banco As Integer
    Dim Dig_Total_Carregada As Integer
    Dim Dig_UltimoID As Integer
    Const CARD7X_ERRO_BIO_KEY_OVERLIMIT As Integer = 601
    Const CARD7X_ERRO_INVALID_TEMPLATE As Integer = 602

    'Hosting WCF
    Private mSERVICE_HOST As ServiceHost

    'Mensagens online
    Private dtMSG_ONLINE As DataTable

    'Timer para testar conexao com a base
    Private WithEvents tmrTESTA_CONEXAO As System.Timers.Timer
    Private WithEvents tmrREGS_OFF As System.Timers.Timer

    'Precisa ficar aqui para somente carregar uma vez, reiniciar o servidor
    'para atualizar configuração
    Private _exibirAniversarios As Boolean = False
    ''' <summary>
    ''' Guarda se o equipamento BioOnline 7x foi conectado pelo menos uma vez
    ''' </summary>
    ''' <remarks></remarks>
    Private bioOnlineHenry7x As Boolean = False

    ''' <summary>
    ''' Guarda se os equipamentos tecnibra conectados em IHM já foram conectados
    ''' </summary>
    Private bioOnlineTecnibraIHM As Boolean = False

    ''' <summary>
    ''' Guarda o total de digitais na base de dados
    ''' </summary>
    Private IHMDigTotalBanco As Integer = 0

    ''' <summary>
    ''' Guarda o id da ultima digital lida 
    ''' </summary>
    Private IHMDigUltimoId As Integer = 0

    'Objeto generico (High Level Code)
    Private WithEvents objPROVEU As Galnelia.Comum.ProveuAcesso

    ''' <summary>
    ''' Deletes the given templates on one device. ComunicacaoOffline does the work, receiving the
    ''' live TopData object and a Henry7x bound to this service's kernel, which is Nothing when the
    ''' kernel has not been created.
    ''' </summary>
    Public Function ApagarDigitais(ByVal IDEquipamento As Integer, ByRef ArrayDigitais() As String) As Galnelia.Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.ApagarDigitais
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(IDEquipamento)
        Return cOFF.ApagarDigitais(IDEquipamento, ArrayDigitais, True)
    End Function

    ''' <summary>
    ''' Same wiring as ApagarDigitais, but it asks the device to drop all of its templates.
    ''' </summary>
    Public Function ApagarDigitaisTodas(ByVal IDEquipamento As Integer) As Galnelia.Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.ApagarDigitaisTodas
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(IDEquipamento)
        Return cOFF.ApagarDigitaisTodas(IDEquipamento, True)
    End Function

    Public Function EnviaDigitais(ByVal IDEquipamento As Integer, ByRef Lista As Comum.DataTableListaDigitais) As Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.EnviaDigitais
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        ' The list receives the service session before the call; RecebeDigitais and
        ' RecebeListaDigitais prepare their list the same way.
        Lista.minhaSESSAO = minhaSESSAO
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(IDEquipamento)

        Return cOFF.EnviaDigitais(IDEquipamento, Lista, True)
    End Function

    Public Function EnviaMensagensEspeficicas(ByVal id_equip As Integer) As Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.EnviaMensagensEspeficicas
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(id_equip)
        Return cOFF.EnviaMensagensEspeficicas(id_equip, True)
    End Function

    Public Function EnviarDataHora(ByVal IDEquipamento As Integer) As Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.EnviarDataHora
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(IDEquipamento)
        ' Only EnviarDataHora, EnviarPessoas and RecebeRegistros also hand over the Proveu object;
        ' the other operations leave objPROVEU_ONLINE unset.
        cOFF.objPROVEU_ONLINE = objPROVEU
        Return cOFF.EnviarDataHora(IDEquipamento, True)
    End Function

    Public Function EnviarPessoas(ByVal IDEquipamento As Integer, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean, ByVal SomenteMasters As Boolean) As Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.EnviarPessoas
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(IDEquipamento)
        cOFF.objPROVEU_ONLINE = objPROVEU
        Return cOFF.EnviarPessoas(IDEquipamento, SomenteSemDigital, IgnorarBloqueados, True, SomenteMasters)
    End Function

    Public Function RecebeDigitais(ByVal IDEquipamento As Integer, ByRef Lista As Comum.DataTableListaDigitais) As Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.RecebeDigitais
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        Lista.minhaSESSAO = minhaSESSAO
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(IDEquipamento)
        Return cOFF.RecebeDigitais(IDEquipamento, Lista, True)
    End Function

    ''' <summary>
    ''' dtREJEITADOS defaults to Nothing and is passed through by reference, so the caller sees
    ''' whatever ComunicacaoOffline puts in it.
    ''' </summary>
    Public Function RecebeRegistros(ByVal IDEquipamento As Integer, Optional ByRef dtREJEITADOS As Comum.DataTableRejeitados = Nothing) As Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.RecebeRegistros
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(IDEquipamento)
        cOFF.objPROVEU_ONLINE = objPROVEU
        Return cOFF.RecebeRegistros(IDEquipamento, dtREJEITADOS, True)
    End Function

    Public Function RecebeListaDigitais(ByVal IDEquipamento As Integer, ByRef Lista As Comum.DataTableListaDigitais) As Comum.stuRESPOSTA_OFFLINE Implements Galnelia.Comum.IWCFServicoOnline.RecebeListaDigitais
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        Lista.minhaSESSAO = minhaSESSAO
        cOFF.objTOPDATA_ONLINE = objTOPDATA
        cOFF.objHENRY7X_ONLINE = RetornaInstanciaHenry7xComunicacaoServidor(IDEquipamento)
        Return cOFF.RecebeListaDigitais(IDEquipamento, Lista, True)
    End Function

    ''' <summary>
    ''' Builds a Henry7x that reuses the running kernel instead of opening a new one, then points it
    ''' at the kernel slot of the requested equipment. For example, if lstEQUIPAMENTOS holds IDs 10
    ''' and 25 and arrCONFIGS(1).H7xIndice is 3, asking for 25 yields H7xThread = 3. If no ID
    ''' matches, H7xThread keeps the value set by the Henry7x constructor.
    ''' </summary>
    Private Function RetornaInstanciaHenry7xComunicacaoServidor(ByVal EquipamentoID As Integer) As Galnelia.Comum.Henry7x
        If mKernel Is Nothing Then Return Nothing
        Dim h7 As New Galnelia.Comum.Henry7x(minhaSESSAO)
        h7.UsarKernelInstanciado(mKernel)

        'Localiza o henry correspondente ao ID passado
        For index As Integer = 0 To lstEQUIPAMENTOS.Count - 1
            If lstEQUIPAMENTOS.Item(index).ID = EquipamentoID Then
                ' Read at the same index as lstEQUIPAMENTOS. After Finalizar has removed this
                ' equipment's card, the value found here is -99.
                h7.H7xThread = arrCONFIGS(index).H7xIndice
                Exit For
            End If
        Next

        Return h7
    End Function

    ''' <summary>
    ''' Stores the session and display flag, creates the shared logger and reads two boolean
    ''' settings once. Each setting is accepted as "true" in any letter case. The equipment lists
    ''' are not filled here.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Galnelia.Comum.Sessao, Optional ByVal ExibirAcessos As Boolean = False)
        minhaSESSAO = SessaoAtual
        mExibirAcessos = ExibirAcessos
        log_comu = New Galnelia.Comum.LogComunicacao(minhaSESSAO)

        If minhaSESSAO.LerConfig("ExibirNFolhaDisplay").ToUpper().Equals("TRUE") Then
            xUSA_NFOLHA_MENSAGEM = True
        End If

        If minhaSESSAO.LerConfig("OnlineExibirFelizAniver").ToUpper().Equals("TRUE") Then
            _exibirAniversarios = True
        End If

        Dim objCONFIG As New ConfigImpressaoFicha(minhaSESSAO)
        stCONFIGIMPRESSAO = objCONFIG.CarregaConfigs()
    End Sub

    ''' <summary>
    ''' Unlike the service operations, no live device objects are attached to this
    ''' ComunicacaoOffline, and Nothing goes as the second argument.
    ''' </summary>
    Private Sub ImportarRegistrosOff(ByVal Registros As List(Of Galnelia.Comum.stuDADOSOFFLINE))
        Dim cOFF As New ComunicacaoOffline(minhaSESSAO)
        cOFF.ProcessaRegistrosOffline(Registros, Nothing)
    End Sub

    ''' <summary>
    ''' IDEquipamento 0 stops every listed equipment and tears down the host; any other value stops
    ''' only that equipment. The result is False when a Henry 7x card removal returns False or when
    ''' an exception escapes the loop. Exceptions thrown by RemoveCard itself are only logged and
    ''' leave the result unchanged.
    ''' </summary>
    Public Function Finalizar(Optional ByVal IDEquipamento As Integer = 0) As Boolean Implements Galnelia.Comum.IWCFServicoOnline.Finalizar
        Dim boRET As Boolean = True

        Try
            Dim objLISTA As New Comum.ListaEquipamentosDisponiveis(minhaSESSAO, False)

            For instancia_thread As Integer = 0 To lstEQUIPAMENTOS.Count - 1

                Dim boOK = True

                ' With a specific ID, only that entry is processed, and it is skipped when its
                ' Henry 7x configuration uses Serial485. A 485 device is therefore handled only by
                ' a full stop.
                If IDEquipamento <> 0 Then
                    If lstEQUIPAMENTOS(instancia_thread).ID <> IDEquipamento Then
                        boOK = False
                    Else
                        If arrCONFIGS(instancia_thread).H7xConfig.Serial485 Then
                            boOK = False
                        End If
                    End If
                End If

                If boOK Then

                    log_comu.SalvarLinha(Comum.TipoPacoteRegistro.Evento, minhaSESSAO.TraduzPalavra("Finaliza", False, False) & " - " & minhaSESSAO.TraduzPalavra("Equipamento", False, False) & " ID:" & lstEQUIPAMENTOS(instancia_thread).ID.ToString("00000"))

                    With lstEQUIPAMENTOS(instancia_thread)
                        '*** VERIFICA SE EXISTEM MENSAGENS ENVIANDO ***'
                        Dim contador As Integer
                        ' Waits while the equipment is marked as processing, up to 10 tries of 500
                        ' ms (about 5 seconds), and then proceeds with the stop anyway.
                        For contador = 1 To 10
                            If arrCONFIGS(instancia_thread).Processando = True Then
                                Threading.Thread.Sleep(500) 'AGUARDA MEIO SEGUNDO PARA TENTAR NOVAMENTE
                            Else
                                Exit For
                            End If
                        Next contador

                        Dim marca As String = objLISTA.RetornaMarca(.Tipo, False, False)
                        ' "Henry" is compared exactly, while the other brands are compared in
                        ' upper case. A HenryClock also matches none of the later branches, so
                        ' nothing is stopped for it here.
                        If marca = "Henry" And .Tipo <> Comum.Equipamentos.Equipamento.HenryClock Then
                            If .Tipo = Comum.Equipamentos.Equipamento.Galnelia_Primme Then
                                SyncLock objPRIMME
                                    ' The entry is removed and the loop exits at once, so the
                                    ' index shift caused by RemoveAt never matters and only the
                                    ' first match is removed. The Digicon, Tecnibra, IR, Maxtel
                                    ' and Henry 6x branches follow the same pattern.
                                    For i As Integer = 0 To objPRIMME.Count - 1
                                        If objPRIMME(i).DadosEquipamentoOnline.ID = .ID Then
                                            objPRIMME(i).FinalizaOnline()
                                            objPRIMME.RemoveAt(i)
                                            Exit For
                                        End If
                                    Next
                                End SyncLock
                                arrCONFIGS(instancia_thread).Conectado = False
                                arrCONFIGS(instancia_thread).TentouConectar = False
                            ElseIf .VersaoEpron = 7 Then
                                ' A negative index means no kernel slot is held, so an equipment
                                ' already stopped (index -99) is not removed twice. The slot is
                                ' marked disconnected before its card is removed.
                                If arrCONFIGS(instancia_thread).H7xIndice > -1 Then
                                    mKernel.SetConectado(arrCONFIGS(instancia_thread).H7xIndice, False)
                                    Try
                                        Dim removeu As Boolean = mKernel.RemoveCard(arrCONFIGS(instancia_thread).H7xIndice)
                                        If removeu = False Then
                                            boRET = False
                                        End If
                                        ' The slot is cleared whether RemoveCard returned True or
                                        ' False. If RemoveCard throws, this line is skipped and
                                        ' the old index remains.
                                        arrCONFIGS(instancia_thread).H7xIndice = -99
                                    Catch ex As Exception
                                        Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                                    End Try
                                End If

                                arrCONFIGS(instancia_thread).Conectado = False
                                arrCONFIGS(instancia_thread).TentouConectar = False
                            ElseIf .VersaoEpron = 6 Then
                                SyncLock objHENRY6x
                                    For i As Integer = 0 To objHENRY6x.Count - 1
                                        If objHENRY6x(i).EquipamentoID = .ID Then
                                            objHENRY6x(i).PararPoolingOnline()
                                            objHENRY6x.RemoveAt(i)
                                            Exit For
                                        End If
                                    Next
                                End SyncLock
                                arrCONFIGS(instancia_thread).Conectado = False
                                arrCONFIGS(instancia_thread).TentouConectar = False
                            End If
                        ElseIf marca.ToUpper = "TOPDATA" Then
                            ' One TopData object serves every TopData device. A single-equipment
                            ' stop only pauses that device, while a full stop calls
                            ' FinalizarOnline once for each TopData entry in the list.
                            If IDEquipamento <> 0 Then
                                objTOPDATA.PausarComunicacao(IDEquipamento)
                            Else
                                objTOPDATA.FinalizarOnline()
                            End If
                            arrCONFIGS(instancia_thread).Conectado = False
                            arrCONFIGS(instancia_thread).TentouConectar = False
                        ElseIf marca.ToUpper = "DIGICON" Then
                            SyncLock objMCANET
                                For i As Integer = 0 To objMCANET.Count - 1
                                    If objMCANET(i).EquipamentoID = .ID Then
                                        objMCANET(i).FinalizaOnline()
                                        objMCANET.RemoveAt(i)
                                        Exit For
                                    End If
                                Next
                            End SyncLock
                            arrCONFIGS(instancia_thread).Conectado = False
                            arrCONFIGS(instancia_thread).TentouConectar = False
                        ElseIf marca.ToUpper = "TECNIBRA" Then
                            SyncLock objTEC
                                For i As Integer = 0 To objTEC.Count - 1
                                    If objTEC(i).EquipamentoID = .ID Then
                                        ' Only the matching TCAIHM entry is disconnected and
                                        ' removed from the list.
                                        objTEC(i).Desconectar()
                                        objTEC.RemoveAt(i)
                                        Exit For
                                    End If
                                Next
                            End SyncLock

                        ElseIf marca.ToUpper = "TRIX" Then
                            arrCONFIGS(instancia_thread).Conectado = False
                            arrCONFIGS(instancia_thread).TentouConectar = False
                            ' objTRIX is a single object. In a full stop, the parameterless
                            ' FinalizarOnline runs once for each Trix entry.
                            If IDEquipamento = 0 Then
                                objTRIX.FinalizarOnline()
                            Else
                                objTRIX.FinalizarOnline(IDEquipamento)
                            End If
                        ElseIf marca.ToUpper = "IR/Schlage".ToUpper Then
                            arrCONFIGS(instancia_thread).Conectado = False
                            arrCONFIGS(instancia_thread).TentouConectar = False
                            SyncLock objIR
                                For i As Integer = 0 To objIR.Count - 1
                                    If objIR(i).EquipamentoID = .ID Then
                                        objIR(i).PararPooling()
                                        objIR(i).Dispose()
                                        objIR.RemoveAt(i)
                                        Exit For
                                    End If
                                Next
                            End SyncLock
                        ElseIf marca.ToUpper = "MAXTEL" Then
                            arrCONFIGS(instancia_thread).Conectado = False
                            arrCONFIGS(instancia_thread).TentouConectar = False
                            SyncLock objMAXTEL
                                For i As Integer = 0 To objMAXTEL.Count - 1
                                    If objMAXTEL(i).EquipamentoID = .ID Then
                                        objMAXTEL(i).PararOnline()
                                        objMAXTEL.RemoveAt(i)
                                        Exit For
                                    End If
                                Next
                            End SyncLock

                        ElseIf marca.ToUpper = "PROVEU" Then
                            'OS EQUIPAMENTOS SÃO FECHADOS PELO OBJETO GENÉRICO
                            'SOMENTE SERÃO REABERTOS NO PROXIMO CICLO CASO NÃO HAJA INICIO
                            'DA FINALIZAÇÃO
                            If IDEquipamento = 0 Then
                                arrCONFIGS(instancia_thread).Conectado = False
                                arrCONFIGS(instancia_thread).TentouConectar = False
                                objPROVEU.FinalizaOnline(IDEquipamento)
                            End If
                        ElseIf marca.ToUpper = "GALNELIA" Then
                            arrCONFIGS(instancia_thread).Conectado = False
                            arrCONFIGS(instancia_thread).TentouConectar = False
                            ' The single biometric object is told to stop, and its flags are
                            ' cleared for every Galnelia entry.
                            objSECBIO.PararOnline()
                        End If

                    End With
                End If
            Next

            If IDEquipamento = 0 Then

                ' Persists that the online server is no longer active. This happens only in a full
                ' stop.
                minhaSESSAO.SalvarConfig("ServidorOnline_Ativo", "False")

                If IsNothing(mSERVICE_HOST) = False Then
                    Try
                        ' Errors while closing the host are swallowed so that the controller and
                        ' CommboxMIO disconnections below still run.
                        mSERVICE_HOST.Close()
                    Catch ex As Exception

                    End Try
                End If

                'Fecha equipamentos da classe Comum.CommboxMIO
                If mHPlaca IsNot Nothing Then
                    For i As Integer = 0 To mHPlaca.Length - 1
                        mHPlaca(i).Desconectar()
                    Next
                End If

                If mMIOSeries IsNot Nothing Then
                    For i As Integer = 0 To mMIOSeries.Length - 1
                        mMIOSeries(i).Desconectar()
                    Next
                End If
            Else
                ' After a single-equipment stop, the caller is held for one more second before the
                ' result is returned.
                System.Threading.Thread.Sleep(1000)

            End If

        Catch ex As Exception
            ' Any exception not caught by an inner handler ends the loop, so later equipment in
            ' the list is left unstopped.
            RaiseEvent GerouException(ex)
            boRET = False
        End Try

        Return boRET
    End Function

End Class
