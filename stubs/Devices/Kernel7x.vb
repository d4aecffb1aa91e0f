' Stand-in for the Henry 7x kernel (Kernel7x.dll, a COM library registered with regsvr32, used
' through its interop assembly: Alternativo/AlternativoClass, Hamster/HamsterClass, the S* enums
' and structures). It behaves as a kernel with no device attached: no card can be added, every
' device command fails and every read returns nothing. Only the members the code calls.
Namespace Kernel7x

    Public Enum STKernel
        ERR_OK
        ERR_TIME_OUT
        ERR_COMMAND
        ERR_FRAME_HEADER_INV
        ERR_FRAME_DATA_INV
        ERR_INS_ABORT_REQ
        ERR_INS_CONNECT
        ERR_INS_DATA_RECEIVED
        ERR_INS_FRAME_HEADER
        ERR_INS_INV_DATA
        ERR_INS_METHOD_NOT_ALLOWED
        ERR_INS_NO_RECORDS
        ERR_INS_NUM_LIMIT
        ERR_INS_NUM_LOGIN_INV
        ERR_INS_NUM_NON_EXISTENT
        ERR_INS_NUM_REPEATED
        ERR_INS_PING
        ERR_SND_DATA
        ERR_RCV_DATA
        ERR_BIO_REQ_NOK
        ERR_BIO_USER_NON_EXISTENT
        ERR_BIO_TMPL_INVALID
        ERR_BUFFER_OVER
        ERR_INV_COMPORT
        ERR_NOT_SUPPORT
        ERR_INV_PARTITION
        ERR_THREAD_INV
        ERR_INV_TEMPLATE
        ERR_INV_FACILITY
        ERR_INV_HEX
        ERR_INV_PER_QUANT
        ERR_CARD_LOGIN_INV
        ERR_CARD_LOG_WRONG
        ERR_CARD_LOG_NOT_FOUND
        ERR_CARD_INV
        ERR_CARD_FILE_INV
        ERR_CARD_INV_CHIP_AMOUNT
        ERR_CARD_LOG_PROTOCOL
        ERR_CLOCK_CMD
        ERR_CLOCK_VERSION_INV
        ERR_CLOCK_COMMAND_STATUS_NOK
        ERR_CLOCK_COMMAND_LENGHT
        ERR_CLOCK_REGISTER_INV
        ERR_CLOCK_COMMAND_CHECKSUM
    End Enum

    Public Enum SMsgEstilo
        mePadraoTecnosistemas
        mePadraoIU400
        mePadraoProvisorio
        mePadraoInner
        mePadraoVisual
    End Enum

    Public Enum SReleNANF
        erNA
        erNF
    End Enum

    Public Enum SReleStatus
        ersOnOff
        ersDisabled
        ersMax1acesso
        ersMax2acesso
        ersPanico
        ersSaida
        ersEntrada
    End Enum

    Public Enum SModoComunicacao
        mcOffLine
        mcOnline
        mcConsOnOff
        mcConsOnOffControlada
    End Enum

    Public Enum SLeitor
        Leitor1
        Leitor2
        Leitor3
        Leitor4
        Leitor5
        Leitor6
        Leitor7
        Leitor8
    End Enum

    Public Enum SGravacao
        gRTodos
        gRBloqueados
        gRLiberados
        gRNenhum
    End Enum

    Public Enum SAcessoOffline
        aoNormal
        aoBloqueado
        aoDesbloqueadoComExcecoes
    End Enum

    Public Enum STeclado
        TecladoNenhum
        TecladoEntrada
        TecladoFinal
        TecladoGiro
        TecladoFunc
        TecladoApenas
    End Enum

    Public Enum SCtrlAcesso
        caLivreTodos
        caLivreNaoCadastrados
        caBloqueioNaoCadastrados
    End Enum

    Public Enum SAutoOn
        ontAutoOnDesabilitado
        ontEntradas
        ontSaidas
    End Enum

    Public Enum SVelocidade
        cv9600
        cv19200
        cv57600
        cv115200
    End Enum

    Public Enum SFonteEntrada
        CrcFrente
        CrcTras
        CrcV35
        Teclado
        Barras
        Codigos
        Biometria
    End Enum

    Public Enum STipoRevista
        rtNenhum
        rtLiberadoNaoConfirmado
        rtLiberadoComRelatorio
    End Enum

    Public Enum SFlagRegistro
        frRegistroConfirmado
        Giro
    End Enum

    Public Enum STipoNegado
        tnNenhum
    End Enum

    Public Enum SStatusGiro
        Padrao
        Liberado
        BloqueioContinuo
    End Enum

    Public Enum SAcessoOnline
        Negado
        Amplo
        AreaComum
        AcessoRemoto
    End Enum

    Public Enum SBiometria
        btUni
    End Enum

    Public Enum SStatus
        ssConnected
    End Enum

    Public Structure SDigitosSel
        Public Selecionados As String
    End Structure

    Public Structure SEmpresas
        Public Empresa1 As String
        Public Empresa2 As String
        Public Empresa3 As String
        Public Empresa4 As String
        Public Empresa5 As String
    End Structure

    Public Structure SLeitores
        Public Leitor1 As SLeitor
        Public Leitor2 As SLeitor
        Public Leitor3 As SLeitor
    End Structure

    Public Structure SRele
        Public Status As SReleStatus
        Public TipoNANF As SReleNANF
        Public Tempo As Byte
    End Structure

    Public Structure SReles
        Public Rele1 As SRele
        Public Rele2 As SRele
        Public Rele3 As SRele
        Public Rele4 As SRele
        Public Rele5 As SRele
    End Structure

    Public Structure SSensor
        Public Habilitado As Short
        Public Porta As Short
        Public Botao As Short
        Public Rele1 As Short
        Public Rele2 As Short
        Public Rele3 As Short
        Public Rele4 As Short
        Public Rele5 As Short
    End Structure

    Public Structure SSensores
        Public Sensor1 As SSensor
        Public Sensor2 As SSensor
    End Structure

    Public Structure SAntiPassBack
        Public Habilitado As Short
        Public EntradaSaida As Short
        Public Tempo As Byte
    End Structure

    Public Structure SCodigoBarras
        Public PadraoD As Short
        Public PadraoT As Short
        Public PadraoLivre As Short
        Public Letras As Short
        Public DigitosAutomatico As Short
        Public OcultarDigitos As Short
    End Structure

    Public Structure SControles
        Public BloqueiaPeriodo As Short
        Public BiometriaOnline As Short
        Public FuncoesEspecificas As Short
        Public CatBioLiberaAmbos As Short
        Public Visitantes As Short
        Public Touch As Short
        Public LeitorDigitalFree As Short
        Public Digitais11 As Short
        Public AutoOn As SAutoOn
    End Structure

    Public Structure SCtrlAcessoEx
        Public Gravacao As SGravacao
        Public AtivarMaster As Short
        Public Catraca As Short
        Public CatracaDupla As Short
        Public CatracaInvertida As Short
        Public SenhaPadraoHenry As Short
        Public Sinaliza50Percent As Short
    End Structure

    Public Structure SRevista
        Public Tipo As STipoRevista
        Public PercentRevista As Byte
    End Structure

    Public Structure SAutoOff
        Public Habilitado As Short
        Public Tempo As Byte
    End Structure

    Public Structure SControleTempos
        Public ProcessamentoOnline As Byte
        Public LatenciaOffline As Byte
    End Structure

    Public Structure SConfiguracao
        Public Teclado As STeclado
        Public ModoComunicacao As SModoComunicacao
        Public CtrlAcesso As SCtrlAcesso
        Public NumDigitos As Byte
        Public NivelAcesso As Byte
        Public ToquesAtender As Byte
        Public Senha As String
        Public SenhaMenu As Short
        Public Versao As String
        Public PlacaCard As String
        Public Biometria As String
        Public Orion As Short
        Public Expansao As Short
        Public DigitosSel As SDigitosSel
        Public Empresas As SEmpresas
        Public Leitores As SLeitores
        Public Reles As SReles
        Public Sensores As SSensores
        Public AntiPassBack As SAntiPassBack
        Public CodigoBarras As SCodigoBarras
        Public Controles As SControles
        Public CtrlAcessoEx As SCtrlAcessoEx
        Public Revista As SRevista
        Public AutoOff As SAutoOff
        Public ControleTempos As SControleTempos
    End Structure

    Public Structure SDias
        Public Domingo As Short
        Public Segunda As Short
        Public Terca As Short
        Public Quarta As Short
        Public Quinta As Short
        Public Sexta As Short
        Public Sabado As Short
        Public Feriado As Short
    End Structure

    Public Structure SPeriodo
        Public Horario As Date
        Public Tolerancia As Byte
        Public Dias As SDias
    End Structure

    Public Interface Alternativo
        Event OnStatus(ByVal pThreadIndex As Integer, ByVal pDeviceID As Integer, ByVal pStatus As Integer)
        Function AdicionaCardTcpIp(ByVal pIP As String, ByVal pMascara As String, ByVal pPorta As Integer, ByVal pCatraca As Boolean, ByVal pModo As SModoComunicacao) As Integer
        Function AdicionaCardSerial(ByVal pEndereco As Byte, ByVal pPorta As String, ByVal pVelocidade As SVelocidade, ByVal pCatraca As Boolean, ByVal pModo As SModoComunicacao) As Integer
        Function AdicionaCardSerial485(ByVal pEndereco As Byte, ByVal pPorta As String, ByVal pVelocidade As SVelocidade, ByVal pCatraca As Boolean, ByVal pModo As SModoComunicacao) As Integer
        Function AdicionaCardUsb(ByVal pCatraca As Boolean) As Integer
        Function AdicionaCardModem(ByVal pPorta As String, ByVal pTelefone As String, ByVal pCatraca As Boolean) As Integer
        Function AdicionaCardGPRS(ByVal pCatraca As Boolean, ByVal pPorta As Integer, ByVal pModo As SModoComunicacao) As Integer
        Function RemoveCard(ByVal pThread As Integer) As Boolean
        Sub SetConectado(ByVal pThread As Integer, ByVal pConectado As Boolean)
        Sub SetICMPProtocol(ByVal pThread As Integer, ByVal pUsar As Boolean)
        Sub SetSincronizar(ByVal pThread As Integer, ByVal pSincronizar As Boolean)
        Sub SetConcentrador(ByVal pThread As Integer, ByVal pConcentrador As Boolean)
        Function Set485OffNumber(ByVal pThread As Integer, ByVal pNumero As Byte) As Boolean
        Sub setGPRSResetTimeout(ByVal pThread As Integer, ByVal pTempo As Integer)
        Function USB_Remove() As Boolean
        Function Versao() As String
        Function KernelLastError() As Integer
        Function ThreadLastError(ByVal pThread As Integer) As Integer
        Function ErrorDescription(ByVal pErro As Integer) As String
        Sub BeginLargeTransfer(ByVal pThread As Integer)
        Sub EndLargeTransfer(ByVal pThread As Integer)
        Function ExistemRegistros(ByVal pThread As Integer) As Boolean
        Function RecebeQtRegistros(ByVal pThread As Integer) As Integer
        Function RecebePacote(ByVal pThread As Integer) As Boolean
        Function QuantRegsColetados(ByVal pThread As Integer) As Integer
        Sub RegistroOff(ByVal pThread As Integer, ByRef pTagExtra As Byte, ByRef pTeclaFuncao As Byte, ByRef pMatricula As String, ByRef pData As Date, ByRef pFlag As SFlagRegistro, ByRef pSaida As Boolean, ByRef pAcesso As Boolean, ByRef pTemRegistros As Boolean, ByRef pLiberado As Boolean, ByRef pFonte As SFonteEntrada, ByRef pTipoNegado As STipoNegado)
        Sub RegistroOffExt(ByVal pThread As Integer, ByRef pTagExtra As Byte, ByRef pTeclaFuncao As Byte, ByRef pMatricula As String, ByRef pData As Date, ByRef pFlag As SFlagRegistro, ByRef pSaida As Boolean, ByRef pAcesso As Boolean, ByRef pFonte As SFonteEntrada, ByRef pTemRegistros As Boolean, ByRef pLiberado As Boolean, ByRef pTipoNegado As STipoNegado, ByRef pEmpresa As Byte, ByRef pMaster As Byte)
        Sub RegistroOn(ByVal pThread As Integer, ByRef pConfigGeral As Byte, ByRef pTeclado As Byte, ByRef pCredencial As String, ByRef pData As Date, ByRef pFlag As SFlagRegistro, ByRef pGiro As Boolean, ByRef pDigital As Boolean, ByRef pBiometria As Boolean, ByRef pCrcCfg As Boolean, ByRef pFonte As SFonteEntrada, ByRef pTipoNegado As STipoNegado)
        Sub RegistroOnExt(ByVal pThread As Integer, ByRef pEquipamento As Byte, ByRef pTeclado As Byte, ByRef pCredencial As String, ByRef pData As Date, ByRef pFlag As SFlagRegistro, ByRef pGiro As Boolean, ByRef pDigital As Boolean, ByRef pFonte As SFonteEntrada, ByRef pBiometria As Boolean, ByRef pCrcCfg As Boolean, ByRef pTipoNegado As STipoNegado, ByRef pConfigGeral As Byte, ByRef pRele As Byte)
        Sub RespostaOn(ByVal pThread As Integer, ByVal pResposta As SAcessoOnline, ByVal pMensagem As String, ByVal pTempo As Integer)
        Sub RespostaOnB(ByVal pThread As Integer, ByVal pLiberado As Boolean, ByVal pConfigGeral As Byte, ByVal pRele1 As Boolean, ByVal pRele2 As Boolean, ByVal pRele3 As Boolean)
        Function ApagaUltimoPacote(ByVal pThread As Integer) As Boolean
        Function EnviaTipoCatraca(ByVal pThread As Integer, ByVal pStatus As SStatusGiro, ByVal pTempo As Integer) As Boolean
        Function EnviaDataHora(ByVal pThread As Integer, ByVal pData As Date) As Boolean
        Function RecebeConfiguracao(ByVal pThread As Integer) As Boolean
        Function EnviaConfiguracao(ByVal pThread As Integer) As Boolean
        Sub cfg_setConfig(ByVal pModo As SModoComunicacao, ByVal pTeclado As STeclado, ByVal pNumDigitos As Byte, ByVal pNivelAcesso As Byte, ByVal pToques As Byte, ByVal pDigitosSel As String, ByVal pSenhaMenu As Boolean, ByVal pSenha As String, ByVal pCtrlAcesso As SCtrlAcesso)
        Sub cfg_getConfig(ByRef pModo As SModoComunicacao, ByRef pTeclado As STeclado, ByRef pNumDigitos As Byte, ByRef pNivelAcesso As Byte, ByRef pToques As Byte, ByRef pDigitosSel As SDigitosSel, ByRef pSenhaMenu As Boolean, ByRef pSenha As String, ByRef pCtrlAcesso As SCtrlAcesso)
        Sub cfg_setReles(ByVal pIndice As Integer, ByVal pStatus As SReleStatus, ByVal pTipo As SReleNANF, ByVal pTempo As Byte)
        Sub cfg_getReles(ByVal pIndice As Integer, ByRef pStatus As SReleStatus, ByRef pTipo As SReleNANF, ByRef pTempo As Byte)
        Sub cfg_setSensores(ByVal pIndice As Integer, ByVal pHabilitado As Boolean, ByVal pPorta As Boolean, ByVal pBotao As Boolean, ByVal pRele1 As Boolean, ByVal pRele2 As Boolean, ByVal pRele3 As Boolean, ByVal pRele4 As Boolean, ByVal pRele5 As Boolean)
        Sub cfg_getSensores(ByVal pIndice As Integer, ByRef pHabilitado As Boolean, ByRef pPorta As Boolean, ByRef pBotao As Boolean, ByRef pRele1 As Boolean, ByRef pRele2 As Boolean, ByRef pRele3 As Boolean, ByRef pRele4 As Boolean, ByRef pRele5 As Boolean)
        Sub cfg_setAntiPassBack(ByVal pHabilitado As Boolean, ByVal pEntradaSaida As Boolean, ByVal pTempo As Byte)
        Sub cfg_getAntiPassBack(ByRef pHabilitado As Boolean, ByRef pEntradaSaida As Boolean, ByRef pTempo As Byte)
        Sub cfg_setCodigoBarras(ByVal p1 As Boolean, ByVal p2 As Boolean, ByVal p3 As Boolean, ByVal p4 As Boolean, ByVal p5 As Boolean, ByVal p6 As Boolean)
        Sub cfg_getCodigoBarras(ByRef p1 As Boolean, ByRef p2 As Boolean, ByRef p3 As Boolean, ByRef p4 As Boolean, ByRef p5 As Boolean, ByRef p6 As Boolean)
        Sub cfg_setControles(ByVal p1 As Boolean, ByVal p2 As Boolean, ByVal p3 As Boolean, ByVal p4 As Boolean, ByVal p5 As Boolean, ByVal p6 As Boolean, ByVal p7 As Boolean, ByVal pAutoOn As SAutoOn)
        Sub cfg_getControles(ByRef p1 As Boolean, ByRef p2 As Boolean, ByRef p3 As Boolean, ByRef p4 As Boolean, ByRef p5 As Boolean, ByRef p6 As Boolean, ByRef p7 As Boolean, ByRef pAutoOn As SAutoOn)
        Sub cfg_setControleLeitoras(ByVal p1 As Boolean, ByVal p2 As Boolean)
        Sub cfg_getControleLeitoras(ByRef p1 As Boolean, ByRef p2 As Boolean)
        Sub cfg_setCtrlAcessoEx(ByVal pGravacao As SGravacao, ByVal p1 As Boolean, ByVal p2 As Boolean, ByVal p3 As Boolean, ByVal p4 As Boolean, ByVal p5 As Boolean, ByVal p6 As Boolean)
        Sub cfg_getCtrlAcessoEx(ByRef pGravacao As SGravacao, ByRef p1 As Boolean, ByRef p2 As Boolean, ByRef p3 As Boolean, ByRef p4 As Boolean, ByRef p5 As Boolean, ByRef p6 As Boolean)
        Sub cfg_setEmpresas(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String)
        Sub cfg_getEmpresas(ByRef p1 As String, ByRef p2 As String, ByRef p3 As String, ByRef p4 As String, ByRef p5 As String)
        Sub cfg_setLeitores(ByVal p1 As SLeitor, ByVal p2 As SLeitor, ByVal p3 As SLeitor)
        Sub cfg_getLeitores(ByRef p1 As SLeitor, ByRef p2 As SLeitor, ByRef p3 As SLeitor)
        Sub cfg_setRevista(ByVal pTipo As STipoRevista, ByVal pPercentual As Byte)
        Sub cfg_getRevista(ByRef pTipo As STipoRevista, ByRef pPercentual As Byte)
        Sub cfg_setControleTempos(ByVal pProcessamentoOnline As Integer, ByVal pLatenciaOffline As Integer)
        Sub cfg_getControleTempos(ByRef pProcessamentoOnline As Integer, ByRef pLatenciaOffline As Integer)
        Sub cfg_getInfo(ByRef pVersao As String, ByRef pPlaca As String, ByRef pOrion As Boolean, ByRef pProtocolo As Boolean, ByRef pBiometria As String)
        Sub RecebeConfigDSP(ByVal pThread As Integer, ByRef pNivelSeguranca As Integer, ByRef pVelocidade As Integer, ByRef pSensibilidade As Integer, ByRef pQualidadeImagem As Integer, ByRef pCondicaoIluminacao As Boolean, ByRef pStatus As Boolean)
        Function EnviaConfigDSP(ByVal pThread As Integer, ByVal pNivelSeguranca As Integer, ByVal pVelocidade As Integer, ByVal pSensibilidade As Integer, ByVal pQualidadeImagem As Integer, ByVal pCondicaoIluminacao As Boolean) As Boolean
        Sub RecebeParticionamento(ByVal pThread As Integer, ByRef pFuncoes As Integer, ByRef pFeriados As Integer, ByRef pAcionamentos As Integer, ByRef pListaAcesso As Integer, ByRef pPeriodos As Integer, ByRef pHorarios As Integer, ByRef pMsgEspecifica As Integer, ByRef pRegistros As Integer)
        Function EnviaParticionamento(ByVal pThread As Integer, ByVal pFuncoes As Integer, ByVal pFeriados As Integer, ByVal pAcionamentos As Integer, ByVal pListaAcesso As Integer, ByVal pPeriodos As Integer, ByVal pHorarios As Integer, ByVal pMsgEspecifica As Integer, ByVal pRegistros As Integer) As Boolean
        Function SRFuncoes(ByVal pQuantidade As Integer) As Integer
        Function SRFeriados(ByVal pQuantidade As Integer) As Integer
        Function SRAcionamentos(ByVal pQuantidade As Integer) As Integer
        Function SRListaAcesso(ByVal pQuantidade As Integer) As Integer
        Function SRPeriodos(ByVal pQuantidade As Integer) As Integer
        Function SRHorariosEscalas(ByVal pHorarios As Integer, ByVal pPerHorario As Integer, ByVal pEscalas As Integer, ByVal pHorEscalas As Integer) As Integer
        Function SRMsgEspecifica(ByVal pQuantidade As Integer, ByVal pMatPorMsg As Integer) As Integer
        Sub RecebeMsgPadrao(ByVal pThread As Integer, ByRef pEstilo As SMsgEstilo, ByRef pEntradaEstilo As SMsgEstilo, ByRef pSaidaEstilo As SMsgEstilo, ByRef pPadrao1 As String, ByRef pPadrao2 As String, ByRef pEntrada1 As String, ByRef pEntrada2 As String, ByRef pSaida1 As String, ByRef pSaida2 As String, ByRef pTempoRelogio As Byte, ByRef pTempoEntrada As Byte, ByRef pTempoSaida As Byte, ByRef pAgendada As Boolean)
        Function EnviaMsgPadrao(ByVal pThread As Integer, ByVal pEstilo As SMsgEstilo, ByVal pEntradaEstilo As SMsgEstilo, ByVal pSaidaEstilo As SMsgEstilo, ByVal pPadrao1 As String, ByVal pPadrao2 As String, ByVal pEntrada1 As String, ByVal pEntrada2 As String, ByVal pSaida1 As String, ByVal pSaida2 As String, ByVal pTempoRelogio As Integer, ByVal pTempoEntrada As Byte, ByVal pTempoSaida As Byte) As Boolean
        Sub Add_MsgEspec(ByVal pThread As Integer, ByVal pEstilo As SMsgEstilo, ByVal pTempo As Integer, ByVal pLinha1 As String, ByVal pLinha2 As String, ByVal pMatricula As String, ByVal pData As Date, ByVal pSempre As Boolean)
        Function EnviaMsgsEspecificas(ByVal pThread As Integer) As Boolean
        Sub Add_ItemAcesso(ByVal pThread As Integer, ByVal pMatricula As String, ByVal pHorario As Byte, ByVal pEstado As SAcessoOffline, ByVal pValidadeInicio As Object, ByVal pValidadeFim As Object, ByVal pSenha As Boolean, ByVal pRele1 As Boolean, ByVal pRele2 As Boolean, ByVal pRele3 As Boolean, ByVal pSolteiro As Boolean, ByVal pMaster As Boolean, ByVal pAntigo As Boolean)
        Function EnviaListaAcesso(ByVal pThread As Integer) As Boolean
        Sub Add_Periodo(ByVal pThread As Integer, ByVal pHorario As Date, ByVal pTolerancia As Byte, ByVal pDomingo As Boolean, ByVal pSegunda As Boolean, ByVal pTerca As Boolean, ByVal pQuarta As Boolean, ByVal pQuinta As Boolean, ByVal pSexta As Boolean, ByVal pSabado As Boolean, ByVal pFeriado As Boolean)
        Function EnviaPeriodos(ByVal pThread As Integer) As Boolean
        Sub Add_Horario(ByVal pThread As Integer, ByVal pPeriodos As String, ByRef pHorario As Integer)
        Function EnviaHorarios(ByVal pThread As Integer) As Boolean
        Function Bio_UsuariosQuant(ByVal pThread As Integer) As Integer
        Function Bio_UsuariosQuantLivre(ByVal pThread As Integer) As Integer
        Function Bio_RecListaUsuarios(ByVal pThread As Integer) As Boolean
        Sub Bio_GetUsuario(ByVal pThread As Integer, ByRef pMatricula As String, ByRef pTemplate As String, ByRef pDedo As Byte, ByRef pMaster As Boolean)
        Function Bio_UsuarioExiste(ByVal pThread As Integer, ByVal pCodigo As String) As Boolean
        Function Bio_RecTemplate(ByVal pThread As Integer, ByVal pCodigo As String) As String
        Function Bio_EnvTemplate(ByVal pThread As Integer, ByVal pTemplate As String) As Boolean
        Function Bio_DelTemplate(ByVal pThread As Integer, ByVal pCodigo As String, ByVal pTodos As Boolean) As Boolean
        Function Bio_DelTemplateTodas(ByVal pThread As Integer) As Boolean
        Function Bio_GeraUserID(ByVal pTipo As SBiometria, ByVal pMatricula As String, ByVal pDedo As Byte, ByVal pMaster As Boolean) As String
        Sub Bio_DropTemplates()
        Function Bio_CarregaTemplate(ByVal pTemplate As String) As Boolean
        Function Bio_ProcuraTemplate(ByVal pMatricula As String, ByVal pTemplate As String) As String
    End Interface

    Public Class AlternativoClass
        Implements Alternativo
        Private Const VERSAO_KERNEL As String = "7.2.0.42"
        Private mUltimoErro As Integer = STKernel.ERR_OK
        
        ' No card can be added: no device answers here, so the kernel returns -1 and the thread error
        ' reports the failed connection.
        Private Function SemDispositivo() As Integer
            mUltimoErro = STKernel.ERR_INS_CONNECT
            Return -1
        End Function
        Public Event OnStatus(ByVal pThreadIndex As Integer, ByVal pDeviceID As Integer, ByVal pStatus As Integer) Implements Alternativo.OnStatus
        Public Function AdicionaCardTcpIp(ByVal pIP As String, ByVal pMascara As String, ByVal pPorta As Integer, ByVal pCatraca As Boolean, ByVal pModo As SModoComunicacao) As Integer Implements Alternativo.AdicionaCardTcpIp
            Return SemDispositivo()
        End Function
        Public Function AdicionaCardSerial(ByVal pEndereco As Byte, ByVal pPorta As String, ByVal pVelocidade As SVelocidade, ByVal pCatraca As Boolean, ByVal pModo As SModoComunicacao) As Integer Implements Alternativo.AdicionaCardSerial
            Return SemDispositivo()
        End Function
        Public Function AdicionaCardSerial485(ByVal pEndereco As Byte, ByVal pPorta As String, ByVal pVelocidade As SVelocidade, ByVal pCatraca As Boolean, ByVal pModo As SModoComunicacao) As Integer Implements Alternativo.AdicionaCardSerial485
            Return SemDispositivo()
        End Function
        Public Function AdicionaCardUsb(ByVal pCatraca As Boolean) As Integer Implements Alternativo.AdicionaCardUsb
            Return SemDispositivo()
        End Function
        Public Function AdicionaCardModem(ByVal pPorta As String, ByVal pTelefone As String, ByVal pCatraca As Boolean) As Integer Implements Alternativo.AdicionaCardModem
            Return SemDispositivo()
        End Function
        Public Function AdicionaCardGPRS(ByVal pCatraca As Boolean, ByVal pPorta As Integer, ByVal pModo As SModoComunicacao) As Integer Implements Alternativo.AdicionaCardGPRS
            Return SemDispositivo()
        End Function
        Public Function RemoveCard(ByVal pThread As Integer) As Boolean Implements Alternativo.RemoveCard
            Return False
        End Function
        Public Sub SetConectado(ByVal pThread As Integer, ByVal pConectado As Boolean) Implements Alternativo.SetConectado
        End Sub
        Public Sub SetICMPProtocol(ByVal pThread As Integer, ByVal pUsar As Boolean) Implements Alternativo.SetICMPProtocol
        End Sub
        Public Sub SetSincronizar(ByVal pThread As Integer, ByVal pSincronizar As Boolean) Implements Alternativo.SetSincronizar
        End Sub
        Public Sub SetConcentrador(ByVal pThread As Integer, ByVal pConcentrador As Boolean) Implements Alternativo.SetConcentrador
        End Sub
        Public Function Set485OffNumber(ByVal pThread As Integer, ByVal pNumero As Byte) As Boolean Implements Alternativo.Set485OffNumber
            Return False
        End Function
        Public Sub setGPRSResetTimeout(ByVal pThread As Integer, ByVal pTempo As Integer) Implements Alternativo.setGPRSResetTimeout
        End Sub
        Public Function USB_Remove() As Boolean Implements Alternativo.USB_Remove
            Return False
        End Function
        Public Function Versao() As String Implements Alternativo.Versao
            Return VERSAO_KERNEL
        End Function
        Public Function KernelLastError() As Integer Implements Alternativo.KernelLastError
            Return mUltimoErro
        End Function
        Public Function ThreadLastError(ByVal pThread As Integer) As Integer Implements Alternativo.ThreadLastError
            Return mUltimoErro
        End Function
        Public Function ErrorDescription(ByVal pErro As Integer) As String Implements Alternativo.ErrorDescription
            Return CType(pErro, STKernel).ToString()
        End Function
        Public Sub BeginLargeTransfer(ByVal pThread As Integer) Implements Alternativo.BeginLargeTransfer
        End Sub
        Public Sub EndLargeTransfer(ByVal pThread As Integer) Implements Alternativo.EndLargeTransfer
        End Sub
        Public Function ExistemRegistros(ByVal pThread As Integer) As Boolean Implements Alternativo.ExistemRegistros
            Return False
        End Function
        Public Function RecebeQtRegistros(ByVal pThread As Integer) As Integer Implements Alternativo.RecebeQtRegistros
            Return 0
        End Function
        Public Function RecebePacote(ByVal pThread As Integer) As Boolean Implements Alternativo.RecebePacote
            Return False
        End Function
        Public Function QuantRegsColetados(ByVal pThread As Integer) As Integer Implements Alternativo.QuantRegsColetados
            Return 0
        End Function
        Public Sub RegistroOff(ByVal pThread As Integer, ByRef pTagExtra As Byte, ByRef pTeclaFuncao As Byte, ByRef pMatricula As String, ByRef pData As Date, ByRef pFlag As SFlagRegistro, ByRef pSaida As Boolean, ByRef pAcesso As Boolean, ByRef pTemRegistros As Boolean, ByRef pLiberado As Boolean, ByRef pFonte As SFonteEntrada, ByRef pTipoNegado As STipoNegado) Implements Alternativo.RegistroOff
            pTemRegistros = False
        End Sub
        Public Sub RegistroOffExt(ByVal pThread As Integer, ByRef pTagExtra As Byte, ByRef pTeclaFuncao As Byte, ByRef pMatricula As String, ByRef pData As Date, ByRef pFlag As SFlagRegistro, ByRef pSaida As Boolean, ByRef pAcesso As Boolean, ByRef pFonte As SFonteEntrada, ByRef pTemRegistros As Boolean, ByRef pLiberado As Boolean, ByRef pTipoNegado As STipoNegado, ByRef pEmpresa As Byte, ByRef pMaster As Byte) Implements Alternativo.RegistroOffExt
            pTemRegistros = False
        End Sub
        Public Sub RegistroOn(ByVal pThread As Integer, ByRef pConfigGeral As Byte, ByRef pTeclado As Byte, ByRef pCredencial As String, ByRef pData As Date, ByRef pFlag As SFlagRegistro, ByRef pGiro As Boolean, ByRef pDigital As Boolean, ByRef pBiometria As Boolean, ByRef pCrcCfg As Boolean, ByRef pFonte As SFonteEntrada, ByRef pTipoNegado As STipoNegado) Implements Alternativo.RegistroOn
        End Sub
        Public Sub RegistroOnExt(ByVal pThread As Integer, ByRef pEquipamento As Byte, ByRef pTeclado As Byte, ByRef pCredencial As String, ByRef pData As Date, ByRef pFlag As SFlagRegistro, ByRef pGiro As Boolean, ByRef pDigital As Boolean, ByRef pFonte As SFonteEntrada, ByRef pBiometria As Boolean, ByRef pCrcCfg As Boolean, ByRef pTipoNegado As STipoNegado, ByRef pConfigGeral As Byte, ByRef pRele As Byte) Implements Alternativo.RegistroOnExt
        End Sub
        Public Sub RespostaOn(ByVal pThread As Integer, ByVal pResposta As SAcessoOnline, ByVal pMensagem As String, ByVal pTempo As Integer) Implements Alternativo.RespostaOn
        End Sub
        Public Sub RespostaOnB(ByVal pThread As Integer, ByVal pLiberado As Boolean, ByVal pConfigGeral As Byte, ByVal pRele1 As Boolean, ByVal pRele2 As Boolean, ByVal pRele3 As Boolean) Implements Alternativo.RespostaOnB
        End Sub
        Public Function ApagaUltimoPacote(ByVal pThread As Integer) As Boolean Implements Alternativo.ApagaUltimoPacote
            Return False
        End Function
        Public Function EnviaTipoCatraca(ByVal pThread As Integer, ByVal pStatus As SStatusGiro, ByVal pTempo As Integer) As Boolean Implements Alternativo.EnviaTipoCatraca
            Return False
        End Function
        Public Function EnviaDataHora(ByVal pThread As Integer, ByVal pData As Date) As Boolean Implements Alternativo.EnviaDataHora
            Return False
        End Function
        Public Function RecebeConfiguracao(ByVal pThread As Integer) As Boolean Implements Alternativo.RecebeConfiguracao
            Return False
        End Function
        Public Function EnviaConfiguracao(ByVal pThread As Integer) As Boolean Implements Alternativo.EnviaConfiguracao
            Return False
        End Function
        Public Sub cfg_setConfig(ByVal pModo As SModoComunicacao, ByVal pTeclado As STeclado, ByVal pNumDigitos As Byte, ByVal pNivelAcesso As Byte, ByVal pToques As Byte, ByVal pDigitosSel As String, ByVal pSenhaMenu As Boolean, ByVal pSenha As String, ByVal pCtrlAcesso As SCtrlAcesso) Implements Alternativo.cfg_setConfig
        End Sub
        Public Sub cfg_getConfig(ByRef pModo As SModoComunicacao, ByRef pTeclado As STeclado, ByRef pNumDigitos As Byte, ByRef pNivelAcesso As Byte, ByRef pToques As Byte, ByRef pDigitosSel As SDigitosSel, ByRef pSenhaMenu As Boolean, ByRef pSenha As String, ByRef pCtrlAcesso As SCtrlAcesso) Implements Alternativo.cfg_getConfig
        End Sub
        Public Sub cfg_setReles(ByVal pIndice As Integer, ByVal pStatus As SReleStatus, ByVal pTipo As SReleNANF, ByVal pTempo As Byte) Implements Alternativo.cfg_setReles
        End Sub
        Public Sub cfg_getReles(ByVal pIndice As Integer, ByRef pStatus As SReleStatus, ByRef pTipo As SReleNANF, ByRef pTempo As Byte) Implements Alternativo.cfg_getReles
        End Sub
        Public Sub cfg_setSensores(ByVal pIndice As Integer, ByVal pHabilitado As Boolean, ByVal pPorta As Boolean, ByVal pBotao As Boolean, ByVal pRele1 As Boolean, ByVal pRele2 As Boolean, ByVal pRele3 As Boolean, ByVal pRele4 As Boolean, ByVal pRele5 As Boolean) Implements Alternativo.cfg_setSensores
        End Sub
        Public Sub cfg_getSensores(ByVal pIndice As Integer, ByRef pHabilitado As Boolean, ByRef pPorta As Boolean, ByRef pBotao As Boolean, ByRef pRele1 As Boolean, ByRef pRele2 As Boolean, ByRef pRele3 As Boolean, ByRef pRele4 As Boolean, ByRef pRele5 As Boolean) Implements Alternativo.cfg_getSensores
        End Sub
        Public Sub cfg_setAntiPassBack(ByVal pHabilitado As Boolean, ByVal pEntradaSaida As Boolean, ByVal pTempo As Byte) Implements Alternativo.cfg_setAntiPassBack
        End Sub
        Public Sub cfg_getAntiPassBack(ByRef pHabilitado As Boolean, ByRef pEntradaSaida As Boolean, ByRef pTempo As Byte) Implements Alternativo.cfg_getAntiPassBack
        End Sub
        Public Sub cfg_setCodigoBarras(ByVal p1 As Boolean, ByVal p2 As Boolean, ByVal p3 As Boolean, ByVal p4 As Boolean, ByVal p5 As Boolean, ByVal p6 As Boolean) Implements Alternativo.cfg_setCodigoBarras
        End Sub
        Public Sub cfg_getCodigoBarras(ByRef p1 As Boolean, ByRef p2 As Boolean, ByRef p3 As Boolean, ByRef p4 As Boolean, ByRef p5 As Boolean, ByRef p6 As Boolean) Implements Alternativo.cfg_getCodigoBarras
        End Sub
        Public Sub cfg_setControles(ByVal p1 As Boolean, ByVal p2 As Boolean, ByVal p3 As Boolean, ByVal p4 As Boolean, ByVal p5 As Boolean, ByVal p6 As Boolean, ByVal p7 As Boolean, ByVal pAutoOn As SAutoOn) Implements Alternativo.cfg_setControles
        End Sub
        Public Sub cfg_getControles(ByRef p1 As Boolean, ByRef p2 As Boolean, ByRef p3 As Boolean, ByRef p4 As Boolean, ByRef p5 As Boolean, ByRef p6 As Boolean, ByRef p7 As Boolean, ByRef pAutoOn As SAutoOn) Implements Alternativo.cfg_getControles
        End Sub
        Public Sub cfg_setControleLeitoras(ByVal p1 As Boolean, ByVal p2 As Boolean) Implements Alternativo.cfg_setControleLeitoras
        End Sub
        Public Sub cfg_getControleLeitoras(ByRef p1 As Boolean, ByRef p2 As Boolean) Implements Alternativo.cfg_getControleLeitoras
        End Sub
        Public Sub cfg_setCtrlAcessoEx(ByVal pGravacao As SGravacao, ByVal p1 As Boolean, ByVal p2 As Boolean, ByVal p3 As Boolean, ByVal p4 As Boolean, ByVal p5 As Boolean, ByVal p6 As Boolean) Implements Alternativo.cfg_setCtrlAcessoEx
        End Sub
        Public Sub cfg_getCtrlAcessoEx(ByRef pGravacao As SGravacao, ByRef p1 As Boolean, ByRef p2 As Boolean, ByRef p3 As Boolean, ByRef p4 As Boolean, ByRef p5 As Boolean, ByRef p6 As Boolean) Implements Alternativo.cfg_getCtrlAcessoEx
        End Sub
        Public Sub cfg_setEmpresas(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String) Implements Alternativo.cfg_setEmpresas
        End Sub
        Public Sub cfg_getEmpresas(ByRef p1 As String, ByRef p2 As String, ByRef p3 As String, ByRef p4 As String, ByRef p5 As String) Implements Alternativo.cfg_getEmpresas
        End Sub
        Public Sub cfg_setLeitores(ByVal p1 As SLeitor, ByVal p2 As SLeitor, ByVal p3 As SLeitor) Implements Alternativo.cfg_setLeitores
        End Sub
        Public Sub cfg_getLeitores(ByRef p1 As SLeitor, ByRef p2 As SLeitor, ByRef p3 As SLeitor) Implements Alternativo.cfg_getLeitores
        End Sub
        Public Sub cfg_setRevista(ByVal pTipo As STipoRevista, ByVal pPercentual As Byte) Implements Alternativo.cfg_setRevista
        End Sub
        Public Sub cfg_getRevista(ByRef pTipo As STipoRevista, ByRef pPercentual As Byte) Implements Alternativo.cfg_getRevista
        End Sub
        Public Sub cfg_setControleTempos(ByVal pProcessamentoOnline As Integer, ByVal pLatenciaOffline As Integer) Implements Alternativo.cfg_setControleTempos
        End Sub
        Public Sub cfg_getControleTempos(ByRef pProcessamentoOnline As Integer, ByRef pLatenciaOffline As Integer) Implements Alternativo.cfg_getControleTempos
        End Sub
        Public Sub cfg_getInfo(ByRef pVersao As String, ByRef pPlaca As String, ByRef pOrion As Boolean, ByRef pProtocolo As Boolean, ByRef pBiometria As String) Implements Alternativo.cfg_getInfo
        End Sub
        Public Sub RecebeConfigDSP(ByVal pThread As Integer, ByRef pNivelSeguranca As Integer, ByRef pVelocidade As Integer, ByRef pSensibilidade As Integer, ByRef pQualidadeImagem As Integer, ByRef pCondicaoIluminacao As Boolean, ByRef pStatus As Boolean) Implements Alternativo.RecebeConfigDSP
            pStatus = False
        End Sub
        Public Function EnviaConfigDSP(ByVal pThread As Integer, ByVal pNivelSeguranca As Integer, ByVal pVelocidade As Integer, ByVal pSensibilidade As Integer, ByVal pQualidadeImagem As Integer, ByVal pCondicaoIluminacao As Boolean) As Boolean Implements Alternativo.EnviaConfigDSP
            Return False
        End Function
        Public Sub RecebeParticionamento(ByVal pThread As Integer, ByRef pFuncoes As Integer, ByRef pFeriados As Integer, ByRef pAcionamentos As Integer, ByRef pListaAcesso As Integer, ByRef pPeriodos As Integer, ByRef pHorarios As Integer, ByRef pMsgEspecifica As Integer, ByRef pRegistros As Integer) Implements Alternativo.RecebeParticionamento
        End Sub
        Public Function EnviaParticionamento(ByVal pThread As Integer, ByVal pFuncoes As Integer, ByVal pFeriados As Integer, ByVal pAcionamentos As Integer, ByVal pListaAcesso As Integer, ByVal pPeriodos As Integer, ByVal pHorarios As Integer, ByVal pMsgEspecifica As Integer, ByVal pRegistros As Integer) As Boolean Implements Alternativo.EnviaParticionamento
            Return False
        End Function
        Public Function SRFuncoes(ByVal pQuantidade As Integer) As Integer Implements Alternativo.SRFuncoes
            Return 0
        End Function
        Public Function SRFeriados(ByVal pQuantidade As Integer) As Integer Implements Alternativo.SRFeriados
            Return 0
        End Function
        Public Function SRAcionamentos(ByVal pQuantidade As Integer) As Integer Implements Alternativo.SRAcionamentos
            Return 0
        End Function
        Public Function SRListaAcesso(ByVal pQuantidade As Integer) As Integer Implements Alternativo.SRListaAcesso
            Return 0
        End Function
        Public Function SRPeriodos(ByVal pQuantidade As Integer) As Integer Implements Alternativo.SRPeriodos
            Return 0
        End Function
        Public Function SRHorariosEscalas(ByVal pHorarios As Integer, ByVal pPerHorario As Integer, ByVal pEscalas As Integer, ByVal pHorEscalas As Integer) As Integer Implements Alternativo.SRHorariosEscalas
            Return 0
        End Function
        Public Function SRMsgEspecifica(ByVal pQuantidade As Integer, ByVal pMatPorMsg As Integer) As Integer Implements Alternativo.SRMsgEspecifica
            Return 0
        End Function
        Public Sub RecebeMsgPadrao(ByVal pThread As Integer, ByRef pEstilo As SMsgEstilo, ByRef pEntradaEstilo As SMsgEstilo, ByRef pSaidaEstilo As SMsgEstilo, ByRef pPadrao1 As String, ByRef pPadrao2 As String, ByRef pEntrada1 As String, ByRef pEntrada2 As String, ByRef pSaida1 As String, ByRef pSaida2 As String, ByRef pTempoRelogio As Byte, ByRef pTempoEntrada As Byte, ByRef pTempoSaida As Byte, ByRef pAgendada As Boolean) Implements Alternativo.RecebeMsgPadrao
        End Sub
        Public Function EnviaMsgPadrao(ByVal pThread As Integer, ByVal pEstilo As SMsgEstilo, ByVal pEntradaEstilo As SMsgEstilo, ByVal pSaidaEstilo As SMsgEstilo, ByVal pPadrao1 As String, ByVal pPadrao2 As String, ByVal pEntrada1 As String, ByVal pEntrada2 As String, ByVal pSaida1 As String, ByVal pSaida2 As String, ByVal pTempoRelogio As Integer, ByVal pTempoEntrada As Byte, ByVal pTempoSaida As Byte) As Boolean Implements Alternativo.EnviaMsgPadrao
            Return False
        End Function
        Public Sub Add_MsgEspec(ByVal pThread As Integer, ByVal pEstilo As SMsgEstilo, ByVal pTempo As Integer, ByVal pLinha1 As String, ByVal pLinha2 As String, ByVal pMatricula As String, ByVal pData As Date, ByVal pSempre As Boolean) Implements Alternativo.Add_MsgEspec
        End Sub
        Public Function EnviaMsgsEspecificas(ByVal pThread As Integer) As Boolean Implements Alternativo.EnviaMsgsEspecificas
            Return False
        End Function
        Public Sub Add_ItemAcesso(ByVal pThread As Integer, ByVal pMatricula As String, ByVal pHorario As Byte, ByVal pEstado As SAcessoOffline, ByVal pValidadeInicio As Object, ByVal pValidadeFim As Object, ByVal pSenha As Boolean, ByVal pRele1 As Boolean, ByVal pRele2 As Boolean, ByVal pRele3 As Boolean, ByVal pSolteiro As Boolean, ByVal pMaster As Boolean, ByVal pAntigo As Boolean) Implements Alternativo.Add_ItemAcesso
        End Sub
        Public Function EnviaListaAcesso(ByVal pThread As Integer) As Boolean Implements Alternativo.EnviaListaAcesso
            Return False
        End Function
        Public Sub Add_Periodo(ByVal pThread As Integer, ByVal pHorario As Date, ByVal pTolerancia As Byte, ByVal pDomingo As Boolean, ByVal pSegunda As Boolean, ByVal pTerca As Boolean, ByVal pQuarta As Boolean, ByVal pQuinta As Boolean, ByVal pSexta As Boolean, ByVal pSabado As Boolean, ByVal pFeriado As Boolean) Implements Alternativo.Add_Periodo
        End Sub
        Public Function EnviaPeriodos(ByVal pThread As Integer) As Boolean Implements Alternativo.EnviaPeriodos
            Return False
        End Function
        Public Sub Add_Horario(ByVal pThread As Integer, ByVal pPeriodos As String, ByRef pHorario As Integer) Implements Alternativo.Add_Horario
        End Sub
        Public Function EnviaHorarios(ByVal pThread As Integer) As Boolean Implements Alternativo.EnviaHorarios
            Return False
        End Function
        Public Function Bio_UsuariosQuant(ByVal pThread As Integer) As Integer Implements Alternativo.Bio_UsuariosQuant
            Return 0
        End Function
        Public Function Bio_UsuariosQuantLivre(ByVal pThread As Integer) As Integer Implements Alternativo.Bio_UsuariosQuantLivre
            Return 0
        End Function
        Public Function Bio_RecListaUsuarios(ByVal pThread As Integer) As Boolean Implements Alternativo.Bio_RecListaUsuarios
            Return False
        End Function
        Public Sub Bio_GetUsuario(ByVal pThread As Integer, ByRef pMatricula As String, ByRef pTemplate As String, ByRef pDedo As Byte, ByRef pMaster As Boolean) Implements Alternativo.Bio_GetUsuario
            pMatricula = ""
        End Sub
        Public Function Bio_UsuarioExiste(ByVal pThread As Integer, ByVal pCodigo As String) As Boolean Implements Alternativo.Bio_UsuarioExiste
            Return False
        End Function
        Public Function Bio_RecTemplate(ByVal pThread As Integer, ByVal pCodigo As String) As String Implements Alternativo.Bio_RecTemplate
            Return ""
        End Function
        Public Function Bio_EnvTemplate(ByVal pThread As Integer, ByVal pTemplate As String) As Boolean Implements Alternativo.Bio_EnvTemplate
            Return False
        End Function
        Public Function Bio_DelTemplate(ByVal pThread As Integer, ByVal pCodigo As String, ByVal pTodos As Boolean) As Boolean Implements Alternativo.Bio_DelTemplate
            Return False
        End Function
        Public Function Bio_DelTemplateTodas(ByVal pThread As Integer) As Boolean Implements Alternativo.Bio_DelTemplateTodas
            Return False
        End Function
        Public Function Bio_GeraUserID(ByVal pTipo As SBiometria, ByVal pMatricula As String, ByVal pDedo As Byte, ByVal pMaster As Boolean) As String Implements Alternativo.Bio_GeraUserID
            Return ""
        End Function
        Public Sub Bio_DropTemplates() Implements Alternativo.Bio_DropTemplates
        End Sub
        Public Function Bio_CarregaTemplate(ByVal pTemplate As String) As Boolean Implements Alternativo.Bio_CarregaTemplate
            Return False
        End Function
        Public Function Bio_ProcuraTemplate(ByVal pMatricula As String, ByVal pTemplate As String) As String Implements Alternativo.Bio_ProcuraTemplate
            Return ""
        End Function
    End Class

    Public Interface Hamster
        Function SetUser(ByVal pTemplate As String, ByVal pUsuario As String, ByVal pMaster As Boolean) As String
    End Interface

    Public Class HamsterClass
        Implements Hamster
        Public Function SetUser(ByVal pTemplate As String, ByVal pUsuario As String, ByVal pMaster As Boolean) As String Implements Hamster.SetUser
            Return ""
        End Function
    End Class

End Namespace
