' Talks to an access-control device through the Kernel7x COM component and to a fingerprint
' scanner. It reads offline records, reads and writes the device configuration, standard and
' specific messages and memory partitioning, and sends people, schedules and fingerprint
' templates. Most device operations follow one path: Conectar creates the kernel, reparses the
' stored configuration string into stuC7X and registers a card thread whose index lives in
' H7xThread; AguardaSincronia then waits for the GPRS status event; the kernel calls run, bulk
' ones between BeginLargeTransfer and EndLargeTransfer; and Desconectar removes the card except on
' GPRS. When ComunicandoServidor is True the caller owns the connection, and those methods skip
' Conectar, AguardaSincronia and Desconectar. Results come back in a stuRESPOSTA_OFFLINE, whose
' kernel messages come from RetornaErro. The first kernel error is cached in _Ultimo_Erro_Kernel,
' and ContinuarTentando drives the GPRS retries.
Imports Galnelia.Comum.Equipamentos
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms

Partial Public Class Henry7x
    Implements IEquipamentoOffline
    Implements IDisposable
    ''' <summary>
    ''' Scanner handle that CancelaCapturaContinua and Dispose test before acting; capture is
    ''' aborted, and the manager uninitialised in Dispose, only when this field is set.
    ''' </summary>
    Private mHamSuprema As Suprema.UFScanner
    ''' <summary>
    ''' Scanner manager created on demand by VerificaTemplateSuprema and
    ''' CapturaScannerSupremaContinuo. VerificaTemplateSuprema sets it back to Nothing after every
    ''' check, while continuous capture leaves it initialised for the worker thread it starts.
    ''' </summary>
    Private manSuprema As Suprema.UFScannerManager
    ''' <summary>
    ''' Template matcher used only by VerificaTemplateSuprema, created there when absent and dropped
    ''' at the end of each call.
    ''' </summary>
    Private mMatcher As Suprema.UFMatcher

    Public Const UF_TEMPLATE_SIZE As Integer = 384

    'Usado no evento que chama o recebimento de registros
    Public Event Mensagem As IEquipamentoOffline.MensagemEventHandler Implements IEquipamentoOffline.Mensagem

    'Evento usado quando scanner retorna sucesso ao capturar digital
    Public Event TemplateInserida(ByVal DadosTemplate As ScannersDigitais.TemplateScanner)

    ''' <summary>
    ''' Kernel object that carries all device traffic. It is declared WithEvents so that
    ''' mKernel_OnStatus receives its status callbacks. It is created by CriaKernel or injected by
    ''' UsarKernelInstanciado, and Conectar sets it to Nothing when the loaded DLL reports an
    ''' unexpected version.
    ''' </summary>
    Private WithEvents mKernel As Kernel7x.Alternativo

    ''' <summary>
    ''' Index of the kernel card thread for the current link, passed to every kernel call. -1 means
    ''' no card is registered; the constructor, Desconectar and a timed-out AguardaSincronia all
    ''' leave it at -1.
    ''' </summary>
    Public H7xThread As Integer

    'Configurações referentes ao equipamento existente
    Private stuC7X As ConfigHenry7x
    'Dados do equipamento
    Private stuEQUIP As stuEQUIPAMENTO
    ''' <summary>
    ''' Records gathered by RecebeRegistrosOffline. They accumulate across calls until
    ''' ApagaListaDadosOffline clears the list.
    ''' </summary>
    Private ListaDadosOffline As List(Of stuDADOSOFFLINE)
    ''' <summary>
    ''' Set by UsarKernelInstanciado so that Dispose neither disconnects nor releases a kernel this
    ''' instance did not create.
    ''' </summary>
    Private usou_ja_instanciado As Boolean
    'Identifica que foi aberta uma versão antiga do drive
    Private versao_incorreta As Boolean

    ''' <summary>
    ''' Extra attempts ContinuarTentando grants per kernel call on GPRS links. Together with the
    ''' first call, a persistent error leads to six calls at most.
    ''' </summary>
    Private Const N_TENTATIVAS As Integer = 5
    'Erro enviado pelo kernel durante captura de digital
    Public Const CARD7X_ERRO_BIO_KEY_OVERLIMIT = 601

    ''' <summary>
    ''' Session used for translations, configuration reads, error logging and database queries
    ''' throughout the class.
    ''' </summary>
    Private minhaSESSAO As Sessao

    'Identifica critério de finalização da operação de leitura contínua
    Private mCancelar_Leitura_Continua As Boolean
    ''' <summary>
    ''' Worker thread started by CapturaScannerSupremaContinuo when a scanner is available.
    ''' </summary>
    Private trdCAPTURA_CONTINUA As Thread
    'Indica uma sincronia com gprs ocorreu com sucesso
    Public Event SincroniaGPRS(sincronizado As Boolean)
    ''' <summary>
    ''' True while the GPRS link reports ssConnected. mKernel_OnStatus writes it from the kernel
    ''' callback, AguardaSincronia polls it and Desconectar clears it when the card is removed.
    ''' </summary>
    Private _sincronizado As Boolean
    'Informa como esta o estado da comunicação com o servidor
    Public Property ComunicandoServidor As Boolean
    ''' <summary>
    ''' Cancel request raised by AbortarOperacao and cleared by Conectar. The configuration,
    ''' message, Bio-S and partition methods test it between kernel steps, and AguardaSincronia
    ''' stops waiting when it is set.
    ''' </summary>
    Private _cancelar_op As Boolean
    ''' <summary>
    ''' Retry counter consumed by ContinuarTentando. Every retry loop resets it to zero first, so
    ''' each kernel call gets its own retry budget.
    ''' </summary>
    Private tentativas_gprs As Integer
    ''' <summary>
    ''' First non-zero kernel error since the last reset. Conectar and every retry loop set it to
    ''' zero before an attempt so that RetornaUltimoErro asks the kernel again.
    ''' </summary>
    Private _Ultimo_Erro_Kernel As Integer

    ''' <summary>
    ''' Only stores the session and empty state; the kernel is created lazily by CriaKernel.
    ''' H7xThread starts at -1 so that Desconectar does nothing before the first connection.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        MyBase.New()
        manSuprema = Nothing
        H7xThread = -1
        ListaDadosOffline = New List(Of stuDADOSOFFLINE)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Asks the kernel's ThreadLastError only while nothing is cached. The first failure of an
    ''' operation therefore survives later calls that report other codes. A zero answer leaves the
    ''' cache at zero, so the next call asks the kernel again.
    ''' </summary>
    Public Function RetornaUltimoErro() As Integer
        If _Ultimo_Erro_Kernel = 0 Then
            Dim erro As Integer = mKernel.ThreadLastError(H7xThread)
            If erro <> 0 Then
                _Ultimo_Erro_Kernel = erro
            End If
        End If
        Return _Ultimo_Erro_Kernel
    End Function

    ''' <summary>
    ''' Only raises the flag. The running operation notices it at its next check, and it stays
    ''' raised until the next Conectar clears it.
    ''' </summary>
    Public Sub AbortarOperacao()
        _cancelar_op = True
    End Sub

#Region "Funções de conversão da configuração"

    'Configurações dos relés das controladoras
    Public Structure Config7xControladora
        ''' <summary>
        ''' Stored by RetornaString as three backslash-separated decimal bytes, e.g. "1\0\2".
        ''' </summary>
        Public Rele1 As Byte
        Public Rele2 As Byte
        Public Rele3 As Byte
    End Structure

    ''' <summary>
    ''' Parses "r1\r2\r3" into bytes, e.g. "1\0\2" gives Rele1 = 1, Rele2 = 0 and Rele3 = 2.
    ''' Nothing, DBNull or an empty string give the all-zero structure. There is no Try here, so
    ''' fewer than three fields or a value outside 0..255 throws to the caller.
    ''' </summary>
    Public Function RetornaConfig7xControladora(ByVal Config As Object) As Config7xControladora
        Dim C7X As Config7xControladora
        C7X = Nothing
        If IsNothing(Config) Then
            Return C7X
        End If
        If IsDBNull(Config) Then
            Return C7X
        End If
        If Config.ToString.Length = 0 Then
            Return C7X
        End If

        Dim VetorConfig() As String
        VetorConfig = Config.ToString.Split(CChar("\"))
        C7X.Rele1 = CByte(VetorConfig(0))
        C7X.Rele2 = CByte(VetorConfig(1))
        C7X.Rele3 = CByte(VetorConfig(2))

        Return C7X
    End Function

    ''' <summary>
    ''' Inverse of RetornaConfig7xControladora, so a structure written here parses back to the same
    ''' three bytes.
    ''' </summary>
    Public Function RetornaString(ByVal stuCONFIG As Config7xControladora) As String
        Return String.Join("\",
                            CStr(stuCONFIG.Rele1),
                            CStr(stuCONFIG.Rele2),
                            CStr(stuCONFIG.Rele3)
                            )
    End Function

    'Configurações de um dado nível de acesso
    Public Structure Config7xPessoa
        ''' <summary>
        ''' Per-person relay flags read from the pessoas.h7x_configs column in EnviarPessoasHorarios
        ''' and passed to Add_ItemAcesso.
        ''' </summary>
        Public Rele1 As Boolean
        Public Rele2 As Boolean
        Public Rele3 As Boolean
    End Structure

    ''' <summary>
    ''' Same layout as the controller version but converted with CBool, so the "True"/"False" text
    ''' written by RetornaString reads back. Numeric text such as "0" or "-1" is accepted too.
    ''' Nothing, DBNull or an empty string give all three flags False.
    ''' </summary>
    Public Function RetornaConfig7xPessoa(ByVal Config As Object) As Config7xPessoa
        Dim C7X As Config7xPessoa
        C7X = Nothing
        If IsNothing(Config) Then
            Return C7X
        End If
        If IsDBNull(Config) Then
            Return C7X
        End If
        If Config.ToString.Length = 0 Then
            Return C7X
        End If

        Dim VetorConfig() As String
        VetorConfig = Config.ToString.Split(CChar("\"))
        C7X.Rele1 = CBool(VetorConfig(0))
        C7X.Rele2 = CBool(VetorConfig(1))
        C7X.Rele3 = CBool(VetorConfig(2))

        Return C7X
    End Function

    ''' <summary>
    ''' Booleans are written as "True"/"False", e.g. (True, False, True) becomes "True\False\True",
    ''' which RetornaConfig7xPessoa reads back.
    ''' </summary>
    Public Function RetornaString(ByVal stuCONFIG As Config7xPessoa) As String
        Return String.Join("\",
                            CStr(stuCONFIG.Rele1),
                            CStr(stuCONFIG.Rele2),
                            CStr(stuCONFIG.Rele3)
                            )
    End Function

    'Adiciona um modo de comunicação extra para o equipamento
    Public Enum ModoCom7x
        ''' <summary>
        ''' Kept as its number in field 0 of the configuration string. EnviaConfiguracoes translates
        ''' it to SModoComunicacao and RecebeConfiguracoes translates it back, one case per value.
        ''' </summary>
        Offline = 0
        Online = 1
        OnOff = 2
        OnOffCtrl = 3
    End Enum

    'Opções disponíveis para gravação de registros
    Public Enum ModoGravacao7x
        ''' <summary>
        ''' Kept as its number in field 54. It maps one to one onto SGravacao in both directions.
        ''' </summary>
        GravarTodos = 0
        GravarBloqueados = 1
        GravarLiberados = 2
        NaoGravar = 3
    End Enum

    'Configuração de reset da rede GPRS
    Public Enum ResetConexaoGPRS7x
        ''' <summary>
        ''' Kept in field 78. Conectar hands it to setGPRSResetTimeout only for GPRS links.
        ''' </summary>
        r10minutos = 0
        r30minutos = 1
        r1hora = 2
        r6horas = 3
        r12horas = 4
        r24horas = 5
    End Enum

    'Opções de controle de acesso do equipamento
    Public Enum ControleAcesso7x
        ''' <summary>
        ''' Kept in field 36. It maps one to one onto SCtrlAcesso in EnviaConfiguracoes and
        ''' RecebeConfiguracoes.
        ''' </summary>
        LivreparaTodos = 0
        Livreparanãocadastrados = 1
        Bloquearnãocadastrados = 2
    End Enum

    'Configurações para o equipamento do tipo Cartucho
    Public Structure ConfigHenry7x
        ''' <summary>
        ''' Local model of the device settings. Its string form is positional, with the field order
        ''' fixed by RetornaConfigEquipamento and RetornaString. A new member must therefore be
        ''' added at the same index in both, and read behind a length check, so that stored strings
        ''' with fewer fields still parse.
        ''' </summary>
        Public ModoComunicacao As ModoCom7x
        Public Serial485 As Boolean
        Public PortaTCPIP As Integer
        Public Digitos As Integer
        Public DigitosAutomaticos As Boolean
        Public Selecionados As String
        Public LetrasCrachas As Boolean
        Public PadraoD As Boolean
        Public PadraoT As Boolean
        Public EntradaViaTeclado As Integer
        Public Rele1Acionamento As Integer
        Public Rele1NA As Boolean
        Public Rele1Tempo As Integer
        Public Rele2Acionamento As Integer
        Public Rele2NA As Boolean
        Public Rele2Tempo As Integer
        Public Rele3Acionamento As Integer
        Public Rele3NA As Boolean
        Public Rele3Tempo As Integer
        Public Rele4Acionamento As Integer
        Public Rele4NA As Boolean
        Public Rele4Tempo As Integer
        Public Rele5Acionamento As Integer
        Public Rele5NA As Boolean
        Public Rele5Tempo As Integer
        Public Sensor1Ativar As Boolean
        Public Sensor1Porta As Boolean
        Public Sensor1Reles As String
        Public Sensor2Ativar As Boolean
        Public Sensor2Porta As Boolean
        Public Sensor2Reles As String
        Public Leitor1 As Integer
        Public Leitor2 As Integer
        Public Leitor3 As Integer
        Public RevistaTipo As Integer
        Public RevistaPercentual As Integer
        Public ControleAcesso As ControleAcesso7x
        Public Master As Boolean
        Public Senha As String
        Public OcultarDigitos As Boolean
        Public Sinalizar50 As Boolean
        Public CatracaInvertida As Boolean
        Public CatracaDuploAc As Boolean
        Public BiometriaOnline As Boolean
        Public Digitais1p1 As Boolean
        Public LeitorasNDigitais As Boolean
        Public Visitantes As Boolean
        Public Funcoes As Boolean
        Public LiberarAmbos As Boolean
        Public TratarPeriodoBloqueio As Boolean
        Public AutoOn As Integer
        Public AntiPassBack As Boolean
        Public AntiModoEntSai As Boolean
        Public AntiTempoBloqueio As Integer
        Public ModoGravacao As ModoGravacao7x
        Public HibernarTempo As Integer
        Public MSGPadraoEstilo As Integer
        Public MSGPadraoLinha1 As String
        Public MSGPadraoLinha2 As String
        Public MSGEntradaEstilo As Integer
        Public MSGEntradaLinha1 As String
        Public MSGEntradaLinha2 As String
        Public MSGEntradaTempo As Integer
        Public MSGSaidaEstilo As Integer
        Public MSGSaidaLinha1 As String
        Public MSGSaidaLinha2 As String
        Public MSGSaidaTempo As Integer
        Public DesativarICMP As Boolean
        Public AmbosLadosExcetoVisitantes As Boolean
        Public AmbosLadosLeitoras As Boolean
        Public ProcessoPortaAbertaID As Integer
        Public ProcessoPortaArrombadaID As Integer
        Public ProcessoBotoeiraID As Integer
        Public ProcessoPortaForcadaID As Integer
        Public TimeoutProcessamento As Integer
        Public LatenciaOffline As Integer
        Public SomAoDigitar As Boolean
        Public GPRSTimeoutSincronizacao As Integer
        Public GPRSResetConexao As ResetConexaoGPRS7x
    End Structure

    ''' <summary>
    ''' Splits the stored text on backslashes and assigns each field by its index. Defaults are set
    ''' first so that a Nothing or empty string, or one that breaks partway through, still yields a
    ''' usable structure.
    ''' </summary>
    Public Function RetornaConfigEquipamento(ByVal Config As String) As ConfigHenry7x
        Dim stuC7XCFG As ConfigHenry7x

        stuC7XCFG = Nothing

        ' ModoComunicação, Serial485, Ping, PortaTCPIP, Digitos, DigitosAutomaticos, Selecionados, PadraoD, PadraoT, Teclado, Rele1.Acionamento, 
        ' Rele1.NA, Rele1.Tempo, Rele2.Acionamento, Rele2.NA, Rele2.Tempo, Rele3.Acionamento, Rele3.NA, Rele3.Tempo, Rele4.Acionamento, 
        ' Rele4.NA, Rele4.Tempo, Rele5.Acionamento, Rele5.NA, Rele5.Tempo, Sensor1.Ativar, Sensor1.Porta, Sensor1.Reles, Sensor2.Ativar,
        ' Sensor2.Porta, Sensor2.Reles, Leitor1, Leitor2, Leitor3, Revista.Tipo, Revista.Percentual, CtrlAcesso, Master, Senha, Ocultardigitos
        ' Sinalizar50, CatracaInvertida, CatracaDupla

        'Inicializa as propriedades com valores padrões
        stuC7XCFG.ModoComunicacao = ModoCom7x.Offline
        ' Defaults for any field the string does not supply. For example, an empty Config gives
        ' TCP port 3000, 8 digits, keyboard mode 2, GravarLiberados, offline latency 1 and
        ' timeouts of 10.
        stuC7XCFG.PortaTCPIP = 3000
        stuC7XCFG.Digitos = 8
        stuC7XCFG.Selecionados = ""
        stuC7XCFG.EntradaViaTeclado = 2
        stuC7XCFG.Sensor1Reles = ""
        stuC7XCFG.Sensor2Reles = ""
        stuC7XCFG.Leitor1 = 1
        stuC7XCFG.Leitor3 = 1
        stuC7XCFG.ControleAcesso = ControleAcesso7x.LivreparaTodos
        stuC7XCFG.Senha = ""
        stuC7XCFG.ModoGravacao = ModoGravacao7x.GravarLiberados
        stuC7XCFG.MSGPadraoLinha1 = ""
        stuC7XCFG.MSGPadraoLinha2 = ""
        stuC7XCFG.MSGEntradaLinha1 = ""
        stuC7XCFG.MSGEntradaLinha2 = ""
        stuC7XCFG.MSGSaidaLinha1 = ""
        stuC7XCFG.MSGSaidaLinha2 = ""
        stuC7XCFG.LatenciaOffline = 1
        stuC7XCFG.TimeoutProcessamento = 10
        stuC7XCFG.GPRSTimeoutSincronizacao = 10

        ' Nothing and empty strings return the defaults without logging anything.
        If IsNothing(Config) Then
            Return stuC7XCFG
        End If
        If Config.Length = 0 Then
            Return stuC7XCFG
        End If

        ' A conversion or index error is logged, and the structure is returned as far as it was
        ' filled. If field 12 is not numeric, fields 0 to 11 keep their parsed values and
        ' everything after keeps its default.
        Try
            Dim VetorConfig() As String
            ' Free-text fields such as Selecionados, Senha or the message lines cannot contain a
            ' backslash, because one would shift every later index.
            VetorConfig = Config.Split(CChar("\"))
            ' CType from numeric text selects the enum member with that value, e.g. "2" gives
            ' OnOff.
            stuC7XCFG.ModoComunicacao = CType(VetorConfig(0), ModoCom7x)
            stuC7XCFG.Serial485 = CBool(VetorConfig(1))
            stuC7XCFG.PortaTCPIP = CInt(VetorConfig(2))
            stuC7XCFG.Digitos = CInt(VetorConfig(3))
            stuC7XCFG.DigitosAutomaticos = CBool(VetorConfig(4))
            stuC7XCFG.Selecionados = VetorConfig(5)
            stuC7XCFG.LetrasCrachas = CBool(VetorConfig(6))
            stuC7XCFG.PadraoD = CBool(VetorConfig(7))
            stuC7XCFG.PadraoT = CBool(VetorConfig(8))
            stuC7XCFG.EntradaViaTeclado = CInt(VetorConfig(9))
            stuC7XCFG.Rele1Acionamento = CInt(VetorConfig(10))
            stuC7XCFG.Rele1NA = CBool(VetorConfig(11))
            stuC7XCFG.Rele1Tempo = CInt(VetorConfig(12))
            stuC7XCFG.Rele2Acionamento = CInt(VetorConfig(13))
            stuC7XCFG.Rele2NA = CBool(VetorConfig(14))
            stuC7XCFG.Rele2Tempo = CInt(VetorConfig(15))
            stuC7XCFG.Rele3Acionamento = CInt(VetorConfig(16))
            stuC7XCFG.Rele3NA = CBool(VetorConfig(17))
            stuC7XCFG.Rele3Tempo = CInt(VetorConfig(18))
            stuC7XCFG.Rele4Acionamento = CInt(VetorConfig(19))
            stuC7XCFG.Rele4NA = CBool(VetorConfig(20))
            stuC7XCFG.Rele4Tempo = CInt(VetorConfig(21))
            stuC7XCFG.Rele5Acionamento = CInt(VetorConfig(22))
            stuC7XCFG.Rele5NA = CBool(VetorConfig(23))
            stuC7XCFG.Rele5Tempo = CInt(VetorConfig(24))
            stuC7XCFG.Sensor1Ativar = CBool(VetorConfig(25))
            stuC7XCFG.Sensor1Porta = CBool(VetorConfig(26))
            stuC7XCFG.Sensor1Reles = VetorConfig(27)
            stuC7XCFG.Sensor2Ativar = CBool(VetorConfig(28))
            stuC7XCFG.Sensor2Porta = CBool(VetorConfig(29))
            stuC7XCFG.Sensor2Reles = VetorConfig(30)
            stuC7XCFG.Leitor1 = CInt(VetorConfig(31))
            stuC7XCFG.Leitor2 = CInt(VetorConfig(32))
            stuC7XCFG.Leitor3 = CInt(VetorConfig(33))
            stuC7XCFG.RevistaTipo = CInt(VetorConfig(34))
            stuC7XCFG.RevistaPercentual = CInt(VetorConfig(35))
            stuC7XCFG.ControleAcesso = CType(VetorConfig(36), ControleAcesso7x)
            stuC7XCFG.Master = CBool(VetorConfig(37))
            stuC7XCFG.Senha = VetorConfig(38)
            stuC7XCFG.OcultarDigitos = CBool(VetorConfig(39))
            stuC7XCFG.Sinalizar50 = CBool(VetorConfig(40))
            stuC7XCFG.CatracaInvertida = CBool(VetorConfig(41))
            stuC7XCFG.CatracaDuploAc = CBool(VetorConfig(42))
            stuC7XCFG.BiometriaOnline = CBool(VetorConfig(43))
            stuC7XCFG.Digitais1p1 = CBool(VetorConfig(44))
            stuC7XCFG.LeitorasNDigitais = CBool(VetorConfig(45))
            stuC7XCFG.Visitantes = CBool(VetorConfig(46))
            stuC7XCFG.Funcoes = CBool(VetorConfig(47))
            stuC7XCFG.LiberarAmbos = CBool(VetorConfig(48))
            stuC7XCFG.TratarPeriodoBloqueio = CBool(VetorConfig(49))
            stuC7XCFG.AutoOn = CInt(VetorConfig(50))
            stuC7XCFG.AntiPassBack = CBool(VetorConfig(51))
            stuC7XCFG.AntiModoEntSai = CBool(VetorConfig(52))
            stuC7XCFG.AntiTempoBloqueio = CInt(VetorConfig(53))
            stuC7XCFG.ModoGravacao = CType(VetorConfig(54), ModoGravacao7x)
            stuC7XCFG.HibernarTempo = CInt(VetorConfig(55))
            stuC7XCFG.MSGPadraoEstilo = CInt(VetorConfig(56))
            stuC7XCFG.MSGPadraoLinha1 = VetorConfig(57)
            stuC7XCFG.MSGPadraoLinha2 = VetorConfig(58)
            stuC7XCFG.MSGEntradaEstilo = CInt(VetorConfig(59))
            stuC7XCFG.MSGEntradaLinha1 = VetorConfig(60)
            stuC7XCFG.MSGEntradaLinha2 = VetorConfig(61)
            stuC7XCFG.MSGEntradaTempo = CInt(VetorConfig(62))
            stuC7XCFG.MSGSaidaEstilo = CInt(VetorConfig(63))
            stuC7XCFG.MSGSaidaLinha1 = VetorConfig(64)
            stuC7XCFG.MSGSaidaLinha2 = VetorConfig(65)
            stuC7XCFG.MSGSaidaTempo = CInt(VetorConfig(66))
            ' Fields 0 to 66 are read unconditionally. From index 67 on, each field is read only
            ' when the array is long enough, so a 67-field string leaves DesativarICMP through
            ' GPRSResetConexao at their defaults. A shorter string throws an index error, which
            ' the Catch logs.
            If VetorConfig.Length >= 68 Then stuC7XCFG.DesativarICMP = CBool(VetorConfig(67))
            If VetorConfig.Length >= 69 Then stuC7XCFG.AmbosLadosExcetoVisitantes = CBool(VetorConfig(68))
            If VetorConfig.Length >= 70 Then stuC7XCFG.AmbosLadosLeitoras = CBool(VetorConfig(69))
            If VetorConfig.Length >= 71 Then stuC7XCFG.ProcessoPortaAbertaID = CInt(VetorConfig(70))
            If VetorConfig.Length >= 72 Then stuC7XCFG.ProcessoPortaArrombadaID = CInt(VetorConfig(71))
            If VetorConfig.Length >= 73 Then stuC7XCFG.ProcessoBotoeiraID = CInt(VetorConfig(72))
            If VetorConfig.Length >= 74 Then stuC7XCFG.ProcessoPortaForcadaID = CInt(VetorConfig(73))
            If VetorConfig.Length >= 75 Then stuC7XCFG.TimeoutProcessamento = CInt(VetorConfig(74))
            If VetorConfig.Length >= 76 Then stuC7XCFG.LatenciaOffline = CInt(VetorConfig(75))
            If VetorConfig.Length >= 77 Then stuC7XCFG.SomAoDigitar = CBool(VetorConfig(76))
            If VetorConfig.Length >= 78 Then stuC7XCFG.GPRSTimeoutSincronizacao = CInt(VetorConfig(77))
            If VetorConfig.Length >= 79 Then stuC7XCFG.GPRSResetConexao = CType(VetorConfig(78), ResetConexaoGPRS7x)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
        End Try

        Return stuC7XCFG
    End Function

    ''' <summary>
    ''' Writes the 79 fields in exactly the order RetornaConfigEquipamento reads them. Enums are
    ''' written as integers and booleans as "True"/"False", which CBool reads back. A Nothing text
    ''' field becomes an empty field, because String.Join treats null elements as empty strings.
    ''' </summary>
    Public Function RetornaString(ByVal stuCONFIG As ConfigHenry7x) As String
        Return String.Join("\",
                            CStr(CInt(stuCONFIG.ModoComunicacao)),
                            CStr(stuCONFIG.Serial485),
                            CStr(stuCONFIG.PortaTCPIP),
                            CStr(stuCONFIG.Digitos),
                            CStr(stuCONFIG.DigitosAutomaticos),
                            stuCONFIG.Selecionados,
                            CStr(stuCONFIG.LetrasCrachas),
                            CStr(stuCONFIG.PadraoD),
                            CStr(stuCONFIG.PadraoT),
                            CStr(stuCONFIG.EntradaViaTeclado),
                            CStr(stuCONFIG.Rele1Acionamento),
                            CStr(stuCONFIG.Rele1NA),
                            CStr(stuCONFIG.Rele1Tempo),
                            CStr(stuCONFIG.Rele2Acionamento),
                            CStr(stuCONFIG.Rele2NA),
                            CStr(stuCONFIG.Rele2Tempo),
                            CStr(stuCONFIG.Rele3Acionamento),
                            CStr(stuCONFIG.Rele3NA),
                            CStr(stuCONFIG.Rele3Tempo),
                            CStr(stuCONFIG.Rele4Acionamento),
                            CStr(stuCONFIG.Rele4NA),
                            CStr(stuCONFIG.Rele4Tempo),
                            CStr(stuCONFIG.Rele5Acionamento),
                            CStr(stuCONFIG.Rele5NA),
                            CStr(stuCONFIG.Rele5Tempo),
                            CStr(stuCONFIG.Sensor1Ativar),
                            CStr(stuCONFIG.Sensor1Porta),
                            stuCONFIG.Sensor1Reles,
                            CStr(stuCONFIG.Sensor2Ativar),
                            CStr(stuCONFIG.Sensor2Porta),
                            stuCONFIG.Sensor2Reles,
                            CStr(stuCONFIG.Leitor1),
                            CStr(stuCONFIG.Leitor2),
                            CStr(stuCONFIG.Leitor3),
                            CStr(stuCONFIG.RevistaTipo),
                            CStr(stuCONFIG.RevistaPercentual),
                            CStr(CInt(stuCONFIG.ControleAcesso)),
                            CStr(stuCONFIG.Master),
                            stuCONFIG.Senha,
                            CStr(stuCONFIG.OcultarDigitos),
                            CStr(stuCONFIG.Sinalizar50),
                            CStr(stuCONFIG.CatracaInvertida),
                            CStr(stuCONFIG.CatracaDuploAc),
                            CStr(stuCONFIG.BiometriaOnline),
                            CStr(stuCONFIG.Digitais1p1),
                            CStr(stuCONFIG.LeitorasNDigitais),
                            CStr(stuCONFIG.Visitantes),
                            CStr(stuCONFIG.Funcoes),
                            CStr(stuCONFIG.LiberarAmbos),
                            CStr(stuCONFIG.TratarPeriodoBloqueio),
                            CStr(stuCONFIG.AutoOn),
                            CStr(stuCONFIG.AntiPassBack),
                            CStr(stuCONFIG.AntiModoEntSai),
                            CStr(stuCONFIG.AntiTempoBloqueio),
                            CStr(CInt(stuCONFIG.ModoGravacao)),
                            CStr(stuCONFIG.HibernarTempo),
                            CStr(stuCONFIG.MSGPadraoEstilo),
                            stuCONFIG.MSGPadraoLinha1,
                            stuCONFIG.MSGPadraoLinha2,
                            CStr(stuCONFIG.MSGEntradaEstilo),
                            stuCONFIG.MSGEntradaLinha1,
                            stuCONFIG.MSGEntradaLinha2,
                            CStr(stuCONFIG.MSGEntradaTempo),
                            CStr(stuCONFIG.MSGSaidaEstilo),
                            stuCONFIG.MSGSaidaLinha1,
                            stuCONFIG.MSGSaidaLinha2,
                            CStr(stuCONFIG.MSGSaidaTempo),
                            CStr(stuCONFIG.DesativarICMP),
                            CStr(stuCONFIG.AmbosLadosExcetoVisitantes),
                            CStr(stuCONFIG.AmbosLadosLeitoras),
                            CStr(stuCONFIG.ProcessoPortaAbertaID),
                            CStr(stuCONFIG.ProcessoPortaArrombadaID),
                            CStr(stuCONFIG.ProcessoBotoeiraID),
                            CStr(stuCONFIG.ProcessoPortaForcadaID),
                            CStr(stuCONFIG.TimeoutProcessamento),
                            CStr(stuCONFIG.LatenciaOffline),
                            CStr(stuCONFIG.SomAoDigitar),
                            CStr(stuCONFIG.GPRSTimeoutSincronizacao),
                            CStr(CInt(stuCONFIG.GPRSResetConexao))
                            )
    End Function

#End Region

#Region "Funções usadas para processar operações no henry7x"
    ''' <summary>
    ''' Lets several instances share one kernel object. Marking it as shared makes Dispose leave it
    ''' connected and referenced. The parameter is not reassigned here, so ByRef does not change the
    ''' caller's variable.
    ''' </summary>
    Public Sub UsarKernelInstanciado(ByRef NovoKernel As Kernel7x.Alternativo)
        usou_ja_instanciado = True
        mKernel = NovoKernel
    End Sub

    ''' <summary>
    ''' Downloads offline records packet by packet. It asks how many are pending, then repeatedly
    ''' receives a packet, reads each record in it, turns the record into a stuDADOSOFFLINE plus an
    ''' AFD line, and deletes that packet on the device before asking for the next, until
    ''' RecebePacote reports none. With NaoConectar the caller already holds the link, so only the
    ''' configuration is parsed and the link is left open.
    ''' </summary>
    Public Function RecebeRegistrosOffline(ByVal DadosEquip As stuEQUIPAMENTO, Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        Dim DadosOffline As stuDADOSOFFLINE
        Dim MsgRegistro As String
        Dim Equipamento As Integer
        Dim Empresa As Byte
        Dim Data As DateTime
        Dim Fonte As Kernel7x.SFonteEntrada
        Dim TemRegistros As Boolean
        Dim TeclaFuncao As Byte
        Dim FlagRegistro As Kernel7x.SFlagRegistro
        Dim SaidaRegistro As Boolean
        Dim Matricula As String = ""
        Dim Liberado As Boolean
        Dim Acesso As Boolean
        Dim TemPacote As Boolean
        Dim PacoteApagado As Boolean
        Dim LenArrayMatricula As Integer = 0
        Dim Master As Byte
        Dim TagExtra As Byte
        Dim TipoNegado As Kernel7x.STipoNegado

        Dim ArquivoAFD As ArquivoDeBatidas
        Dim Consultas As Consultas

        Dim EventoCati As String

        ArquivoAFD = New ArquivoDeBatidas(minhaSESSAO)
        Consultas = New Consultas(minhaSESSAO)
        DadosOffline = New stuDADOSOFFLINE

        ' Both event texts are translated once and reused for every button record in the download.
        EventoCati = minhaSESSAO.TraduzPalavra("Confirmacao Giro Online")
        MsgRegistro = minhaSESSAO.TraduzPalavra("Evento Botao")

        ' Stored for Conectar and for the per-record logic, which read the type, code, catraca
        ' flag and configuration from stuEQUIP.
        stuEQUIP = DadosEquip

        'Testa só a comunicação
        If NaoConectar = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        Else
            ' Without Conectar nothing else parses the configuration, and stuC7X.Leitor1 and
            ' Leitor3 are needed below to decide the direction of records.
            stuC7X = RetornaConfigEquipamento(stuEQUIP.Config)
        End If

        ' All packet traffic happens inside this large-transfer bracket. EndLargeTransfer after
        ' the Try closes it on both the success and the error path.
        mKernel.BeginLargeTransfer(H7xThread)

        Try
            ' Asks for the pending count. A positive count leaves the loop at once, and otherwise
            ' ContinuarTentando retries only on GPRS with a kernel error. A count of 0 without
            ' error ends immediately, so nothing is downloaded and the method reports success.
            tentativas_gprs = 0
            Do
                _Ultimo_Erro_Kernel = 0
                LenArrayMatricula = mKernel.RecebeQtRegistros(H7xThread)
                If LenArrayMatricula > 0 Then Exit Do
                'será executada enquanto for verdadeiro
            Loop While ContinuarTentando()

            If LenArrayMatricula > 0 Then
                RaiseEvent Mensagem(LenArrayMatricula.ToString & " " & minhaSESSAO.TraduzPalavra("registros").ToLower & " " & minhaSESSAO.TraduzPalavra("para receber"))
                ' Each pass receives, reads, reports and deletes one packet. The loop ends only
                ' when RecebePacote returns False, or when an exception reaches the Catch.
                While True

                    tentativas_gprs = 0
                    ' Retries RecebePacote on GPRS errors. Because ContinuarTentando runs first,
                    ' ERR_INS_NO_RECORDS on GPRS ends the loop after a single one-second wait
                    ' instead of spending the whole retry budget. On other links ContinuarTentando
                    ' alone ends the loop after one call.
                    Do
                        _Ultimo_Erro_Kernel = 0
                        TemPacote = mKernel.RecebePacote(H7xThread)
                        If ContinuarTentando() = False Then Exit Do
                        If _Ultimo_Erro_Kernel = Kernel7x.STKernel.ERR_INS_NO_RECORDS Then Exit Do
                    Loop

                    If TemPacote = False Then Exit While

                    ' Lets pending window messages run between packets, so a form that calls this
                    ' on its own thread keeps repainting during long downloads.
                    Application.DoEvents()
                    Dim Contagem As Integer = 0
                    'quantidade de registros coletados

                    tentativas_gprs = 0
                    ' Number of records inside the packet just received. The retry rule is the
                    ' same as for the pending count above.
                    Do
                        _Ultimo_Erro_Kernel = 0
                        LenArrayMatricula = mKernel.QuantRegsColetados(H7xThread)
                        If LenArrayMatricula > 0 Then Exit Do
                        'será executada enquanto for verdadeiro
                    Loop While ContinuarTentando()
                    While Contagem < LenArrayMatricula
                        ' Tipo 9 uses the extended reader, which also fills Empresa and Master.
                        ' Empresa selects the child equipment below. Other types use the plain
                        ' reader, and Empresa keeps its previous value.
                        If stuEQUIP.Tipo = 9 Then
                            mKernel.RegistroOffExt(H7xThread, TagExtra, TeclaFuncao, Matricula, Data, FlagRegistro, SaidaRegistro, Acesso, Fonte, TemRegistros, Liberado, TipoNegado, Empresa, Master)
                        Else
                            mKernel.RegistroOff(H7xThread, TagExtra, TeclaFuncao, Matricula, Data, FlagRegistro, SaidaRegistro, Acesso, TemRegistros, Liberado, Fonte, TipoNegado)
                        End If

                        ' For Tipo 4 and 7 the record is forced to exit when its source reader is
                        ' configured with code 3. Fonte 1 checks Leitor1, and Fonte 2 or 3 checks
                        ' Leitor3. In every other case SaidaRegistro stays as the device reported
                        ' it.
                        If DadosEquip.Tipo = 4 Or DadosEquip.Tipo = 7 Then
                            If Fonte = 1 Then
                                If stuC7X.Leitor1 = 3 Then
                                    SaidaRegistro = True
                                End If
                            ElseIf Fonte = 3 Or Fonte = 2 Then
                                If stuC7X.Leitor3 = 3 Then
                                    SaidaRegistro = True
                                End If
                            End If
                        End If
                        ' Date and time are stored apart: Data keeps only the date part and Hora
                        ' the 24-hour time, e.g. 2:05:09 PM becomes "14:05:09".
                        DadosOffline.Data = Data.Date
                        DadosOffline.Funcao = TeclaFuncao
                        DadosOffline.Hora = Data.ToString("HH:mm:ss")
                        ' For Tipo 9 the record's Empresa byte is looked up in equipamentos.codigo
                        ' among the children of this controller. An unknown code gives
                        ' EquipamentoID 0, an empty code, and 0 as the equipment number in the AFD
                        ' line.
                        If stuEQUIP.Tipo = 9 Then
                            Dim dtEquipamento As DataTable = Consultas.RetornaTabela("select id, codigo from equipamentos where controlador_id = " & stuEQUIP.ID.ToString & " and codigo = '" & Empresa.ToString & "'")
                            If dtEquipamento.Rows.Count <> 0 Then
                                DadosOffline.EquipamentoID = CInt(dtEquipamento.Rows(0).Item("id"))
                                DadosOffline.EquipamentoCodigo = dtEquipamento.Rows(0).Item("codigo").ToString
                                Equipamento = Empresa
                            Else
                                DadosOffline.EquipamentoID = 0
                                DadosOffline.EquipamentoCodigo = ""
                                Equipamento = 0
                            End If
                            dtEquipamento.Dispose()
                        Else
                            DadosOffline.EquipamentoID = stuEQUIP.ID
                            DadosOffline.EquipamentoCodigo = stuEQUIP.Codigo
                            ' Every other type uses the equipment's own code, which CInt requires
                            ' to be numeric text.
                            Equipamento = CInt(stuEQUIP.Codigo)
                        End If

                        DadosOffline.Matricula = Matricula
                        If SaidaRegistro Then
                            DadosOffline.TipoRegistro = TiposRegistroAcesso.Saida
                        Else
                            DadosOffline.TipoRegistro = TiposRegistroAcesso.Entrada
                        End If
                        DadosOffline.Negado = Liberado
                        ' On turnstiles only records flagged frRegistroConfirmado count as
                        ' confirmed. Other equipment treats every record as confirmed.
                        If stuEQUIP.Catraca Then DadosOffline.Confirmado = (FlagRegistro = Kernel7x.SFlagRegistro.frRegistroConfirmado) Else DadosOffline.Confirmado = True

                        Dim TipoPeriferico As TiposPerifericos = TiposPerifericos.NaoInformado
                        ' Codigos and Biometria sources are both filed as Biometria, and any
                        ' source not listed becomes Outros.
                        Select Case Fonte
                            Case Kernel7x.SFonteEntrada.Barras
                                TipoPeriferico = TiposPerifericos.Barras
                            Case Kernel7x.SFonteEntrada.Codigos, Kernel7x.SFonteEntrada.Biometria
                                TipoPeriferico = TiposPerifericos.Biometria
                            Case Kernel7x.SFonteEntrada.Teclado
                                TipoPeriferico = TiposPerifericos.Teclado
                            Case Else
                                TipoPeriferico = TiposPerifericos.Outros
                        End Select
                        DadosOffline.TipoPeriferico = TipoPeriferico

                        Dim EventoRegistroBiometria As String
                        If FlagRegistro = 8 Then 'Registro é um botão
                            ' Button records go into the AFD file with a translated event text
                            ' instead of access data. On turnstiles that text and the event type
                            ' mark an online turn confirmation, and elsewhere a door button.
                            If stuEQUIP.Catraca Then
                                EventoRegistroBiometria = EventoCati
                                DadosOffline.TipoEvento = TiposEventoRegsOffline.ConfirmacaoOnline
                            Else
                                EventoRegistroBiometria = MsgRegistro
                                DadosOffline.TipoEvento = TiposEventoRegsOffline.Botoeira
                            End If
                            ArquivoAFD.InsereRegistro(Matricula, DadosOffline.Data, DadosOffline.Hora, SaidaRegistro, Equipamento, EventoRegistroBiometria)
                        Else
                            DadosOffline.TipoEvento = TiposEventoRegsOffline.RegistroOffline
                            ArquivoAFD.InsereRegistro(Matricula, DadosOffline.Data, DadosOffline.Hora, SaidaRegistro, Equipamento, TeclaFuncao, Acesso, Liberado, DadosOffline.Confirmado, DadosOffline.TipoPeriferico)
                        End If

                        ListaDadosOffline.Add(DadosOffline)

                        Contagem += 1
                    End While
                    ' The progress message shows the list's running total, which includes records
                    ' from earlier calls that have not been cleared yet.
                    If LenArrayMatricula > 0 Then
                        RaiseEvent Mensagem(ListaDadosOffline.Count.ToString & " " & minhaSESSAO.TraduzPalavra("recebidos").ToLower)
                        'Apaga registros recebido
                    End If

                    ' Deletes the packet just processed so that the next RecebePacote returns a
                    ' new one. It is retried on GPRS errors like the reads above.
                    tentativas_gprs = 0
                    Do
                        _Ultimo_Erro_Kernel = 0
                        PacoteApagado = mKernel.ApagaUltimoPacote(H7xThread)
                        If ContinuarTentando() = False Then Exit Do
                    Loop
                End While
            Else
                ' A negative count signals a failure and is reported as a connection error. Zero
                ' means there are no records and returns an empty success.
                If LenArrayMatricula <> 0 Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                    stuRET.ErroComunicacao = True
                End If
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        ' Closes the transfer bracket, then writes the AFD lines gathered so far, including those
        ' collected before an exception.
        Call mKernel.EndLargeTransfer(H7xThread)
        ArquivoAFD.SalvarArquivo()

        'Testa só a comunicação
        If NaoConectar = False Then Desconectar()
        Return stuRET
    End Function

    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        ListaDadosOffline.Clear()
    End Sub

    ''' <summary>
    ''' Returns the internal list itself rather than a copy, so later downloads keep adding to the
    ''' object the caller holds.
    ''' </summary>
    Public Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
        Return ListaDadosOffline
    End Function

    ''' <summary>
    ''' Performs a read-modify-write of the device configuration. It first reads the current
    ''' settings so that kernel fields this model lacks keep their device values, then overlays the
    ''' values from stuC7X. Each section is handed to the kernel through cfg_set* calls, and
    ''' EnviaConfiguracao sends the whole set.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        Dim stuCONFIG As Kernel7x.SConfiguracao
        Dim dblQuant As Integer
        Dim blnExistemRegistros As Boolean
        Dim blnExistemDados As Boolean

        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        stuCONFIG = Nothing

        stuEQUIP = DadosEquip

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        If stuCONFIG.CodigoBarras.DigitosAutomatico <> 0 Then stuCONFIG.NumDigitos = 20

        ' For Tipo 3 outside ESPECIAL_PROC_SP, the effective digit count must lie between 3 and 8,
        ' where every three characters of Selecionados remove one digit. Digitos 8 with a
        ' 6-character Selecionados gives 8 - 2 = 6 and passes. Digitos 10 with nothing selected
        ' gives 10, is refused, and the link is closed before returning.
        If stuEQUIP.Tipo = 3 And ESPECIAL_PROC_SP = False Then
            dblQuant = stuC7X.Digitos
            dblQuant -= (stuC7X.Selecionados.Length \ 3)
            If dblQuant < 3 Or dblQuant > 8 Then
                If Me.ComunicandoServidor = False Then
                    Desconectar()
                End If
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Número de digitos incompatível com modelo. O Card V deve possuir entre 3 e 8 digitos válidos.")
                Return stuRET
            End If
        End If

        Try
            ' Fetches the current configuration. RecebeConfigDoAlternativo then copies it out
            ' through the cfg_get* calls, so the two must stay in this order.
            stuRET.ErroComunicacao = Not mKernel.RecebeConfiguracao(H7xThread)
            If stuRET.ErroComunicacao Then
                stuRET.MensagemErro = RetornaErro()
                If Me.ComunicandoServidor = False Then
                    Desconectar()
                End If
                Return stuRET
            End If

            If _cancelar_op Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Operação cancelada pelo usuário")
                If Me.ComunicandoServidor = False Then
                    Desconectar()
                End If
                Return stuRET
            End If

            'Pega variáveis para fazer configuração
            stuCONFIG = RecebeConfigDoAlternativo()

            'Nro de dígito o aceitos é 6 até 16, verifica se existe registro no equipamento
            blnExistemRegistros = mKernel.ExistemRegistros(H7xThread)

            'Indica se for apresentar alerta para o usuário que irá indepobilizar os dados
            If blnExistemRegistros And Not (stuC7X.Digitos = stuCONFIG.NumDigitos) Then
                blnExistemDados = True
            End If

            If _cancelar_op Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Operação cancelada pelo usuário")
                If Me.ComunicandoServidor = False Then
                    Desconectar()
                End If
                Return stuRET
            End If

            ' When the device already holds records and the digit count would change,
            ' blnExistemDados is True and this block is skipped, so the barcode, digit count and
            ' selected-digit settings keep their device values. CShort turns True into -1 and
            ' False into 0, and the cfg_set calls later test the values with <> 0.
            If Not blnExistemDados Then
                stuCONFIG.NumDigitos = CByte(stuC7X.Digitos)

                stuCONFIG.CodigoBarras.PadraoD = CShort(stuC7X.PadraoD)
                stuCONFIG.CodigoBarras.PadraoT = CShort(stuC7X.PadraoT)
                ' The free barcode pattern is enabled only when neither PadraoD nor PadraoT is
                ' chosen.
                If Not stuC7X.PadraoD And Not stuC7X.PadraoT Then
                    stuCONFIG.CodigoBarras.PadraoLivre = -1
                Else
                    stuCONFIG.CodigoBarras.PadraoLivre = 0
                End If

                stuCONFIG.CodigoBarras.Letras = CShort(stuC7X.LetrasCrachas)
                stuCONFIG.CodigoBarras.DigitosAutomatico = CShort(stuC7X.DigitosAutomaticos)

                stuCONFIG.CodigoBarras.OcultarDigitos = CShort(stuC7X.OcultarDigitos)

                stuCONFIG.DigitosSel.Selecionados = stuC7X.Selecionados
            End If

            Select Case stuC7X.ModoComunicacao
                Case ModoCom7x.Offline
                    stuCONFIG.ModoComunicacao = Kernel7x.SModoComunicacao.mcOffLine
                Case ModoCom7x.Online
                    stuCONFIG.ModoComunicacao = Kernel7x.SModoComunicacao.mcOnline
                Case ModoCom7x.OnOff
                    stuCONFIG.ModoComunicacao = Kernel7x.SModoComunicacao.mcConsOnOff
                Case ModoCom7x.OnOffCtrl
                    stuCONFIG.ModoComunicacao = Kernel7x.SModoComunicacao.mcConsOnOffControlada
            End Select
            ' Keyboard codes 0 to 5 map in order onto the STeclado values. Any other code keeps
            ' the value just read from the device.
            Select Case stuC7X.EntradaViaTeclado
                Case 0
                    stuCONFIG.Teclado = Kernel7x.STeclado.TecladoNenhum
                Case 1
                    stuCONFIG.Teclado = Kernel7x.STeclado.TecladoEntrada
                Case 2
                    stuCONFIG.Teclado = Kernel7x.STeclado.TecladoFinal
                Case 3
                    stuCONFIG.Teclado = Kernel7x.STeclado.TecladoGiro
                Case 4
                    stuCONFIG.Teclado = Kernel7x.STeclado.TecladoFunc
                Case 5
                    stuCONFIG.Teclado = Kernel7x.STeclado.TecladoApenas
            End Select

            ' RetornaSLeitor turns the stored codes 0..7 into Leitor1..Leitor8 and anything else
            ' into Leitor1.
            stuCONFIG.Leitores.Leitor1 = RetornaSLeitor(stuC7X.Leitor1)
            stuCONFIG.Leitores.Leitor2 = RetornaSLeitor(stuC7X.Leitor2)
            stuCONFIG.Leitores.Leitor3 = RetornaSLeitor(stuC7X.Leitor3)

            Select Case stuC7X.ControleAcesso
                Case ControleAcesso7x.LivreparaTodos
                    stuCONFIG.CtrlAcesso = Kernel7x.SCtrlAcesso.caLivreTodos
                Case ControleAcesso7x.Livreparanãocadastrados
                    stuCONFIG.CtrlAcesso = Kernel7x.SCtrlAcesso.caLivreNaoCadastrados
                Case ControleAcesso7x.Bloquearnãocadastrados
                    stuCONFIG.CtrlAcesso = Kernel7x.SCtrlAcesso.caBloqueioNaoCadastrados
            End Select

            stuCONFIG.CtrlAcessoEx.AtivarMaster = CShort(stuC7X.Master)
            stuCONFIG.CtrlAcessoEx.Catraca = CShort(stuEQUIP.Catraca)
            stuCONFIG.CtrlAcessoEx.CatracaInvertida = CShort(stuC7X.CatracaInvertida)
            stuCONFIG.CtrlAcessoEx.CatracaDupla = CShort(stuC7X.CatracaDuploAc)

            Select Case stuC7X.ModoGravacao
                Case ModoGravacao7x.GravarTodos
                    stuCONFIG.CtrlAcessoEx.Gravacao = Kernel7x.SGravacao.gRTodos
                Case ModoGravacao7x.GravarBloqueados
                    stuCONFIG.CtrlAcessoEx.Gravacao = Kernel7x.SGravacao.gRBloqueados
                Case ModoGravacao7x.GravarLiberados
                    stuCONFIG.CtrlAcessoEx.Gravacao = Kernel7x.SGravacao.gRLiberados
                Case ModoGravacao7x.NaoGravar
                    stuCONFIG.CtrlAcessoEx.Gravacao = Kernel7x.SGravacao.gRNenhum
            End Select

            ' A Nothing password, or one for which TiraZerosEsquerda returns an empty text, turns
            ' this flag off. Any other password turns it on.
            If Not stuC7X.Senha Is Nothing Then
                If TiraZerosEsquerda(stuC7X.Senha).Length = 0 Then
                    stuCONFIG.CtrlAcessoEx.SenhaPadraoHenry = 0
                Else
                    stuCONFIG.CtrlAcessoEx.SenhaPadraoHenry = -1
                End If
            Else
                stuCONFIG.CtrlAcessoEx.SenhaPadraoHenry = 0
            End If

            stuCONFIG.CtrlAcessoEx.Sinaliza50Percent = CShort(stuC7X.Sinalizar50)

            stuCONFIG.Controles.BiometriaOnline = CShort(stuC7X.BiometriaOnline)
            stuCONFIG.Controles.BloqueiaPeriodo = CShort(stuC7X.TratarPeriodoBloqueio)
            stuCONFIG.Controles.CatBioLiberaAmbos = CShort(stuC7X.LiberarAmbos)
            stuCONFIG.Controles.Digitais11 = CShort(stuC7X.Digitais1p1)
            stuCONFIG.Controles.FuncoesEspecificas = CShort(stuC7X.Funcoes)
            stuCONFIG.Controles.LeitorDigitalFree = CShort(stuC7X.LeitorasNDigitais)
            stuCONFIG.Controles.Touch = CShort(stuC7X.SomAoDigitar)
            stuCONFIG.Controles.Visitantes = CShort(stuC7X.Visitantes)

            Select Case stuC7X.AutoOn
                Case 0
                    stuCONFIG.Controles.AutoOn = Kernel7x.SAutoOn.ontAutoOnDesabilitado
                Case 1
                    stuCONFIG.Controles.AutoOn = Kernel7x.SAutoOn.ontEntradas
                Case 2
                    stuCONFIG.Controles.AutoOn = Kernel7x.SAutoOn.ontSaidas
            End Select

            ' Each relay gets its status from RetornaSReleStatus, NA or NF from its boolean, and
            ' its time as a byte. A time above 255 makes CByte throw, which ends in the Catch
            ' before anything is sent.
            stuCONFIG.Reles.Rele1.Status = RetornaSReleStatus(stuC7X.Rele1Acionamento)
            If stuC7X.Rele1NA Then stuCONFIG.Reles.Rele1.TipoNANF = Kernel7x.SReleNANF.erNA Else stuCONFIG.Reles.Rele1.TipoNANF = Kernel7x.SReleNANF.erNF
            stuCONFIG.Reles.Rele1.Tempo = CByte(stuC7X.Rele1Tempo)

            stuCONFIG.Reles.Rele2.Status = RetornaSReleStatus(stuC7X.Rele2Acionamento)
            If stuC7X.Rele2NA Then stuCONFIG.Reles.Rele2.TipoNANF = Kernel7x.SReleNANF.erNA Else stuCONFIG.Reles.Rele2.TipoNANF = Kernel7x.SReleNANF.erNF
            stuCONFIG.Reles.Rele2.Tempo = CByte(stuC7X.Rele2Tempo)

            stuCONFIG.Reles.Rele3.Status = RetornaSReleStatus(stuC7X.Rele3Acionamento)
            If stuC7X.Rele3NA Then stuCONFIG.Reles.Rele3.TipoNANF = Kernel7x.SReleNANF.erNA Else stuCONFIG.Reles.Rele3.TipoNANF = Kernel7x.SReleNANF.erNF
            stuCONFIG.Reles.Rele3.Tempo = CByte(stuC7X.Rele3Tempo)

            stuCONFIG.Reles.Rele4.Status = RetornaSReleStatus(stuC7X.Rele4Acionamento)
            If stuC7X.Rele4NA Then stuCONFIG.Reles.Rele4.TipoNANF = Kernel7x.SReleNANF.erNA Else stuCONFIG.Reles.Rele4.TipoNANF = Kernel7x.SReleNANF.erNF
            stuCONFIG.Reles.Rele4.Tempo = CByte(stuC7X.Rele4Tempo)

            stuCONFIG.Reles.Rele5.Status = RetornaSReleStatus(stuC7X.Rele5Acionamento)
            If stuC7X.Rele5NA Then stuCONFIG.Reles.Rele5.TipoNANF = Kernel7x.SReleNANF.erNA Else stuCONFIG.Reles.Rele5.TipoNANF = Kernel7x.SReleNANF.erNF
            stuCONFIG.Reles.Rele5.Tempo = CByte(stuC7X.Rele5Tempo)

            Select Case stuC7X.RevistaTipo
                Case 0
                    stuCONFIG.Revista.Tipo = Kernel7x.STipoRevista.rtNenhum
                Case 1
                    stuCONFIG.Revista.Tipo = Kernel7x.STipoRevista.rtLiberadoNaoConfirmado
                Case 2
                    stuCONFIG.Revista.Tipo = Kernel7x.STipoRevista.rtLiberadoComRelatorio
            End Select

            stuCONFIG.Revista.PercentRevista = CByte(stuC7X.RevistaPercentual)

            ' Same rule as above. A Nothing or zero-only password sends SenhaMenu 0 with the text
            ' "0", and any other password sends -1 with the text unchanged.
            If Not stuC7X.Senha Is Nothing Then
                If TiraZerosEsquerda(stuC7X.Senha).Length = 0 Then
                    stuCONFIG.SenhaMenu = 0
                    stuCONFIG.Senha = "0"
                Else
                    stuCONFIG.SenhaMenu = -1
                    stuCONFIG.Senha = stuC7X.Senha
                End If
            Else
                stuCONFIG.SenhaMenu = 0
                stuCONFIG.Senha = "0"
            End If

            stuCONFIG.AntiPassBack.Habilitado = CShort(stuC7X.AntiPassBack)
            stuCONFIG.AntiPassBack.EntradaSaida = CShort(stuC7X.AntiModoEntSai)
            stuCONFIG.AntiPassBack.Tempo = CByte(stuC7X.AntiTempoBloqueio)

            stuCONFIG.Sensores.Sensor1.Habilitado = CShort(stuC7X.Sensor1Ativar)
            ' Porta and Botao exclude each other: a door sensor sets Porta, and otherwise the
            ' sensor is configured as a button.
            If stuC7X.Sensor1Porta Then
                stuCONFIG.Sensores.Sensor1.Porta = -1
                stuCONFIG.Sensores.Sensor1.Botao = 0
            Else
                stuCONFIG.Sensores.Sensor1.Porta = 0
                stuCONFIG.Sensores.Sensor1.Botao = -1
            End If
            ' Relay links come from the five-character mask in Sensor1Reles, e.g. "10100" links
            ' relays 1 and 3. Shorter masks leave the missing positions off.
            stuCONFIG.Sensores.Sensor1.Rele1 = RetornaSensorRele(0, stuC7X.Sensor1Reles)
            stuCONFIG.Sensores.Sensor1.Rele2 = RetornaSensorRele(1, stuC7X.Sensor1Reles)
            stuCONFIG.Sensores.Sensor1.Rele3 = RetornaSensorRele(2, stuC7X.Sensor1Reles)
            stuCONFIG.Sensores.Sensor1.Rele4 = RetornaSensorRele(3, stuC7X.Sensor1Reles)
            stuCONFIG.Sensores.Sensor1.Rele5 = RetornaSensorRele(4, stuC7X.Sensor1Reles)

            stuCONFIG.Sensores.Sensor2.Habilitado = CShort(stuC7X.Sensor2Ativar)
            If stuC7X.Sensor2Porta Then
                stuCONFIG.Sensores.Sensor2.Porta = -1
                stuCONFIG.Sensores.Sensor2.Botao = 0
            Else
                stuCONFIG.Sensores.Sensor2.Porta = 0
                stuCONFIG.Sensores.Sensor2.Botao = -1
            End If
            stuCONFIG.Sensores.Sensor2.Rele1 = RetornaSensorRele(0, stuC7X.Sensor2Reles)
            stuCONFIG.Sensores.Sensor2.Rele2 = RetornaSensorRele(1, stuC7X.Sensor2Reles)
            stuCONFIG.Sensores.Sensor2.Rele3 = RetornaSensorRele(2, stuC7X.Sensor2Reles)
            stuCONFIG.Sensores.Sensor2.Rele4 = RetornaSensorRele(3, stuC7X.Sensor2Reles)
            stuCONFIG.Sensores.Sensor2.Rele5 = RetornaSensorRele(4, stuC7X.Sensor2Reles)

            ' HibernarTempo 0 disables AutoOff. Any other value enables it with that time, which
            ' must fit in a byte.
            If stuC7X.HibernarTempo = 0 Then
                stuCONFIG.AutoOff.Habilitado = 0 'desabilitado
                stuCONFIG.AutoOff.Tempo = 0
            Else
                stuCONFIG.AutoOff.Habilitado = -1
                stuCONFIG.AutoOff.Tempo = CByte(stuC7X.HibernarTempo)
            End If

            ' Company codes, rings to answer and access level are always overwritten with these
            ' fixed values, whatever the device reported.
            stuCONFIG.Empresas.Empresa1 = "000000"
            stuCONFIG.Empresas.Empresa2 = "000000"
            stuCONFIG.Empresas.Empresa3 = "000000"
            stuCONFIG.Empresas.Empresa4 = "000000"
            stuCONFIG.Empresas.Empresa5 = "000000"

            stuCONFIG.ToquesAtender = 1
            stuCONFIG.NivelAcesso = 0

            ' Every staged short is turned back into a boolean with <> 0, so both -1 and any other
            ' non-zero value count as True.
            mKernel.cfg_setAntiPassBack(stuCONFIG.AntiPassBack.Habilitado <> 0, stuCONFIG.AntiPassBack.EntradaSaida <> 0, stuCONFIG.AntiPassBack.Tempo)
            mKernel.cfg_setCodigoBarras(stuCONFIG.CodigoBarras.PadraoD <> 0, stuCONFIG.CodigoBarras.Letras <> 0, stuCONFIG.CodigoBarras.PadraoLivre <> 0, stuCONFIG.CodigoBarras.DigitosAutomatico <> 0, stuCONFIG.CodigoBarras.PadraoT <> 0, stuCONFIG.CodigoBarras.OcultarDigitos <> 0)
            mKernel.cfg_setConfig(stuCONFIG.ModoComunicacao, stuCONFIG.Teclado, stuCONFIG.NumDigitos, stuCONFIG.NivelAcesso, stuCONFIG.ToquesAtender, stuCONFIG.DigitosSel.Selecionados, stuCONFIG.SenhaMenu <> 0, stuCONFIG.Senha, stuCONFIG.CtrlAcesso)
            ' The seventh argument is always sent as False. RecebeConfigDoAlternativo reads the
            ' same position back but does not keep it.
            mKernel.cfg_setControles(stuCONFIG.Controles.BloqueiaPeriodo <> 0, stuCONFIG.Controles.BiometriaOnline <> 0, stuCONFIG.Controles.FuncoesEspecificas <> 0, stuCONFIG.Controles.CatBioLiberaAmbos <> 0, stuCONFIG.Controles.Visitantes <> 0, stuCONFIG.Controles.Touch <> 0, False, stuCONFIG.Controles.AutoOn)
            ' The first argument is negated here and negated again on read in
            ' RecebeConfigDoAlternativo, so LeitorasNDigitais keeps its meaning through a round
            ' trip.
            mKernel.cfg_setControleLeitoras(Not (stuCONFIG.Controles.LeitorDigitalFree <> 0), stuCONFIG.Controles.Digitais11 <> 0)
            mKernel.cfg_setCtrlAcessoEx(stuCONFIG.CtrlAcessoEx.Gravacao, stuCONFIG.CtrlAcessoEx.AtivarMaster <> 0, stuCONFIG.CtrlAcessoEx.Sinaliza50Percent <> 0, stuCONFIG.CtrlAcessoEx.SenhaPadraoHenry <> 0, stuCONFIG.CtrlAcessoEx.Catraca <> 0, stuCONFIG.CtrlAcessoEx.CatracaInvertida <> 0, stuCONFIG.CtrlAcessoEx.CatracaDupla <> 0)
            mKernel.cfg_setEmpresas(stuCONFIG.Empresas.Empresa1, stuCONFIG.Empresas.Empresa2, stuCONFIG.Empresas.Empresa3, stuCONFIG.Empresas.Empresa4, stuCONFIG.Empresas.Empresa5)
            mKernel.cfg_setLeitores(stuCONFIG.Leitores.Leitor1, stuCONFIG.Leitores.Leitor2, stuCONFIG.Leitores.Leitor3)
            mKernel.cfg_setReles(0, stuCONFIG.Reles.Rele1.Status, stuCONFIG.Reles.Rele1.TipoNANF, stuCONFIG.Reles.Rele1.Tempo)
            mKernel.cfg_setReles(1, stuCONFIG.Reles.Rele2.Status, stuCONFIG.Reles.Rele2.TipoNANF, stuCONFIG.Reles.Rele2.Tempo)
            mKernel.cfg_setReles(2, stuCONFIG.Reles.Rele3.Status, stuCONFIG.Reles.Rele3.TipoNANF, stuCONFIG.Reles.Rele3.Tempo)
            mKernel.cfg_setReles(3, stuCONFIG.Reles.Rele4.Status, stuCONFIG.Reles.Rele4.TipoNANF, stuCONFIG.Reles.Rele4.Tempo)
            mKernel.cfg_setReles(4, stuCONFIG.Reles.Rele5.Status, stuCONFIG.Reles.Rele5.TipoNANF, stuCONFIG.Reles.Rele5.Tempo)
            mKernel.cfg_setRevista(stuCONFIG.Revista.Tipo, stuCONFIG.Revista.PercentRevista)
            mKernel.cfg_setSensores(0, stuCONFIG.Sensores.Sensor1.Habilitado <> 0, stuCONFIG.Sensores.Sensor1.Porta <> 0, stuCONFIG.Sensores.Sensor1.Botao <> 0, stuCONFIG.Sensores.Sensor1.Rele1 <> 0, stuCONFIG.Sensores.Sensor1.Rele2 <> 0, stuCONFIG.Sensores.Sensor1.Rele3 <> 0, stuCONFIG.Sensores.Sensor1.Rele4 <> 0, stuCONFIG.Sensores.Sensor1.Rele5 <> 0)
            mKernel.cfg_setSensores(1, stuCONFIG.Sensores.Sensor2.Habilitado <> 0, stuCONFIG.Sensores.Sensor2.Porta <> 0, stuCONFIG.Sensores.Sensor2.Botao <> 0, stuCONFIG.Sensores.Sensor2.Rele1 <> 0, stuCONFIG.Sensores.Sensor2.Rele2 <> 0, stuCONFIG.Sensores.Sensor2.Rele3 <> 0, stuCONFIG.Sensores.Sensor2.Rele4 <> 0, stuCONFIG.Sensores.Sensor2.Rele5 <> 0)
            ' The times come straight from stuC7X because SConfiguracao is not used for them on
            ' the sending side.
            mKernel.cfg_setControleTempos(stuC7X.TimeoutProcessamento, stuC7X.LatenciaOffline)

            ' On failure the message comes from the kernel error cached by RetornaUltimoErro. The
            ' link is closed after the Try in both cases.
            stuRET.ErroComunicacao = Not mKernel.EnviaConfiguracao(H7xThread)
            If stuRET.ErroComunicacao Then stuRET.MensagemErro = RetornaErro()
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

    ''' <summary>
    ''' Returns False both when the device has no records and when the connection, the sync or the
    ''' query fails, so callers cannot tell these cases apart.
    ''' </summary>
    Public Function VerificaExistenciaRegistros(ByVal DadosEquip As stuEQUIPAMENTO) As Boolean
        Dim blnExistemRegistros As Boolean
        stuEQUIP = DadosEquip
        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                Return False
            End If

            If AguardaSincronia() = False Then
                Return False
            End If
        End If

        Try
            'Nro de dígito o aceitos é 6 até 16, verifica se existe registro no equipamento
            blnExistemRegistros = mKernel.ExistemRegistros(H7xThread)
        Catch ex As Exception
            blnExistemRegistros = False
        End Try

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If
        Return blnExistemRegistros
    End Function

    ''' <summary>
    ''' Reads the device configuration and merges it into stuC7X. It then writes the resulting
    ''' string back into DadosEquip.Config, which is ByRef, together with the Catraca flag. Fields
    ''' the device does not report, such as message texts, GPRS options and process IDs, keep the
    ''' values Conectar parsed from the same string.
    ''' </summary>
    Public Function RecebeConfiguracoes(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        Dim stuConfig As Kernel7x.SConfiguracao
        stuConfig = Nothing

        stuEQUIP = DadosEquip

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            stuRET.ErroComunicacao = Not mKernel.RecebeConfiguracao(H7xThread)
            If stuRET.ErroComunicacao Then
                stuRET.MensagemErro = RetornaErro()
                If Me.ComunicandoServidor = False Then
                    Desconectar()
                End If
                Return stuRET
            End If

            'Pega variáveis para fazer configuração
            stuConfig = RecebeConfigDoAlternativo()

            ' The link is released once the data has been copied out. The mapping below needs only
            ' the SConfiguracao already in memory.
            If Me.ComunicandoServidor = False Then
                Desconectar()
            End If

            If _cancelar_op Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Operação cancelada pelo usuário")
                Return stuRET
            End If

            ' Catraca belongs to the equipment record, not to the configuration string, so it is
            ' written to DadosEquip directly.
            DadosEquip.Catraca = stuConfig.CtrlAcessoEx.Catraca <> 0
            stuC7X.AntiModoEntSai = stuConfig.AntiPassBack.EntradaSaida <> 0
            stuC7X.AntiPassBack = stuConfig.AntiPassBack.Habilitado <> 0
            stuC7X.AntiTempoBloqueio = stuConfig.AntiPassBack.Tempo

            Select Case stuConfig.Controles.AutoOn
                Case Kernel7x.SAutoOn.ontAutoOnDesabilitado
                    stuC7X.AutoOn = 0
                Case Kernel7x.SAutoOn.ontEntradas
                    stuC7X.AutoOn = 1
                Case Kernel7x.SAutoOn.ontSaidas
                    stuC7X.AutoOn = 2
            End Select
            stuC7X.BiometriaOnline = stuConfig.Controles.BiometriaOnline <> 0
            stuC7X.CatracaDuploAc = stuConfig.CtrlAcessoEx.CatracaDupla <> 0
            stuC7X.CatracaInvertida = stuConfig.CtrlAcessoEx.CatracaInvertida <> 0
            Select Case stuConfig.CtrlAcesso
                Case Kernel7x.SCtrlAcesso.caLivreTodos
                    stuC7X.ControleAcesso = ControleAcesso7x.LivreparaTodos
                Case Kernel7x.SCtrlAcesso.caLivreNaoCadastrados
                    stuC7X.ControleAcesso = ControleAcesso7x.Livreparanãocadastrados
                Case Kernel7x.SCtrlAcesso.caBloqueioNaoCadastrados
                    stuC7X.ControleAcesso = ControleAcesso7x.Bloquearnãocadastrados
            End Select
            stuC7X.SomAoDigitar = stuConfig.Controles.Touch <> 0
            stuC7X.Digitais1p1 = stuConfig.Controles.Digitais11 <> 0
            ' Counts and enum-typed values such as keyboard, readers, relay status and revista are
            ' stored as the kernel enum's integer value.
            stuC7X.Digitos = stuConfig.NumDigitos
            stuC7X.DigitosAutomaticos = stuConfig.CodigoBarras.DigitosAutomatico <> 0
            stuC7X.EntradaViaTeclado = CInt(stuConfig.Teclado)
            stuC7X.Funcoes = stuConfig.Controles.FuncoesEspecificas <> 0
            ' Only the AutoOff time is kept. EnviaConfiguracoes later treats a time of 0 as
            ' disabled.
            stuC7X.HibernarTempo = stuConfig.AutoOff.Tempo
            stuC7X.Leitor1 = CInt(stuConfig.Leitores.Leitor1)
            stuC7X.Leitor2 = CInt(stuConfig.Leitores.Leitor2)
            stuC7X.Leitor3 = CInt(stuConfig.Leitores.Leitor3)
            stuC7X.LeitorasNDigitais = stuConfig.Controles.LeitorDigitalFree <> 0
            stuC7X.LetrasCrachas = stuConfig.CodigoBarras.Letras <> 0
            stuC7X.LiberarAmbos = stuConfig.Controles.CatBioLiberaAmbos <> 0
            stuC7X.Master = stuConfig.CtrlAcessoEx.AtivarMaster <> 0
            Select Case stuConfig.ModoComunicacao
                Case Kernel7x.SModoComunicacao.mcOffLine
                    stuC7X.ModoComunicacao = ModoCom7x.Offline
                Case Kernel7x.SModoComunicacao.mcOnline
                    stuC7X.ModoComunicacao = ModoCom7x.Online
                Case Kernel7x.SModoComunicacao.mcConsOnOff
                    stuC7X.ModoComunicacao = ModoCom7x.OnOff
                Case Kernel7x.SModoComunicacao.mcConsOnOffControlada
                    stuC7X.ModoComunicacao = ModoCom7x.OnOffCtrl
            End Select
            Select Case stuConfig.CtrlAcessoEx.Gravacao
                Case Kernel7x.SGravacao.gRBloqueados
                    stuC7X.ModoGravacao = ModoGravacao7x.GravarBloqueados
                Case Kernel7x.SGravacao.gRLiberados
                    stuC7X.ModoGravacao = ModoGravacao7x.GravarLiberados
                Case Kernel7x.SGravacao.gRNenhum
                    stuC7X.ModoGravacao = ModoGravacao7x.NaoGravar
                Case Kernel7x.SGravacao.gRTodos
                    stuC7X.ModoGravacao = ModoGravacao7x.GravarTodos
            End Select
            stuC7X.OcultarDigitos = stuConfig.CodigoBarras.OcultarDigitos <> 0
            stuC7X.PadraoD = stuConfig.CodigoBarras.PadraoD <> 0
            stuC7X.PadraoT = stuConfig.CodigoBarras.PadraoT <> 0
            stuC7X.Rele1Acionamento = CInt(stuConfig.Reles.Rele1.Status)
            If stuConfig.Reles.Rele1.TipoNANF = Kernel7x.SReleNANF.erNA Then stuC7X.Rele1NA = True Else stuC7X.Rele1NA = False
            stuC7X.Rele1Tempo = stuConfig.Reles.Rele1.Tempo
            stuC7X.Rele2Acionamento = CInt(stuConfig.Reles.Rele2.Status)
            If stuConfig.Reles.Rele2.TipoNANF = Kernel7x.SReleNANF.erNA Then stuC7X.Rele2NA = True Else stuC7X.Rele2NA = False
            stuC7X.Rele2Tempo = stuConfig.Reles.Rele2.Tempo
            ' Relay 3 in OnOff mode is stored as code 0. For relay 5, RecebeConfigDoAlternativo
            ' has already turned OnOff into disabled.
            If stuConfig.Reles.Rele3.Status = Kernel7x.SReleStatus.ersOnOff Then stuC7X.Rele3Acionamento = 0 Else stuC7X.Rele3Acionamento = CInt(stuConfig.Reles.Rele3.Status)
            If stuConfig.Reles.Rele3.TipoNANF = Kernel7x.SReleNANF.erNA Then stuC7X.Rele3NA = True Else stuC7X.Rele3NA = False
            stuC7X.Rele3Tempo = stuConfig.Reles.Rele3.Tempo
            stuC7X.Rele4Acionamento = CInt(stuConfig.Reles.Rele4.Status)
            If stuConfig.Reles.Rele4.TipoNANF = Kernel7x.SReleNANF.erNA Then stuC7X.Rele4NA = True Else stuC7X.Rele4NA = False
            stuC7X.Rele4Tempo = stuConfig.Reles.Rele4.Tempo
            stuC7X.Rele5Acionamento = CInt(stuConfig.Reles.Rele5.Status)
            If stuConfig.Reles.Rele5.TipoNANF = Kernel7x.SReleNANF.erNA Then stuC7X.Rele5NA = True Else stuC7X.Rele5NA = False
            stuC7X.Rele5Tempo = stuConfig.Reles.Rele5.Tempo
            stuC7X.RevistaPercentual = stuConfig.Revista.PercentRevista
            stuC7X.RevistaTipo = CInt(stuConfig.Revista.Tipo)
            stuC7X.Selecionados = stuConfig.DigitosSel.Selecionados
            stuC7X.Senha = stuConfig.Senha
            stuC7X.Sensor1Ativar = stuConfig.Sensores.Sensor1.Habilitado <> 0
            stuC7X.Sensor1Porta = stuConfig.Sensores.Sensor1.Porta <> 0
            ' Sensor relay flags arrive as 0 or -1, and multiplying by -1 turns each into a "0" or
            ' "1" character. For example, (-1, 0, -1, 0, 0) builds "10100", the mask
            ' RetornaSensorRele reads when sending.
            stuC7X.Sensor1Reles = (stuConfig.Sensores.Sensor1.Rele1 * -1).ToString
            stuC7X.Sensor1Reles += (stuConfig.Sensores.Sensor1.Rele2 * -1).ToString
            stuC7X.Sensor1Reles += (stuConfig.Sensores.Sensor1.Rele3 * -1).ToString
            stuC7X.Sensor1Reles += (stuConfig.Sensores.Sensor1.Rele4 * -1).ToString
            stuC7X.Sensor1Reles += (stuConfig.Sensores.Sensor1.Rele5 * -1).ToString
            stuC7X.Sensor2Ativar = stuConfig.Sensores.Sensor2.Habilitado <> 0
            stuC7X.Sensor2Porta = stuConfig.Sensores.Sensor2.Porta <> 0
            stuC7X.Sensor2Reles = (stuConfig.Sensores.Sensor2.Rele1 * -1).ToString
            stuC7X.Sensor2Reles += (stuConfig.Sensores.Sensor2.Rele2 * -1).ToString
            stuC7X.Sensor2Reles += (stuConfig.Sensores.Sensor2.Rele3 * -1).ToString
            stuC7X.Sensor2Reles += (stuConfig.Sensores.Sensor2.Rele4 * -1).ToString
            stuC7X.Sensor2Reles += (stuConfig.Sensores.Sensor2.Rele5 * -1).ToString
            stuC7X.Sinalizar50 = stuConfig.CtrlAcessoEx.Sinaliza50Percent <> 0
            stuC7X.TratarPeriodoBloqueio = stuConfig.Controles.BloqueiaPeriodo <> 0
            stuC7X.Visitantes = stuConfig.Controles.Visitantes <> 0
            stuC7X.TimeoutProcessamento = stuConfig.ControleTempos.ProcessamentoOnline
            stuC7X.LatenciaOffline = stuConfig.ControleTempos.LatenciaOffline

            ' Persists the merged model in the same positional format RetornaConfigEquipamento
            ' reads.
            DadosEquip.Config = RetornaString(stuC7X)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try
        Return stuRET
    End Function

#End Region

#Region "Configuração Bio-S - Utiliza Henry7x para acessar"
    ''' <summary>
    ''' Settings exchanged with RecebeConfigDSP and EnviaConfigDSP. Status is filled by the read.
    ''' </summary>
    Structure ConfigBio
        Public NivelSeguranca As Integer
        Public Velocidade As Integer
        Public Sensibilidade As Integer
        Public QualidadeImagem As Integer
        Public CondicaoIluminacao As Boolean
        Public Status As Boolean 'Indica se a configuração foi recebida com sucesso
    End Structure

    ''' <summary>
    ''' Calls RecebeConfigDSP until pConfigBio.Status comes back True, at most four times, because
    ''' Tentativas runs 0..3. A caller that passes Status already True gets no read. A True result
    ''' only means that no exception or cancel occurred; whether the data arrived is in
    ''' pConfigBio.Status.
    ''' </summary>
    Public Function RecebeConfigBioS(ByVal DadosEquip As stuEQUIPAMENTO, ByRef pConfigBio As ConfigBio) As Boolean
        Dim Tentativas As Integer
        stuEQUIP = DadosEquip

        Try
            If Me.ComunicandoServidor = False Then
                If Conectar() = False Then
                    Return False
                End If

                If AguardaSincronia() = False Then
                    Return False
                End If
            End If

            Do While pConfigBio.Status = False And Tentativas <= 3
                Tentativas += 1
                mKernel.RecebeConfigDSP(H7xThread, pConfigBio.NivelSeguranca, pConfigBio.Velocidade, pConfigBio.Sensibilidade, pConfigBio.QualidadeImagem, pConfigBio.CondicaoIluminacao, pConfigBio.Status)
                If _cancelar_op Then
                    If Me.ComunicandoServidor = False Then
                        Desconectar()
                    End If
                    Return False
                End If
            Loop

            If Me.ComunicandoServidor = False Then
                Desconectar()
            End If
            Return True
        Catch ex As Exception
            If Me.ComunicandoServidor = False Then
                Desconectar()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the five settings in one kernel call and returns that call's result. Any exception
    ''' returns False.
    ''' </summary>
    Public Function EnviaConfigBioS(ByVal DadosEquip As stuEQUIPAMENTO, ByRef pConfigBio As ConfigBio) As Boolean
        stuEQUIP = DadosEquip

        Try
            If Me.ComunicandoServidor = False Then
                If Conectar() = False Then
                    Return False
                End If

                If AguardaSincronia() = False Then
                    Return False
                End If
            End If

            Dim blnRet As Boolean
            blnRet = mKernel.EnviaConfigDSP(H7xThread, pConfigBio.NivelSeguranca, pConfigBio.Velocidade, pConfigBio.Sensibilidade, pConfigBio.QualidadeImagem, pConfigBio.CondicaoIluminacao)

            If Me.ComunicandoServidor = False Then
                Desconectar()
            End If
            Return blnRet
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Mapa de memória do equipamento"
    ''' <summary>
    ''' Memory layout of the device. VerificaFormatacao fills the first eight fields with the span
    ''' between consecutive partition starts, plus a fixed TotalMemoria. EnviaFormatacao reads the
    ''' group fields, together with the Ev* counts, as the quantities passed to the kernel's SR*
    ''' size functions.
    ''' </summary>
    Structure MemoriaHenry7x
        Public Funcoes As Integer
        Public Feriados As Integer
        Public Acionamentos As Integer
        Public ListaAcesso As Integer
        Public Periodos As Integer
        Public Horarios As Integer
        Public MsgEspecifica As Integer
        Public Registros As Integer
        Public TotalMemoria As Integer
        Public EvPerHorario As Integer
        Public EvEscalas As Integer
        Public EvHorEscalas As Integer
        Public EvMatPorMSG As Integer
    End Structure

    ''' <summary>
    ''' Reads the start address of each partition and turns the starts into span lengths. A zero
    ''' start is first replaced by the next partition's start, walking backwards from Registros, so
    ''' an unused group ends up with span 0.
    ''' </summary>
    Public Function VerificaFormatacao(ByVal DadosEquip As stuEQUIPAMENTO, ByRef MHenry As MemoriaHenry7x) As Boolean
        stuEQUIP = DadosEquip

        Try
            If Me.ComunicandoServidor = False Then
                If Conectar() = False Then
                    Return False
                End If

                If AguardaSincronia() = False Then
                    Return False
                End If
            End If

            'Consumo de memória de cada item do equipamento
            mKernel.RecebeParticionamento(H7xThread, MHenry.Funcoes, MHenry.Feriados, MHenry.Acionamentos, MHenry.ListaAcesso, MHenry.Periodos, MHenry.Horarios, MHenry.MsgEspecifica, MHenry.Registros)

            'Se MsgEspecifica for zero, pegará o mesmo valor de registro, por isso MsgEspecifica será igual a Registros
            If MHenry.MsgEspecifica = 0 Then MHenry.MsgEspecifica = MHenry.Registros
            'Se Hararios for zero, pegá o valor de MsgEspecifica
            If MHenry.Horarios = 0 Then MHenry.Horarios = MHenry.MsgEspecifica

            'Se Periodos for zero, pegá o valor de Horarios
            If MHenry.Periodos = 0 Then MHenry.Periodos = MHenry.Horarios

            'Se ListaAcesso for zero, pegá o valor de Periodos
            If MHenry.ListaAcesso = 0 Then MHenry.ListaAcesso = MHenry.Periodos

            'Se Acionamentos for zero, pegá o valor de ListaAcesso
            If MHenry.Acionamentos = 0 Then MHenry.Acionamentos = MHenry.ListaAcesso

            'Se Feriados for zero, pegá o valor de Acionamentos
            If MHenry.Feriados = 0 Then MHenry.Feriados = MHenry.Acionamentos

            'Se Funcoes for zero, pegá o valor de Feriados
            If MHenry.Funcoes = 0 Then MHenry.Funcoes = MHenry.Feriados

            ' Each subtraction reads the next field before the following line rewrites it, so the
            ' order of these lines matters. Example: starts &H200, &H300, 0, &H500, &H600, &H700,
            ' 0, &H900. Backfilling sets MsgEspecifica to &H900 and Acionamentos to &H500. The
            ' spans then become &H100, &H200, 0, &H100, &H100, &H200, 0, and Registros = &HFFFF -
            ' &H900 = &HF6FF.
            MHenry.TotalMemoria = &HFDFF
            MHenry.Funcoes = MHenry.Feriados - MHenry.Funcoes
            MHenry.Feriados = MHenry.Acionamentos - MHenry.Feriados
            MHenry.Acionamentos = MHenry.ListaAcesso - MHenry.Acionamentos
            MHenry.ListaAcesso = MHenry.Periodos - MHenry.ListaAcesso
            MHenry.Periodos = MHenry.Horarios - MHenry.Periodos
            MHenry.Horarios = MHenry.MsgEspecifica - MHenry.Horarios
            MHenry.MsgEspecifica = MHenry.Registros - MHenry.MsgEspecifica
            MHenry.Registros = &HFFFF - MHenry.Registros

            If Me.ComunicandoServidor = False Then
                Desconectar()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Turns group quantities into start addresses and sends them. Starting at &amp;H200, each
    ''' non-zero group is replaced by the current address, and the address advances by the size the
    ''' matching SR* function reports. Zero groups stay 0 and take no space, and Registros starts
    ''' where the last placed group ended.
    ''' </summary>
    Public Function EnviaFormatacao(ByVal DadosEquip As stuEQUIPAMENTO, ByVal CFGMem7x As MemoriaHenry7x) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        stuEQUIP = DadosEquip

        Dim Endereco As Integer
        Dim Taman As Integer

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            stuRET.ErroComunicacao = Not mKernel.RecebeConfiguracao(H7xThread)
            If stuRET.ErroComunicacao Then
                stuRET.MensagemErro = RetornaErro()
                If Me.ComunicandoServidor = False Then
                    Desconectar()
                End If
                Return stuRET
            End If
            If _cancelar_op Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Operação cancelada pelo usuário")
                If Me.ComunicandoServidor = False Then
                    Desconectar()
                End If
                Return stuRET
            End If

            'Endereço inicial para cálculo de tamanho
            Endereco = &H200
            ' Example: if SRFuncoes reports &H100, Feriados is 0 and SRAcionamentos reports &H80,
            ' then Funcoes starts at &H200, Feriados stays 0, Acionamentos starts at &H300 and the
            ' next group starts at &H380.
            Dim EnderecoOld As Integer = Endereco

            'Calcula o tamanho para o grupo de funções especiais
            If CFGMem7x.Funcoes <> 0 Then
                Taman = mKernel.SRFuncoes(CFGMem7x.Funcoes) 'MST7X_PR_ADD_FUNCOES
                CFGMem7x.Funcoes = EnderecoOld
                Endereco += Taman
                EnderecoOld = Endereco
            End If

            'Calcula o tamanho para o grupo de feriados
            If CFGMem7x.Feriados <> 0 Then
                Taman = mKernel.SRFeriados(CFGMem7x.Feriados) 'MST7X_PR_ADD_FERIADOS
                CFGMem7x.Feriados = EnderecoOld
                Endereco += Taman
                EnderecoOld = Endereco
            End If

            'Calcula o tamanho para o grupo de Acionamentos
            If CFGMem7x.Acionamentos <> 0 Then
                Taman = mKernel.SRAcionamentos(CFGMem7x.Acionamentos) 'MST7X_PR_ADD_ACIONAMENTO
                CFGMem7x.Acionamentos = EnderecoOld
                Endereco += Taman
                EnderecoOld = Endereco
            End If

            'Calcula o tamanho para o grupo de Lista de Acesso
            If CFGMem7x.ListaAcesso <> 0 Then
                Taman = mKernel.SRListaAcesso(CFGMem7x.ListaAcesso)
                CFGMem7x.ListaAcesso = EnderecoOld
                Endereco += Taman
                EnderecoOld = Endereco
            End If

            'Calcula o tamanho para o grupo de Períodos
            If CFGMem7x.Periodos <> 0 Then
                Taman = mKernel.SRPeriodos(CFGMem7x.Periodos) 'MST7X_PR_ADD_PERIODOS
                CFGMem7x.Periodos = EnderecoOld
                Endereco += Taman
                EnderecoOld = Endereco
            End If

            'Calcula o tamanho para o grupo Horarios Especiais  
            If CFGMem7x.Horarios <> 0 Then
                ' The size of the Horarios group also depends on the three Ev* counts, which are
                ' passed through unchanged.
                Taman = mKernel.SRHorariosEscalas(CFGMem7x.Horarios, CFGMem7x.EvPerHorario, CFGMem7x.EvEscalas, CFGMem7x.EvHorEscalas) ' MST7X_PR_ADD_HORARIOS
                CFGMem7x.Horarios = EnderecoOld
                Endereco += Taman
                EnderecoOld = Endereco
            End If

            'Calcula o tamanho para o grupo de mensagens específicas  
            If CFGMem7x.MsgEspecifica <> 0 Then
                Taman = mKernel.SRMsgEspecifica(CFGMem7x.MsgEspecifica, CFGMem7x.EvMatPorMSG) 'MST7X_PR_ADD_MSGESPECIFICAS
                CFGMem7x.MsgEspecifica = EnderecoOld
                Endereco += Taman
                EnderecoOld = Endereco
            End If

            ' Registros always receives the first address after every placed group, even when all
            ' groups were zero, in which case it is &H200.
            CFGMem7x.Registros = EnderecoOld 'MST7X_PR_ADD_REGISTROS

            If mKernel.EnviaParticionamento(H7xThread, CFGMem7x.Funcoes, CFGMem7x.Feriados, CFGMem7x.Acionamentos, CFGMem7x.ListaAcesso, CFGMem7x.Periodos, CFGMem7x.Horarios, CFGMem7x.MsgEspecifica, CFGMem7x.Registros) Then
                stuRET.ErroComunicacao = False
                stuRET.MensagemErro = ""
            Else
                'Conforme padrão do Henry
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = RetornaErro()
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

#End Region

#Region "Mensagens Padrão"

    ''' <summary>
    ''' Reads the standard, entry and exit display messages. The six text lines are written straight
    ''' into stuC7X by reference. Styles and times are copied, and DadosEquip.Config rewritten, only
    ''' when the kernel reports Agendada. The clock-message time is read but not stored.
    ''' </summary>
    Public Function RecebeMsgPadrao(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        stuEQUIP = DadosEquip

        Dim Estilo As Kernel7x.SMsgEstilo
        Dim EntradaEstilo As Kernel7x.SMsgEstilo
        Dim SaidaEstilo As Kernel7x.SMsgEstilo

        Dim Agendada As Boolean
        Dim TempoEntrada As Byte
        Dim TempoSaida As Byte
        Dim TempoMsgRelogio As Byte

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            mKernel.RecebeMsgPadrao(H7xThread, Estilo, EntradaEstilo, SaidaEstilo, stuC7X.MSGPadraoLinha1, stuC7X.MSGPadraoLinha2, stuC7X.MSGEntradaLinha1, stuC7X.MSGEntradaLinha2, stuC7X.MSGSaidaLinha1, stuC7X.MSGSaidaLinha2, TempoMsgRelogio, TempoEntrada, TempoSaida, Agendada)
            If _cancelar_op Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Operação cancelada pelo usuário")
                If Me.ComunicandoServidor = False Then
                    Desconectar()
                End If
                Return stuRET
            End If
            ' Standard message styles use codes 0..2, and entry and exit styles use 0..4. A style
            ' outside these cases leaves the previous code in stuC7X.
            If Agendada Then
                Select Case Estilo
                    Case Kernel7x.SMsgEstilo.mePadraoIU400
                        stuC7X.MSGPadraoEstilo = 0
                    Case Kernel7x.SMsgEstilo.mePadraoProvisorio
                        stuC7X.MSGPadraoEstilo = 1
                    Case Kernel7x.SMsgEstilo.mePadraoTecnosistemas
                        stuC7X.MSGPadraoEstilo = 2
                End Select

                Select Case EntradaEstilo
                    Case Kernel7x.SMsgEstilo.mePadraoIU400
                        stuC7X.MSGEntradaEstilo = 0
                    Case Kernel7x.SMsgEstilo.mePadraoInner
                        stuC7X.MSGEntradaEstilo = 1
                    Case Kernel7x.SMsgEstilo.mePadraoProvisorio
                        stuC7X.MSGEntradaEstilo = 2
                    Case Kernel7x.SMsgEstilo.mePadraoTecnosistemas
                        stuC7X.MSGEntradaEstilo = 3
                    Case Kernel7x.SMsgEstilo.mePadraoVisual
                        stuC7X.MSGEntradaEstilo = 4
                End Select

                Select Case SaidaEstilo
                    Case Kernel7x.SMsgEstilo.mePadraoIU400
                        stuC7X.MSGSaidaEstilo = 0
                    Case Kernel7x.SMsgEstilo.mePadraoInner
                        stuC7X.MSGSaidaEstilo = 1
                    Case Kernel7x.SMsgEstilo.mePadraoProvisorio
                        stuC7X.MSGSaidaEstilo = 2
                    Case Kernel7x.SMsgEstilo.mePadraoTecnosistemas
                        stuC7X.MSGSaidaEstilo = 3
                    Case Kernel7x.SMsgEstilo.mePadraoVisual
                        stuC7X.MSGSaidaEstilo = 4
                End Select

                stuC7X.MSGEntradaTempo = TempoEntrada
                stuC7X.MSGSaidaTempo = TempoSaida

                DadosEquip.Config = RetornaString(stuC7X)
            Else
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = RetornaErro()
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

    ''' <summary>
    ''' Inverse of RecebeMsgPadrao. Style codes become SMsgEstilo values, and codes outside the
    ''' listed cases send the enum's default. Tira_Acentos strips accents from all six lines, the
    ''' clock-message time is sent as 0, and the entry and exit times must fit in a byte.
    ''' </summary>
    Public Function EnviaMsgPadrao(ByVal DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        stuEQUIP = DadosEquip

        Dim Estilo As Kernel7x.SMsgEstilo
        Dim EntradaEstilo As Kernel7x.SMsgEstilo
        Dim SaidaEstilo As Kernel7x.SMsgEstilo

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            Select Case stuC7X.MSGPadraoEstilo
                Case 0
                    Estilo = Kernel7x.SMsgEstilo.mePadraoIU400
                Case 1
                    Estilo = Kernel7x.SMsgEstilo.mePadraoProvisorio
                Case 2
                    Estilo = Kernel7x.SMsgEstilo.mePadraoTecnosistemas
            End Select

            Select Case stuC7X.MSGEntradaEstilo
                Case 0
                    EntradaEstilo = Kernel7x.SMsgEstilo.mePadraoIU400
                Case 1
                    EntradaEstilo = Kernel7x.SMsgEstilo.mePadraoInner
                Case 2
                    EntradaEstilo = Kernel7x.SMsgEstilo.mePadraoProvisorio
                Case 3
                    EntradaEstilo = Kernel7x.SMsgEstilo.mePadraoTecnosistemas
                Case 4
                    EntradaEstilo = Kernel7x.SMsgEstilo.mePadraoVisual
            End Select

            Select Case stuC7X.MSGSaidaEstilo
                Case 0
                    SaidaEstilo = Kernel7x.SMsgEstilo.mePadraoIU400
                Case 1
                    SaidaEstilo = Kernel7x.SMsgEstilo.mePadraoInner
                Case 2
                    SaidaEstilo = Kernel7x.SMsgEstilo.mePadraoProvisorio
                Case 3
                    SaidaEstilo = Kernel7x.SMsgEstilo.mePadraoTecnosistemas
                Case 4
                    SaidaEstilo = Kernel7x.SMsgEstilo.mePadraoVisual
            End Select

            Dim Resp As Boolean
            Resp = mKernel.EnviaMsgPadrao(H7xThread, Estilo, EntradaEstilo, SaidaEstilo, Tira_Acentos(stuC7X.MSGPadraoLinha1), Tira_Acentos(stuC7X.MSGPadraoLinha2), Tira_Acentos(stuC7X.MSGEntradaLinha1), Tira_Acentos(stuC7X.MSGEntradaLinha2), Tira_Acentos(stuC7X.MSGSaidaLinha1), Tira_Acentos(stuC7X.MSGSaidaLinha2), 0, CByte(stuC7X.MSGEntradaTempo), CByte(stuC7X.MSGSaidaTempo))
            If Not Resp Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = RetornaErro()
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

#End Region

#Region "Cartucho"

    ''' <summary>
    ''' Always opens its own connection, regardless of ComunicandoServidor, asks the kernel to
    ''' remove the USB cartridge, and disconnects. True means only that no exception occurred; the
    ''' return does not depend on the USB_Remove result.
    ''' </summary>
    Public Function DesconectarCartucho(ByVal DadosEquip As stuEQUIPAMENTO) As Boolean
        stuEQUIP = DadosEquip
        Try
            If Conectar() = False Then
                Return False
            End If
            Dim Retorno As Boolean = mKernel.USB_Remove
            Desconectar()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates the kernel if needed. When the COM object cannot be created, the fixed text "Não
    ''' instalado" is returned instead of a version.
    ''' </summary>
    Public Function RetornaVersaoKernel() As String
        If CriaKernel() = False Then
            Return "Não instalado"
        End If
        Return mKernel.Versao
    End Function

#End Region

#Region "Envio Data Hora"
    ''' <summary>
    ''' Sends the PC's current local time (Now) to the device. Cartridge (USB) links are refused
    ''' before any connection is opened.
    ''' </summary>
    Public Function EnviaDataHora(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        stuEQUIP = DadosEquip

        If stuEQUIP.TipoComunicacao = TipoComunicacao.USB Then
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não é possível enviar data e hora quando comunicando via cartucho")
            Return stuRET
        End If

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try

            Dim Resp As Boolean

            tentativas_gprs = 0
            ' Retried only on GPRS kernel errors. The Resp of the last attempt decides the result.
            Do
                _Ultimo_Erro_Kernel = 0
                Resp = mKernel.EnviaDataHora(H7xThread, Now)
                If ContinuarTentando() = False Then Exit Do
            Loop

            If Resp Then
                stuRET.ErroComunicacao = False
            Else
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = RetornaErro()
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

#End Region

#Region "Pessoas"
    Public Function EnviarPessoasHorarios(ByRef DadosEquip As stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean, Optional ByVal SomenteMasters As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        Dim ConsultaServer As Consultas = New Consultas(minhaSESSAO)
        Dim Filtro As New Text.StringBuilder
        Dim Dt As DataTable
        Dim Estado7x As Kernel7x.SAcessoOffline
        Dim i As Integer
        Dim x As Integer
        Dim ii As Integer
        Dim Periodo As Kernel7x.SPeriodo
        Dim PeriodoTotal As List(Of Kernel7x.SPeriodo)
        Dim PeriodoStr As Text.StringBuilder
        Dim HorNovo As Byte
        Dim Solteiro As Boolean
        Dim Master As Boolean
        Dim itemContinuar As Boolean
        Dim Old_stuc7x As Boolean
        Dim TodosHorarios As DataTable
        Dim PeriodosHor As DataTable
        Dim HorRet As Integer
        Dim TelaMensagem() As String
        Dim Acessos As Integer = 0

        stuEQUIP = DadosEquip

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        mKernel.BeginLargeTransfer(H7xThread)

        ' Maps each access level (nivel) of this equipment to its schedule. It is used for people
        ' whose own horario_id is 1.
        PeriodosHor = ConsultaServer.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " & stuEQUIP.ID.ToString)

        'cria lista de todos os horarios
        If minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineClubeNet _
            Or minhaSESSAO.TipoSistema = TiposSistema.ClubeNet _
            Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineAcademiaNet _
            Or minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
            ' Schedules kept for the device are ids above 2 for the listed system types and every
            ' id except 1 otherwise. The row position in this ordered table becomes the schedule
            ' number sent.
            TodosHorarios = ConsultaServer.RetornaTabela("select id from horarios where id > 2 order by id")
        Else
            TodosHorarios = ConsultaServer.RetornaTabela("select id from horarios where id <> 1 order by id")
        End If

        ' The optional filters restrict the list to people without fingerprints, to those not in
        ' estado 1, or to masters.
        Filtro.Append("SELECT n_identificador, sem_digital, horario_id, estado, classificacao_id, ")
        Filtro.Append("master, h7x_configs, id FROM pessoas ")
        Filtro.Append("WHERE n_identificador is not null")
        If SomenteSemDigital Then
            Filtro.Append(" AND sem_digital = ")
            Filtro.Append(ConsultaServer.BooleanSQL(True))
        End If
        If IgnorarBloqueados Then
            Filtro.Append(" AND estado <> ")
            Filtro.Append(1)
        End If
        If SomenteMasters Then
            Filtro.Append(" AND master = ")
            Filtro.Append(ConsultaServer.BooleanSQL(True))
        End If
        ' Sorted numerically by casting n_identificador to bigint, so every identifier must be
        ' numeric text for the query to run.
        Filtro.Append(" ORDER BY cast(n_identificador as bigint)")

        Try
            Dt = ConsultaServer.RetornaTabela(Filtro.ToString())
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao abrir tabela") & " " & minhaSESSAO.TraduzPalavra("de").ToLower & " " & _
                minhaSESSAO.TraduzPalavra("pessoas").ToLower
            ' Jumps to the common exit, which still ends the large transfer and disconnects.
            GoTo Saida
        End Try

        Try
            For i = 0 To Dt.Rows.Count - 1
                ' HorNovo starts at 0 for each person and stays 0 whenever no schedule position is
                ' found.
                HorNovo = 0
                ' estado 0 is sent as normal with a schedule, 2 as blocked, and every other value
                ' as DesbloqueadoComExcecoes.
                Select Case CType(Dt.Rows(i)("estado"), Byte)
                    Case 0
                        Estado7x = Kernel7x.SAcessoOffline.aoNormal

                        'Estado 0 indica que a pessoa está vinculada, será usado estado liberado até informar que está livre para tds,
                        'porém, será necessário verificar se horário de acesso da pessoa é normal
                        If CInt(Dt.Rows(i)("horario_id")) = 1 Then

                            HorRet = RetornaNivelIDPorPessoaEquipamento(CInt(Dt.Rows(i)("id")), DadosEquip.ID, minhaSESSAO)
                            'está vinculada, será usado estado liberado até informar que está livre para tds,
                            'porém, será necessário verificar o horário que está sendo utilizado

                            'achou o horário correto
                            PeriodosHor.DefaultView.RowFilter = "nivel_id = " & HorRet.ToString

                            'encontrou horário?
                            If PeriodosHor.DefaultView.Count = 0 Then
                                Estado7x = Kernel7x.SAcessoOffline.aoDesbloqueadoComExcecoes 'cadastro novo, envia para equipamento em modo desbloqueado, senão funcionários serão bloqueados e ficaria algumas horas engodando o equipamento
                            Else

                                'o cadastro foi verificado agora, é possível que tenha sido alterado, neste caso, marca como cadastro novo de horário
                                If CInt(PeriodosHor.DefaultView.Item(0).Row.Item("horario_id")) = 1 Then
                                    Estado7x = Kernel7x.SAcessoOffline.aoBloqueado
                                Else
                                    'o horário está alterado para 24 horas ou para vinculado, então procura horário especial correspondente para plicar
                                    For x = 0 To TodosHorarios.Rows.Count - 1
                                        'achou o horário correto
                                        If CInt(PeriodosHor.DefaultView.Item(0).Row.Item("horario_id")) = CInt(TodosHorarios.Rows(x).Item("id")) Then
                                            'equipamento utiliza a tabela de horário especial baseado em 1 não em 0
                                            HorNovo = CByte(x)
                                            Exit For
                                        End If
                                    Next
                                End If

                            End If 'encontrou horário?

                        Else
                            For x = 0 To TodosHorarios.Rows.Count - 1
                                'achou o horário correto
                                If CInt(Dt.Rows(i)("horario_id")) = CInt(TodosHorarios.Rows(x).Item("id")) Then
                                    'equipamento utiliza a tabela de horário especial baseado em 1 não em 0
                                    HorNovo = CByte(x)
                                    Exit For
                                End If
                            Next
                        End If
                    Case 2 'Bloqueado
                        Estado7x = Kernel7x.SAcessoOffline.aoBloqueado
                    Case Else '0 normal - 1 bloqueado por periodo - inativo
                        Estado7x = Kernel7x.SAcessoOffline.aoDesbloqueadoComExcecoes
                End Select
                ' Solteiro is True for people with fingerprints, i.e. sem_digital False.
                ' classificacao_id 1 sets the flag passed as the last Add_ItemAcesso argument.
                Solteiro = Not CBool(Dt.Rows(i).Item("sem_digital"))
                Master = CBool(Dt.Rows(i).Item("master"))
                If CInt(Dt.Rows(i)("classificacao_id")) = 1 Then
                    Old_stuc7x = True
                Else
                    Old_stuc7x = False
                End If


                ' With IgnorarBloqueados, anyone resolved to DesbloqueadoComExcecoes is not sent
                ' and is only counted in Acessos. The SQL has already removed estado 1, so this
                ' catches the other estados and the no-level case.
                If IgnorarBloqueados And Estado7x = Kernel7x.SAcessoOffline.aoDesbloqueadoComExcecoes Then
                    itemContinuar = True
                Else
                    itemContinuar = False
                End If

                If itemContinuar Then
                    'equipamento não recebe
                    Acessos += 1
                Else
                    Dim stuc7x As Config7xPessoa = RetornaConfig7xPessoa(Dt.Rows(i)("h7x_configs"))
                    ' Identifiers are left-padded with zeros to 20 characters, e.g. "1234" becomes
                    ' sixteen zeros followed by 1234.
                    mKernel.Add_ItemAcesso(H7xThread, CStr(Dt.Rows(i).Item("n_identificador")).PadLeft(20, "0"c), HorNovo, Estado7x, Nothing, Nothing, False, stuc7x.Rele1, stuc7x.Rele2, stuc7x.Rele3, Solteiro, Master, Old_stuc7x)
                End If
            Next i

            'Adiciona CID especial para dependentes SST e para acesso em geral que é feito por QRCode (ConnectID)
            Using FuncoesEspeciais As DataTable = ConsultaServer.RetornaTabela("select numero from numeros_especiais")
                ' After the For loop, i equals the number of people rows. Incrementing it for each
                ' special number added keeps i counting every item queued.
                For Each LinhaFuncEspecial As DataRow In FuncoesEspeciais.Rows
                    'Primeiro verifica se já existe um cadastro com mesmo identificador, pois poderia conceder um acesso indevido
                    Dt.DefaultView.RowFilter = "n_identificador = '" & LinhaFuncEspecial("numero").ToString & "'"
                    If Dt.DefaultView.Count = 0 Then
                        'Adiciona a função especial como bloqueado, pois o controlador assume acesso total com o bloqueio, uma vez que não é preciso validar horário
                        i += 1
                        mKernel.Add_ItemAcesso(H7xThread, LinhaFuncEspecial("numero").ToString.PadLeft(20, "0"c), 0, Kernel7x.SAcessoOffline.aoBloqueado, Nothing, Nothing, False, False, False, False, False, False, True)
                    End If
                Next
            End Using

            PeriodosHor.Dispose()
            Dt.Dispose()

            'descarta as pessoas que não irão para o equipamento
            i -= Acessos

            ' Example: 10 people rows, 2 skipped and 1 special number added give i = 10 + 1 - 2 =
            ' 9 items reported.
            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando") & " " & i.ToString & " " & minhaSESSAO.TraduzPalavra("pessoas").ToLower & "...")

            tentativas_gprs = 0
            ' Sends the queued access list, retrying only on GPRS kernel errors.
            Do
                _Ultimo_Erro_Kernel = 0
                stuRET.ErroComunicacao = Not mKernel.EnviaListaAcesso(H7xThread)
                If ContinuarTentando() = False Then Exit Do
            Loop

            If stuRET.ErroComunicacao Then
                stuRET.MensagemErro = RetornaErro()
                GoTo Saida
            End If
            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("concluído").ToLower)

            ' PeriodoTotal holds each distinct period once, in the order it was added to the
            ' kernel. PeriodoStr collects, per schedule, the 1-based numbers of its periods.
            PeriodoTotal = New List(Of Kernel7x.SPeriodo)
            PeriodoStr = New Text.StringBuilder

            'Envia todos horários
            Dt = ConsultaServer.RetornaTabela("select horario_id, inicio, fim, seg, ter, qua, qui, sex, sab,  dom, fer from horarios_itens order by horario_id, inicio")
            For i = 0 To TodosHorarios.Rows.Count - 1
                Dim DtV As DataTable = Dt
                ' DtV is the same table as Dt, so this filters Dt's shared DefaultView down to one
                ' schedule's rows, kept in the query order by inicio.
                DtV.DefaultView.RowFilter = "horario_id = " & CStr(TodosHorarios.Rows(i).Item("id"))

                For ii = 0 To DtV.DefaultView.Count - 1
                    'envia periodo
                    Periodo.Dias.Segunda = CShort(DtV.DefaultView.Item(ii).Row.Item("seg"))
                    Periodo.Dias.Terca = CShort(DtV.DefaultView.Item(ii).Row.Item("ter"))
                    Periodo.Dias.Quarta = CShort(DtV.DefaultView.Item(ii).Row.Item("qua"))
                    Periodo.Dias.Quinta = CShort(DtV.DefaultView.Item(ii).Row.Item("qui"))
                    Periodo.Dias.Sexta = CShort(DtV.DefaultView.Item(ii).Row.Item("sex"))
                    Periodo.Dias.Sabado = CShort(DtV.DefaultView.Item(ii).Row.Item("sab"))
                    Periodo.Dias.Domingo = CShort(DtV.DefaultView.Item(ii).Row.Item("dom"))
                    Periodo.Dias.Feriado = CShort(DtV.DefaultView.Item(ii).Row.Item("fer"))

                    Periodo.Horario = CDate(DtV.DefaultView.Item(ii).Row.Item("inicio"))
                    ' Tolerancia holds the difference between Minutos of fim and of inicio, capped
                    ' at 255 so that it fits in a byte; a difference of 270 is sent as 255. A fim
                    ' before inicio gives a negative value, which CByte rejects, and the run ends
                    ' in the Catch.
                    x = Minutos(CStr(DtV.DefaultView.Item(ii).Row.Item("fim"))) - Minutos(CStr(DtV.DefaultView.Item(ii).Row.Item("inicio")))
                    If x > 255 Then x = 255
                    Periodo.Tolerancia = CByte(x)

                    ' Linear search for an equal period. When none matches, x ends equal to Count,
                    ' which both signals a new period and is the index it will receive.
                    For x = 0 To PeriodoTotal.Count - 1
                        If Object.Equals(PeriodoTotal(x), Periodo) Then Exit For
                    Next

                    If x = PeriodoTotal.Count Then
                        PeriodoTotal.Add(Periodo)
                        mKernel.Add_Periodo(H7xThread, Periodo.Horario, Periodo.Tolerancia, Periodo.Dias.Domingo <> 0, Periodo.Dias.Segunda <> 0, _
                            Periodo.Dias.Terca <> 0, Periodo.Dias.Quarta <> 0, Periodo.Dias.Quinta <> 0, Periodo.Dias.Sexta <> 0, _
                            Periodo.Dias.Sabado <> 0, Periodo.Dias.Feriado <> 0)
                    End If
                    ' Each period is referenced by its 1-based number in three digits. Schedule A
                    ' with new periods P1 and P2, plus schedule B reusing P2, produce
                    ' "001002;002;".
                    PeriodoStr.Append((x + 1).ToString("000"))
                Next
                DtV = Nothing
                ' A ';' closes every schedule, the last one included, so the split below ends with
                ' an empty element.
                PeriodoStr.Append(";"c)
            Next

            Dt.Dispose()
            TodosHorarios.Dispose()


            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando") & " " & PeriodoTotal.Count.ToString & " " & minhaSESSAO.TraduzPalavra("períodos").ToLower & "...")
            tentativas_gprs = 0
            Do
                _Ultimo_Erro_Kernel = 0
                stuRET.ErroComunicacao = Not mKernel.EnviaPeriodos(H7xThread)
                If ContinuarTentando() = False Then Exit Do
            Loop

            If stuRET.ErroComunicacao Then
                stuRET.MensagemErro = RetornaErro()
                GoTo Saida
            End If
            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("concluído").ToLower)

            ' Splitting "001002;002;" gives "001002", "002" and "", so the loop stops at Length -
            ' 2 to skip the empty tail. After the loop, i equals the number of schedules shown in
            ' the progress message.
            TelaMensagem = PeriodoStr.ToString.Split(";"c)

            'Envia todas combinações de horários
            For i = 0 To TelaMensagem.Length - 2
                mKernel.Add_Horario(H7xThread, CStr(TelaMensagem(i)), HorRet)
            Next i
            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando") & " " & i.ToString & " " & minhaSESSAO.TraduzPalavra("horários").ToLower & "...")

            tentativas_gprs = 0
            Do
                _Ultimo_Erro_Kernel = 0
                ' Sends the queued schedules with the same GPRS-only retry rule as the other
                ' transfers.
                stuRET.ErroComunicacao = Not mKernel.EnviaHorarios(H7xThread)
                If ContinuarTentando() = False Then Exit Do
            Loop

            If stuRET.ErroComunicacao Then
                stuRET.MensagemErro = RetornaErro()
                GoTo Saida
            Else
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("concluído").ToLower)
            End If

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

Saida:
        mKernel.EndLargeTransfer(H7xThread)
        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

    ''' <summary>
    ''' Downloads the device's fingerprint user list into Lista. After up to five
    ''' Bio_RecListaUsuarios attempts, Bio_GetUsuario is called repeatedly and each user is appended
    ''' until it returns an empty identifier.
    ''' </summary>
    Public Function RecebeListaDigitais(ByRef DadosEquip As stuEQUIPAMENTO, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        Dim NIdentificador As String = ""
        Dim Template As String = ""
        Dim DedoCod As Byte
        Dim Existe As Integer
        stuRET = Nothing

        Dim Master As Boolean

        Dim blnRet As Boolean

        stuEQUIP = DadosEquip

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If
            ' USB links cannot manage fingerprints. The check runs after connecting, so the link
            ' is closed again before returning.
            If stuEQUIP.TipoComunicacao = TipoComunicacao.USB Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não é possível manipular digitais via USB")
                Desconectar()
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            mKernel.BeginLargeTransfer(H7xThread)

            ' A count of zero or less jumps straight to Saida and returns success with Lista
            ' unchanged.
            Existe = mKernel.Bio_UsuariosQuant(H7xThread)
            If Existe <= 0 Then
                GoTo Saida 'não precisa continuar com o restante dos processos porque não há registro
            End If
            Dim Tentativas As Integer = 1
            Do
                ' Tentativas starts at 1 and the loop runs while it is at most 5, so the list
                ' request is tried five times at most.
                blnRet = mKernel.Bio_RecListaUsuarios(H7xThread)
                If blnRet Then
                    Do
                        mKernel.Bio_GetUsuario(H7xThread, NIdentificador, Template, DedoCod, Master)
                        If NIdentificador <> "" Then
                            ' The finger code becomes a letter, 0 becoming "A" and 1 "B". This is
                            ' the inverse of the Asc(...) - 65 conversion used when templates are
                            ' sent and received.
                            Lista.IncluirLinha(NIdentificador, Chr(DedoCod + 65), Master, False, Template, Nothing)
                        Else
                            Exit Do
                        End If
                    Loop
                    Exit Do
                Else
                    Tentativas += 1
                End If
            Loop While Tentativas <= 5
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

Saida:
        mKernel.EndLargeTransfer(H7xThread)

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

    ''' <summary>
    ''' Deletes every template on the device in one kernel call. On failure the cached kernel code
    ''' is logged and a translated message is returned.
    ''' </summary>
    Public Function ApagarDigitaisTodas(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        stuEQUIP = DadosEquip

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If stuEQUIP.TipoComunicacao = TipoComunicacao.USB Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não é possível manipular digitais via USB")
                Desconectar()
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            mKernel.BeginLargeTransfer(H7xThread)

            ' The logged exception carries only the numeric kernel code, while the user sees the
            ' translated text.
            If Not mKernel.Bio_DelTemplateTodas(H7xThread) Then
                GravaErro(minhaSESSAO, New Exception("KernelLastError: " & RetornaUltimoErro().ToString))
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível apagar") & " " & minhaSESSAO.TraduzPalavra("todas").ToLower & " " & _
                    minhaSESSAO.TraduzPalavra("as").ToLower & " " & minhaSESSAO.TraduzPalavra("digitais").ToLower
            End If

            mKernel.EndLargeTransfer(H7xThread)

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

    ''' <summary>
    ''' Deletes templates by code in array order and stops at the first failure, appending the
    ''' kernel error text to the message. Templates deleted before the failure stay deleted.
    ''' </summary>
    Public Function ApagarDigitais(ByRef DadosEquip As stuEQUIPAMENTO, ByRef ArrayDigitais() As String) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        stuEQUIP = DadosEquip

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If
            If stuEQUIP.TipoComunicacao = TipoComunicacao.USB Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não é possível manipular digitais via USB")
                Desconectar()
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            mKernel.BeginLargeTransfer(H7xThread)

            For i As Integer = 0 To ArrayDigitais.Length - 1
                ' Each template code is deleted individually. The first refusal ends the loop, and
                ' the transfer is closed right after.
                If Not mKernel.Bio_DelTemplate(H7xThread, ArrayDigitais(i), True) Then
                    stuRET.ErroComunicacao = True
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível apagar") & " " & _
                    minhaSESSAO.TraduzPalavra("as").ToLower & " " & minhaSESSAO.TraduzPalavra("digitais").ToLower
                    stuRET.MensagemErro += vbCrLf + "Mensagem Kernel: " + RetornaErro()
                    Exit For
                End If
            Next

            mKernel.EndLargeTransfer(H7xThread)

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

    ''' <summary>
    ''' For each row of Lista, fetches its template from the device and replaces the locally stored
    ''' digital that has the same template_codigo. The first template that still comes back empty
    ''' after its retries aborts the remaining rows, and rows processed before it stay saved.
    ''' </summary>
    Public Function RecebeDigitais(ByRef DadosEquip As stuEQUIPAMENTO, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        Dim Template As String = Nothing

        Dim CtrlDigitais As PessoasDigitais = New PessoasDigitais(minhaSESSAO)
        Dim Digital As PessoasDigitais.stuDIGITAL
        Dim TemplateByte() As Byte
        Dim Contagem As Integer

        stuEQUIP = DadosEquip

        Dim Tentativas As Integer

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If
            If stuEQUIP.TipoComunicacao = TipoComunicacao.USB Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não é possível manipular digitais via USB")
                Desconectar()
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            mKernel.BeginLargeTransfer(H7xThread)
            For Contagem = 0 To Lista.Rows.Count - 1
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Recebendo") & " " & (Contagem + 1).ToString & " " & minhaSESSAO.TraduzPalavra("de") & " " & Lista.Rows.Count.ToString)
                'tenta 5 vezes conseguir digitais

                Tentativas = 1
                Do
                    ' An empty or Nothing template counts as a failed attempt, followed by a
                    ' one-second wait. Five attempts at most are made per row.
                    Template = mKernel.Bio_RecTemplate(H7xThread, Lista.Rows(Contagem).Item("template_codigo").ToString)
                    If IsNothing(Template) OrElse Template.Length = 0 Then
                        Thread.Sleep(1000)
                    Else
                        Exit Do
                    End If
                    Tentativas += 1
                Loop While Tentativas <= 5

                If IsNothing(Template) OrElse Template.Length = 0 Then
                    stuRET.ErroComunicacao = True
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao receber a digital") & " '" & Lista.Rows(Contagem).Item("template_codigo").ToString & "'. " & _
                        minhaSESSAO.TraduzPalavra("O recebimento foi cancelado")
                    stuRET.MensagemErro = stuRET.MensagemErro & vbCrLf & minhaSESSAO.TraduzPalavra("Mensagem") & " Kernel: " & RetornaErro()
                    GoTo Saida
                Else
                    'Remove o template antigo inserindo um identico novo
                    CtrlDigitais.ExcluirDigital(Lista.Rows(Contagem)("template_codigo").ToString)

                    ' The structure is reset so that values from the previous row do not carry
                    ' over; for example, PessoaID stays 0 when pessoa_id is DBNull.
                    Digital = Nothing
                    'passa para estrutura de gravação
                    If Not IsDBNull(Lista.Rows(Contagem).Item("pessoa_id")) Then
                        Digital.PessoaID = CInt(Lista.Rows(Contagem).Item("pessoa_id"))
                    End If
                    Digital.MatriculaDigital = Lista.Rows(Contagem).Item("n_identificador").ToString()
                    Digital.TemplateCodigo = Lista.Rows(Contagem).Item("template_codigo").ToString()
                    Digital.Master = CBool(Lista.Rows(Contagem).Item("master"))
                    Digital.Panico = CBool(Lista.Rows(Contagem).Item("panico"))
                    ' The finger letter maps back to its code, "A" giving 0.
                    Digital.Dedo = CType(Asc(Lista.Rows(Contagem).Item("dedo").ToString()) - 65, TiposDeDedos)
                    ' The first four characters of the kernel string are not stored. A string of
                    ' length 388 yields 384 bytes, each taken from the Asc code of one character.
                    ReDim TemplateByte(Template.Length - 5)
                    For i As Integer = 0 To TemplateByte.Length - 1
                        TemplateByte(i) = CByte(Asc(Template(i + 4)))
                    Next
                    Digital.Template = TemplateByte
                    Digital.TipoBiometria = CType(Lista.Rows(Contagem).Item("tipo_biometria"), ScannersDigitais.TiposBiometrias)
                    CtrlDigitais.IncluirDigital(Digital)
                End If
            Next

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try
Saida:
        mKernel.EndLargeTransfer(H7xThread)

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If

        Return stuRET
    End Function

    ''' <summary>
    ''' Sends the templates in Lista. For each new identifier and master pair, the templates already
    ''' on the device are deleted first. Free space is then checked, and each template, wrapped with
    ''' the user data by Hamster.SetUser, is sent. Every step has five attempts, and the first step
    ''' that uses them all aborts the remaining rows.
    ''' </summary>
    Public Function EnviaDigitais(ByRef DadosEquip As stuEQUIPAMENTO, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        Dim Template() As Byte
        Dim Dedo As Byte
        Dim dt As DataTable
        Dim cont As Integer
        Dim Contador As Integer

        Dim TextoTemplate As New Text.StringBuilder
        Dim Cons As Consultas = New Consultas(minhaSESSAO)
        Dim Hamster As Kernel7x.Hamster = New Kernel7x.HamsterClass
        Dim Usuario As String
        Dim MsgTemplate As String
        Dim Tentativas As Integer

        Dim TemplateSend As String

        Dim LoginExistente As String = "", MasterLogin As Boolean = False

        stuEQUIP = DadosEquip

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If
            If stuEQUIP.TipoComunicacao = TipoComunicacao.USB Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não é possível manipular digitais via USB")
                Desconectar()
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try

            mKernel.BeginLargeTransfer(H7xThread)
            Dim Visao As DataView = Lista.DefaultView
            ' Sorting by identifier and then finger groups each person's templates together, which
            ' the delete-once logic below depends on.
            Visao.Sort = "n_identificador, dedo"
            For cont = 0 To Visao.Count - 1
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando") & " " & (cont + 1).ToString & " " & _
                    minhaSESSAO.TraduzPalavra("de") & " " & Visao.Count.ToString)

                ' Reads the stored template by template_codigo with quotes doubled. If the row
                ' does not exist, Rows(0) throws and the Catch ends the whole send.
                dt = Cons.RetornaTabela("select template from pessoas_digitais where template_codigo = '" & Visao(cont).Item("template_codigo").ToString.Replace("'", "''") & "'")

                ' The template bytes become a string with one character per byte via Chr, the
                ' inverse of the Asc conversion in RecebeDigitais.
                Template = CType(dt.Rows(0).Item(0), Byte())
                'está com template em bytes
                TextoTemplate.Length = 0
                For i As Integer = 0 To Template.Length - 1
                    TextoTemplate.Append(Chr(CInt(Template(i))))
                Next
                MsgTemplate = TextoTemplate.ToString()
                dt.Dispose()
                Dedo = CByte(Asc(CStr(Visao(cont).Item("dedo"))) - 65)

                ' Deletion runs only when the identifier or the master flag differs from the
                ' previous row. A person's several fingers are therefore cleared once and then all
                ' sent, instead of each deleting the one before.
                If LoginExistente <> CStr(Visao(cont).Item("n_identificador")) Or MasterLogin <> CBool(Visao(cont).Item("master")) Then
                    If mKernel.Bio_UsuarioExiste(H7xThread, CStr(Visao(cont).Item("template_codigo"))) Then
                        For Contador = 1 To 5
                            If mKernel.Bio_DelTemplate(H7xThread, CStr(Visao(cont).Item("template_codigo")), False) Then
                                Exit For
                            Else
                                Thread.Sleep(3000)
                            End If
                        Next

                        ' A For loop that finishes without Exit For leaves its counter one past
                        ' the end, so 6 means all five delete attempts failed. The pause between
                        ' attempts is three seconds.
                        If Contador = 6 Then
                            stuRET.ErroComunicacao = True
                            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao apagar as digitais do") & " " & _
                                minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") & " '" & _
                                 CStr(Visao(cont).Item("n_identificador")) & "'. " & minhaSESSAO.TraduzPalavra("O envio foi cancelado")
                            stuRET.MensagemErro = stuRET.MensagemErro & vbCrLf & minhaSESSAO.TraduzPalavra("Mensagem") & " Kernel: " & RetornaErro()
                            GoTo Saida
                        End If
                    End If
                    LoginExistente = CStr(Visao(cont).Item("n_identificador"))
                    MasterLogin = CBool(Visao(cont).Item("master"))
                End If

                If ESPECIAL_PROC_SP Then
                    ' Under ESPECIAL_PROC_SP the device user is the 20-character identifier from
                    ' RetornaCIDProcSP instead of n_identificador.
                    Usuario = RetornaCIDProcSP(CStr(Visao(cont).Item("n_identificador")))
                Else
                    Usuario = CStr(Visao(cont).Item("n_identificador"))
                End If
                ' SetUser combines the template text with the user identifier and the master flag
                ' into the string that Bio_EnvTemplate sends.
                TemplateSend = Hamster.SetUser(MsgTemplate, Usuario, CBool(Visao(cont).Item("master")))

                Tentativas = 0
                For Contador = 1 To 5
                    ' Number of free template slots. Zero is retried up to five times, one second
                    ' apart, before the send is abandoned with a no-space message.
                    Tentativas = mKernel.Bio_UsuariosQuantLivre(H7xThread) 'validar todo tempo
                    If Tentativas = 0 Then
                        Thread.Sleep(1000)
                    Else
                        Exit For
                    End If
                Next
                If Tentativas = 0 Then 'validar todo tempo
                    stuRET.ErroComunicacao = True
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não há mais espaço no equipamento para enviar a digital") & " '" & Visao(cont).Item("n_identificador").ToString & "'. " & _
               minhaSESSAO.TraduzPalavra("O envio foi cancelado")
                    stuRET.MensagemErro = stuRET.MensagemErro & vbCrLf & minhaSESSAO.TraduzPalavra("Mensagem") & " Kernel: " & RetornaErro()
                    GoTo Saida
                End If
                If ESPECIAL_PROC_SP Then
                    For Contador = 1 To 5
                        'validar todo tempo
                    Next
                    If Contador = 6 Then
                        stuRET.ErroComunicacao = True
                        stuRET.MensagemErro = "Houve um erro ao adicionar CID  '" & Visao(cont).Item("n_identificador").ToString & "'. " & minhaSESSAO.TraduzPalavra("O envio foi cancelado")
                        stuRET.MensagemErro = stuRET.MensagemErro & vbCrLf & minhaSESSAO.TraduzPalavra("Mensagem") & " Kernel: " & RetornaErro()
                        GoTo Saida
                    End If
                End If
                'tenta 5 vezes conseguir digitais
                For Contador = 1 To 5
                    If Not mKernel.Bio_EnvTemplate(H7xThread, TemplateSend) Then
                        Thread.Sleep(1000)
                    Else
                        Exit For
                    End If
                Next
                ' Same counter rule as above: 6 means all five send attempts failed, one second
                ' apart.
                If Contador = 6 Then
                    stuRET.ErroComunicacao = True
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro ao enviar a digital") & " '" & Visao(cont).Item("n_identificador").ToString & "'. " & _
                        minhaSESSAO.TraduzPalavra("O envio foi cancelado")
                    stuRET.MensagemErro = stuRET.MensagemErro & vbCrLf & minhaSESSAO.TraduzPalavra("Mensagem") & " Kernel: " & RetornaErro()
                    GoTo Saida
                End If
            Next
            Visao = Nothing

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        End Try
Saida:
        mKernel.EndLargeTransfer(H7xThread)

        If Me.ComunicandoServidor = False Then
            Desconectar()
        End If
        Hamster = Nothing
        Return stuRET
    End Function

#End Region

    'Este processo atualizará os argumentos que serão passados por referência
    'Caso o usuário informe um template válido, a avaliação será realizada com o equipamento.
    'Caso informe Nothing/null como template, será considerada a 1a digital
    Public Sub VerificaTemplateSuprema(ByRef Template As ScannersDigitais.TemplateScanner, Optional ByVal TemplateComparar() As Byte = Nothing)
        ' Checks a captured template in place. Init and Uninit bracket the checks, and the manager
        ' and matcher are released at the end, so nothing stays open between calls. Any exception
        ' marks the template as failed and still tries to uninitialise the manager.
        Dim Retorno As Boolean
        Dim Qualidade As Integer

        Try
            If manSuprema Is Nothing Then
                manSuprema = New Suprema.UFScannerManager(Nothing)
            End If
            If mMatcher Is Nothing Then
                mMatcher = New Suprema.UFMatcher
            End If
            'Inicializando comunicação com scanner
            If manSuprema.Init() = Suprema.UFS_STATUS.OK Then
                ' The minimum quality comes from the Henry7x_Qualidade_Minima setting. A missing,
                ' non-numeric or zero value gives 70, so a template of quality 65 fails.
                Integer.TryParse(minhaSESSAO.LerConfig("Henry7x_Qualidade_Minima"), Qualidade)
                If Qualidade = 0 Then Qualidade = 70
                ' Checks run in order and only the first failure is reported: quality, then a
                ' missing template, then a match against TemplateComparar if one was given. A
                ' template that passes is left unchanged.
                If Template.Qualidade < Qualidade Then
                    Template.Falha = True
                    Template.MensagemFalha = minhaSESSAO.TraduzPalavra("A imagem capturada não é de boa qualidade. Por favor, tente posicionar o dedo no centro do scanner")
                ElseIf Template.Template Is Nothing Then
                    Template.Falha = True
                    Template.MensagemFalha = minhaSESSAO.TraduzPalavra("Houve um erro ao capturar a digital")
                ElseIf Not IsNothing(TemplateComparar) Then 'Faz a comparação dos templates
                    mMatcher.Verify(TemplateComparar, TemplateComparar.Length, Template.Template, Template.Template.Length, Retorno)
                    If Retorno = False Then
                        Template.Falha = True
                        Template.MensagemFalha = minhaSESSAO.TraduzPalavra("Digital não é semelhante à última informada")
                    End If
                End If
                'Encerrando comunicação
                manSuprema.Uninit()
            Else
                Template.Falha = True
                Template.MensagemFalha = minhaSESSAO.TraduzPalavra("Não foi possível inicializar comunicação com o scanner")
            End If
        Catch ex As Exception
            Template.Falha = True
            Template.MensagemFalha = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("ao comunicar com o scanner")
            Try
                manSuprema.Uninit()
            Catch ex2 As Exception
            End Try
        End Try
        ' Both objects are dropped and a garbage collection is forced whether or not the checks
        ' succeeded.
        Try
            mMatcher = Nothing
            manSuprema = Nothing
        Catch ex As Exception
        End Try
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Starts ProcessaCapturaContinuoSuprema on its own thread when the manager initialises and at
    ''' least one scanner is attached, leaving the manager initialised for it. Otherwise the manager
    ''' is uninitialised and the method returns False. The cancel flag is cleared first so that an
    ''' earlier cancel does not stop the new capture.
    ''' </summary>
    Public Function CapturaScannerSupremaContinuo() As Boolean
        mCancelar_Leitura_Continua = False
        Try
            If manSuprema Is Nothing Then
                manSuprema = New Suprema.UFScannerManager(Nothing)
            End If
            'Inicializando comunicação com scanner
            If manSuprema.Init() = Suprema.UFS_STATUS.OK And manSuprema.Scanners.Count <> 0 Then
                trdCAPTURA_CONTINUA = New Thread(AddressOf ProcessaCapturaContinuoSuprema)
                trdCAPTURA_CONTINUA.Start()
                Return True
            End If
            manSuprema.Uninit()
        Catch ex As Exception
            'Nada, apenas falhou ao comunicar com o scanner
            Try
                manSuprema.Uninit()
            Catch ex2 As Exception
            End Try
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Builds the kernel's template code for a user and finger, then replaces the character at
    ''' index 11 with the decimal text of Dedo; Dedo 3 puts "3" at the twelfth position, while a
    ''' Dedo of 10 or more inserts two characters. Under ESPECIAL_PROC_SP the matricula is first
    ''' replaced by the value from RetornaCIDProcSP. An empty Matricula, or a kernel that cannot be
    ''' created, gives an empty string.
    ''' </summary>
    Public Function RetornaTemplateCodigo7x(ByVal Matricula As String, ByVal Dedo As Byte, ByVal Master As Boolean) As String
        Dim CodigoRet As String = ""
        If CriaKernel() = False Then
            Return CodigoRet
        End If

        If Matricula = "" Then
            Return CodigoRet
        End If
        If ESPECIAL_PROC_SP Then Matricula = RetornaCIDProcSP(Matricula)
        CodigoRet = mKernel.Bio_GeraUserID(Kernel7x.SBiometria.btUni, Matricula, Dedo, Master)
        CodigoRet = CodigoRet.Substring(0, 11) & Dedo & CodigoRet.Substring(12)
        Return CodigoRet
    End Function

    ''' <summary>
    ''' Acts only when mHamSuprema is set; otherwise the call has no effect.
    ''' </summary>
    Public Sub CancelaCapturaContinua()
        If Not IsNothing(mHamSuprema) Then
            'Usado para comandar encerramento da função enroll, que fica em looping até conseguir coletar uma leitura válida ou outro comando chamar a função abort
            mCancelar_Leitura_Continua = True
            mHamSuprema.AbortCapturing()
        End If
    End Sub

    ''' <summary>
    ''' Locates the registered Kernel7x DLL by scanning every type library under
    ''' HKEY_CLASSES_ROOT\TypeLib. For each version it follows the \0\win32 subkey and returns the
    ''' first default value that contains "\kernel7x.dll" in any letter case. Returns Nothing when
    ''' no entry matches.
    ''' </summary>
    Public Function RetornaCaminhoKernel7x(Optional SomenteDiretorio As Boolean = False) As String
        Dim TypeLib As Microsoft.Win32.RegistryKey
        Dim SubKey, SubKey2 As Microsoft.Win32.RegistryKey
        Dim SubKeyAnterior As Microsoft.Win32.RegistryKey
        Dim Chave As String
        Dim Chave2 As String
        Dim Arquivo As Object

        TypeLib = My.Computer.Registry.ClassesRoot.OpenSubKey("TypeLib")
        For Each Chave In TypeLib.GetSubKeyNames
            SubKey = TypeLib.OpenSubKey(Chave)
            For Each Chave2 In SubKey.GetSubKeyNames
                SubKey2 = SubKey.OpenSubKey(Chave2)
                ' Each intermediate key is closed as soon as its child has been opened. A child
                ' that does not exist jumps to proximo, which skips the Close of the key that
                ' could not be opened.
                SubKeyAnterior = SubKey2
                SubKey2 = SubKey2.OpenSubKey("0")
                SubKeyAnterior.Close()
                If SubKey2 Is Nothing Then GoTo proximo
                SubKeyAnterior = SubKey2
                SubKey2 = SubKey2.OpenSubKey("win32")
                SubKeyAnterior.Close()
                If SubKey2 Is Nothing Then GoTo proximo
                Arquivo = SubKey2.GetValue("")
                If Not Arquivo Is Nothing Then
                    If Arquivo.ToString.ToLower.Contains("\kernel7x.dll") Then
                        If SomenteDiretorio Then
                            ' Cutting the last 12 characters removes "kernel7x.dll" but keeps the
                            ' backslash, so "X:\dir\Kernel7x.dll" becomes "X:\dir\".
                            Arquivo = Arquivo.ToString.Substring(0, Arquivo.ToString.Length - 12)
                        End If
                        SubKey2.Close()
                        SubKey.Close()
                        TypeLib.Close()
                        Return Arquivo.ToString
                    End If
                End If
                SubKey2.Close()
proximo:
            Next
            SubKey.Close()
        Next
        TypeLib.Close()

        Return Nothing
    End Function

    ''' <summary>
    ''' Launches License.exe, minimised, from the registered kernel DLL's directory. Returns True
    ''' when the file exists and the launch was issued, and False when no kernel DLL is registered.
    ''' </summary>
    Public Function RegistrarBiometriaOnline() As Boolean
        Dim Caminho = RetornaCaminhoKernel7x(True)
        If Caminho Is Nothing Then Return False
        If Not Caminho.EndsWith("\") Then
            Caminho = Caminho & "\"
        End If
        Caminho = Caminho & "License.exe"
        If IO.File.Exists(Caminho) Then
            Shell(Caminho, AppWinStyle.MinimizedFocus)
            Return True
        End If

        Return Nothing
    End Function

#Region "Mensagens Específicas"
    ''' <summary>
    ''' Queues one specific message per row of mensagens whose person has an n_identificador and
    ''' which targets this equipment, then sends them all in one EnviaMsgsEspecificas call with GPRS
    ''' retries. The Finally block ends the large transfer and disconnects on every path.
    ''' </summary>
    Public Function EnviaMensagensEspecificas(ByVal DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim stuRET As stuRESPOSTA_OFFLINE
        stuRET = Nothing

        Dim Cons As New Consultas(minhaSESSAO)

        'Variáveis utilizadas para aplicação
        Dim DataMsgEpec As Date

        Dim ResultadoMsgEspec As Boolean

        Dim DtPessoa As DataTable
        Dim PaddingDireito As Boolean

        Dim CpfPessoa As String = String.Empty
        Dim PessoaID As Integer = 0

        stuEQUIP = DadosEquip

        If Me.ComunicandoServidor = False Then
            If Conectar() = False Then
                stuRET.ErroComunicacao = True
                If versao_incorreta Then
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("O sistema teve que configurar o Windows para poder comunicar com o equipamento. Reinicie o sistema para que seja possível fazer a comunicação.")
                Else
                    stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
                End If
                Return stuRET
            End If

            If AguardaSincronia() = False Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível sincronizar comunicação GPRS")
                Return stuRET
            End If
        End If

        Try
            mKernel.BeginLargeTransfer(H7xThread)

            Using DtMsg As DataTable = Cons.RetornaTabela("select * from mensagens")
                For Each LinhaMsg As DataRow In DtMsg.Rows
                    'Enviar MsgEpec
                    DtPessoa = Cons.RetornaTabela("select id, n_identificador from pessoas where id = " & CInt(LinhaMsg("pessoa_id")))
                    ' A message whose person row does not exist, or has no n_identificador, gets
                    ' PessoaID 0 and is skipped.
                    If DtPessoa.Rows.Count > 0 AndAlso Not IsDBNull(DtPessoa.Rows(0)("n_identificador")) Then
                        CpfPessoa = DtPessoa.Rows(0)("n_identificador").ToString
                        PessoaID = CInt(DtPessoa.Rows(0)("id").ToString)
                    Else
                        CpfPessoa = String.Empty
                        PessoaID = Nothing
                    End If

                    If PessoaID > 0 Then
                        'se for modo normal, Equipamentos, será senpre false
                        PaddingDireito = True
                        'if let caso modo especial que contém equipamentos
                        If Not LinhaMsg("equipamentos") Is DBNull.Value Then
                            ' A NULL equipamentos column sends the message to every equipment.
                            ' Otherwise the list must contain this ID between semicolons, so
                            ' ";3;7;" matches ID 7 but ";17;" does not.
                            Dim TmpSql As String = LinhaMsg("equipamentos").ToString
                            PaddingDireito = TmpSql.Contains(";" & stuEQUIP.ID.ToString & ";")
                        End If

                        If PaddingDireito Then 'se existe equipamento na msg gera registro
                            ' An undated message is sent with DataMsgEpec Nothing and the flag
                            ' True, and a dated one with its date and the flag False.
                            If Not LinhaMsg("data") Is DBNull.Value Then
                                DataMsgEpec = CDate(LinhaMsg("data"))
                                ResultadoMsgEspec = False
                            Else
                                DataMsgEpec = Nothing
                                ResultadoMsgEspec = True
                            End If
                            ' The text is split into two 16-character lines.
                            ' "ABCDEFGHIJKLMNOPQRST" gives "ABCDEFGHIJKLMNOP" and "QRST", while a
                            ' short text like "Oi" is padded to 16 characters with an empty second
                            ' line. The identifier is zero-padded to 20 characters.
                            mKernel.Add_MsgEspec(H7xThread, Kernel7x.SMsgEstilo.mePadraoTecnosistemas, 5, LinhaMsg("mensagem").ToString.PadRight(16).Substring(0, 16),
                                                 LinhaMsg("mensagem").ToString.PadRight(16).Substring(16), CpfPessoa.PadLeft(20, "0"c),
                                                 DataMsgEpec, ResultadoMsgEspec)
                        End If

                    End If
                Next
            End Using

            tentativas_gprs = 0
            ' Stops at the first success, or when ContinuarTentando declines another attempt.
            Do
                _Ultimo_Erro_Kernel = 0
                ResultadoMsgEspec = mKernel.EnviaMsgsEspecificas(H7xThread)
                If ResultadoMsgEspec Then Exit Do
                If Not ContinuarTentando() Then Exit Do
            Loop

            If Not ResultadoMsgEspec Then
                stuRET.ErroComunicacao = True
                stuRET.MensagemErro = RetornaErro()
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            stuRET.ErroComunicacao = True
            stuRET.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação") & ": " & ex.Message
        Finally
            mKernel.EndLargeTransfer(H7xThread)

            If Me.ComunicandoServidor = False Then
                Desconectar()
            End If
        End Try
        Return stuRET
    End Function


#End Region

    ''' <summary>
    ''' Creates the kernel, reparses stuEQUIP.Config into stuC7X, and clears both the cancel flag
    ''' and the cached error. It then registers a card thread for the link type and keeps its index
    ''' in H7xThread; any index above -1 counts as success.
    ''' </summary>
    Private Function Conectar() As Boolean
        Dim Host As Net.IPHostEntry
        Dim IP As String
        Dim Resp As Boolean
        Dim Velocidade As Kernel7x.SVelocidade

        If CriaKernel() = False Then Return False

        stuC7X = RetornaConfigEquipamento(stuEQUIP.Config)

        _cancelar_op = False
        _Ultimo_Erro_Kernel = 0

        ' Except on RS-485, a kernel whose Versao differs from the expected literal is dropped and
        ' the connection fails. The DLL in the application's h7x folder is re-registered silently
        ' with regsvr32, and versao_incorreta makes the callers ask for a restart.
        If stuC7X.Serial485 = False Then
            If mKernel.Versao <> "7.2.0.42" Then  ' versão da última dll compilada
                'Se ocorrer este erro, o drive dll está desatualizado, registrar.
                versao_incorreta = True
                mKernel = Nothing
                GC.Collect()
                Shell("regsvr32 /s " & Chr(34) & minhaSESSAO.CaminhoApp & "\h7x\Kernel7x.dll" & Chr(34), AppWinStyle.MinimizedFocus)
                Return False
            End If
        End If

        versao_incorreta = False

        ' An already synchronised GPRS link is reused without registering a new card. The current
        ' state is announced through SincroniaGPRS either way.
        If stuEQUIP.TipoComunicacao = TipoComunicacao.GPRS Then
            RaiseEvent SincroniaGPRS(Me._sincronizado)
            If Me._sincronizado Then Return True
        End If

        ' Only the four listed speeds are mapped; any other value leaves the enum's default.
        Select Case stuEQUIP.Velocidade
            Case 9600
                Velocidade = Kernel7x.SVelocidade.cv9600
            Case 19200
                Velocidade = Kernel7x.SVelocidade.cv19200
            Case 57600
                Velocidade = Kernel7x.SVelocidade.cv57600
            Case 115200
                Velocidade = Kernel7x.SVelocidade.cv115200
        End Select

        IP = stuEQUIP.IP
        ' A TCP/IP address whose first character is not a digit is resolved through DNS, and the
        ' first address returned is used. A failed lookup leaves an empty IP.
        If stuEQUIP.TipoComunicacao = TipoComunicacao.TcpIP And Not String.IsNullOrEmpty(IP) Then 'Buscando IP através do nome do dominio
            If Char.IsNumber(IP(0)) = False Then 'Não é um número, então não é um ip
                Try
                    Host = Net.Dns.GetHostEntry(IP)
                    IP = Host.AddressList(0).ToString
                Catch ex As Exception
                    IP = ""
                End Try
            End If
        End If

        Select Case stuEQUIP.TipoComunicacao
            Case TipoComunicacao.TcpIP
                ' Every link type is registered in offline mode. The serial and RS-485 links use
                ' the equipment code as the device number and "COM" plus the port number as the
                ' port name.
                H7xThread = mKernel.AdicionaCardTcpIp(IP, "", stuC7X.PortaTCPIP, CBool(stuEQUIP.Catraca), Kernel7x.SModoComunicacao.mcOffLine)
            Case TipoComunicacao.Serial
                If stuC7X.Serial485 Then
                    H7xThread = mKernel.AdicionaCardSerial485(CByte(stuEQUIP.Codigo), "COM" & CInt(stuEQUIP.PortaCOM).ToString, Velocidade, CBool(stuEQUIP.Catraca), Kernel7x.SModoComunicacao.mcOffLine)
                Else
                    H7xThread = mKernel.AdicionaCardSerial(CByte(stuEQUIP.Codigo), "COM" & CInt(stuEQUIP.PortaCOM).ToString, Velocidade, CBool(stuEQUIP.Catraca), Kernel7x.SModoComunicacao.mcOffLine)
                End If
            Case TipoComunicacao.USB
                H7xThread = mKernel.AdicionaCardUsb(CBool(stuEQUIP.Catraca))
            Case TipoComunicacao.Modem
                H7xThread = mKernel.AdicionaCardModem("COM" & CInt(stuEQUIP.PortaCOM).ToString, stuEQUIP.IP, CBool(stuEQUIP.Catraca))
            Case TipoComunicacao.GPRS
                H7xThread = mKernel.AdicionaCardGPRS(CBool(stuEQUIP.Catraca), stuC7X.PortaTCPIP, Kernel7x.SModoComunicacao.mcOffLine)
        End Select

        ' Applies the post-registration settings: ICMP optionally off for TCP/IP, synchronisation
        ' off, connected state on, concentrador mode for Tipo 9, the RS-485 device number, and the
        ' GPRS reset interval.
        If H7xThread > -1 Then
            If stuC7X.DesativarICMP And stuEQUIP.TipoComunicacao = TipoComunicacao.TcpIP Then
                mKernel.SetICMPProtocol(H7xThread, False)
            End If
            mKernel.SetSincronizar(H7xThread, False)
            mKernel.SetConectado(H7xThread, True)
            If stuEQUIP.Tipo = 9 Then
                mKernel.SetConcentrador(H7xThread, True)
            End If
            If stuEQUIP.TipoComunicacao = TipoComunicacao.Serial And stuC7X.Serial485 = True Then
                Resp = mKernel.Set485OffNumber(H7xThread, CByte(stuEQUIP.Codigo))
            End If
            If stuEQUIP.TipoComunicacao = TipoComunicacao.GPRS Then
                mKernel.setGPRSResetTimeout(H7xThread, stuC7X.GPRSResetConexao)
            End If
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns False (Nothing) when no card is registered. GPRS links stay up unless via_finalize
    ''' is True, and only Dispose passes True. In every other case the card is removed, H7xThread
    ''' and the sync flag are reset, and RemoveCard's result is returned.
    ''' </summary>
    Private Function Desconectar(Optional ByVal via_finalize As Boolean = False) As Boolean
        If H7xThread = -1 Then Return Nothing

        'Se fechar o kernel, o aplicativo se fecha automaticamente quando comunicado por GPRS
        If stuEQUIP.TipoComunicacao = TipoComunicacao.GPRS And Not via_finalize Then
            Return True 'Não permite fechar o kernel
        End If

        mKernel.SetConectado(H7xThread, False)

        Desconectar = mKernel.RemoveCard(H7xThread)
        H7xThread = -1
        Me._sincronizado = False

        If stuEQUIP.TipoComunicacao = TipoComunicacao.GPRS Then
            System.Threading.Thread.Sleep(500)
        End If

    End Function

    ''' <summary>
    ''' Non-GPRS links return True at once. For GPRS it polls _sincronizado every 100 ms, pumping
    ''' window messages, until mKernel_OnStatus sets it, the operation is cancelled, or
    ''' GPRSTimeoutSincronizacao minutes pass (10 by default). On timeout H7xThread is set to -1,
    ''' and the result is the sync flag itself.
    ''' </summary>
    Private Function AguardaSincronia() As Boolean
        Dim Inicio As DateTime
        Dim Tempo As TimeSpan
        If Not stuEQUIP.TipoComunicacao = TipoComunicacao.GPRS Then Return True

        Inicio = Now
        Do While Not Me._sincronizado
            Tempo = Now - Inicio
            If Tempo.TotalMinutes >= stuC7X.GPRSTimeoutSincronizacao Then
                H7xThread = -1
                Exit Do
            End If
            Application.DoEvents()
            Thread.Sleep(100)
            If _cancelar_op Then Exit Do
        Loop
        Return Me._sincronizado
    End Function

    ''' <summary>
    ''' Copies the configuration fetched by RecebeConfiguracao out of the kernel through the
    ''' cfg_get* calls into a SConfiguracao, turning kernel booleans into -1/0 shorts. Both callers
    ''' run it right after a successful RecebeConfiguracao.
    ''' </summary>
    Private Function RecebeConfigDoAlternativo() As Kernel7x.SConfiguracao
        Dim stuConfig As Kernel7x.SConfiguracao
        stuConfig = Nothing

        Dim Orion As Boolean
        Dim Protocolo As Boolean 'Ativa função para receber licença do protocolo/expansao biometrica
        Dim rATC As Boolean
        Dim rATP As Boolean
        Dim rPNira As Boolean
        Dim rPuro As Boolean
        Dim rPersonal As Boolean
        Dim rPadraoT As Boolean
        Dim rSindical As Boolean
        Dim rSegurle As Boolean
        Dim rHabilitado As Boolean
        Dim rEntradaSaida As Boolean
        Dim rsBotao, rsPorta, rsRele1, rsRele2, rsRele3, rsRele4, rsRele5 As Boolean
        Dim rAtivarMaster As Boolean
        Dim rCatraca As Boolean
        Dim rCatracaInvertida As Boolean
        Dim rCatracaDuplaAc As Boolean

        mKernel.cfg_getInfo(stuConfig.Versao, stuConfig.PlacaCard, Orion, Protocolo, stuConfig.Biometria)
        stuConfig.Orion = CShort(Orion)
        stuConfig.Expansao = CShort(Protocolo)

        mKernel.cfg_getReles(0, stuConfig.Reles.Rele1.Status, stuConfig.Reles.Rele1.TipoNANF, stuConfig.Reles.Rele1.Tempo)
        mKernel.cfg_getReles(1, stuConfig.Reles.Rele2.Status, stuConfig.Reles.Rele2.TipoNANF, stuConfig.Reles.Rele2.Tempo)
        mKernel.cfg_getReles(2, stuConfig.Reles.Rele3.Status, stuConfig.Reles.Rele3.TipoNANF, stuConfig.Reles.Rele3.Tempo)
        mKernel.cfg_getReles(3, stuConfig.Reles.Rele4.Status, stuConfig.Reles.Rele4.TipoNANF, stuConfig.Reles.Rele4.Tempo)
        mKernel.cfg_getReles(4, stuConfig.Reles.Rele5.Status, stuConfig.Reles.Rele5.TipoNANF, stuConfig.Reles.Rele5.Tempo)
        ' Relay 5 in OnOff mode is reported as disabled.
        If stuConfig.Reles.Rele5.Status = Kernel7x.SReleStatus.ersOnOff Then stuConfig.Reles.Rele5.Status = Kernel7x.SReleStatus.ersDisabled

        mKernel.cfg_getLeitores(stuConfig.Leitores.Leitor1, stuConfig.Leitores.Leitor2, stuConfig.Leitores.Leitor3)

        ' The kernel outputs are positional, so the local names do not say which field they fill.
        ' The order mirrors cfg_setCodigoBarras: PadraoD, Letras, PadraoLivre, DigitosAutomatico,
        ' PadraoT, OcultarDigitos.
        mKernel.cfg_getCodigoBarras(rPadraoT, rATC, rPuro, rATP, rSindical, rPersonal)
        stuConfig.CodigoBarras.PadraoD = CShort(rPadraoT)
        stuConfig.CodigoBarras.Letras = CShort(rATC)
        stuConfig.CodigoBarras.PadraoLivre = CShort(rPuro)
        stuConfig.CodigoBarras.DigitosAutomatico = CShort(rATP)
        stuConfig.CodigoBarras.PadraoT = CShort(rSindical)
        stuConfig.CodigoBarras.OcultarDigitos = CShort(rPersonal)

        mKernel.cfg_getRevista(stuConfig.Revista.Tipo, stuConfig.Revista.PercentRevista)
        mKernel.cfg_getEmpresas(stuConfig.Empresas.Empresa1, stuConfig.Empresas.Empresa2, stuConfig.Empresas.Empresa3, stuConfig.Empresas.Empresa4, stuConfig.Empresas.Empresa5)

        ' Also positional, mirroring cfg_setCtrlAcessoEx: the second to fourth booleans land in
        ' AtivarMaster, Sinaliza50Percent and SenhaPadraoHenry, and the last three in the catraca
        ' flags.
        mKernel.cfg_getCtrlAcessoEx(stuConfig.CtrlAcessoEx.Gravacao, rAtivarMaster, rSegurle, rPNira, rCatraca, rCatracaInvertida, rCatracaDuplaAc)
        stuConfig.CtrlAcessoEx.AtivarMaster = CShort(rAtivarMaster)
        stuConfig.CtrlAcessoEx.Sinaliza50Percent = CShort(rSegurle)
        stuConfig.CtrlAcessoEx.SenhaPadraoHenry = CShort(rPNira)
        stuConfig.CtrlAcessoEx.Catraca = CShort(rCatraca)
        stuConfig.CtrlAcessoEx.CatracaInvertida = CShort(rCatracaInvertida)
        stuConfig.CtrlAcessoEx.CatracaDupla = CShort(rCatracaDuplaAc)

        Dim sControleAcesso, sBiometriaOnline, sFuncaoEspecifica, sCatBioLiberaAmbos, sVisitantes, sTouch, sBioLiberaAmbos As Boolean

        ' The seventh output is read but not stored, matching the constant False that
        ' EnviaConfiguracoes sends in that position.
        mKernel.cfg_getControles(sControleAcesso, sBiometriaOnline, sFuncaoEspecifica, sCatBioLiberaAmbos, sVisitantes, sTouch, sBioLiberaAmbos, stuConfig.Controles.AutoOn)
        stuConfig.Controles.BloqueiaPeriodo = CShort(sControleAcesso)
        stuConfig.Controles.BiometriaOnline = CShort(sBiometriaOnline)
        stuConfig.Controles.FuncoesEspecificas = CShort(sFuncaoEspecifica)
        stuConfig.Controles.CatBioLiberaAmbos = CShort(sCatBioLiberaAmbos)
        stuConfig.Controles.Visitantes = CShort(sVisitantes)
        stuConfig.Controles.Touch = CShort(sTouch)

        Dim biometria, biometriaFacial As Boolean
        mKernel.cfg_getControleLeitoras(biometria, biometriaFacial)
        ' The first flag is inverted on read because EnviaConfiguracoes sends it inverted, so
        ' LeitorDigitalFree keeps the meaning stored in stuC7X.
        biometria = Not biometria
        stuConfig.Controles.Digitais11 = CShort(biometriaFacial)
        stuConfig.Controles.LeitorDigitalFree = CShort(biometria)

        mKernel.cfg_getAntiPassBack(rHabilitado, rEntradaSaida, stuConfig.AntiPassBack.Tempo)
        stuConfig.AntiPassBack.Habilitado = CShort(rHabilitado)
        stuConfig.AntiPassBack.EntradaSaida = CShort(rEntradaSaida)

        ' rHabilitado and the rs* variables are reused for the anti-passback read and for both
        ' sensors, so each value is copied before the next call overwrites it.
        mKernel.cfg_getSensores(0, rHabilitado, rsPorta, rsBotao, rsRele1, rsRele2, rsRele3, rsRele4, rsRele5)
        stuConfig.Sensores.Sensor1.Habilitado = CShort(rHabilitado)
        stuConfig.Sensores.Sensor1.Porta = CShort(rsPorta)
        stuConfig.Sensores.Sensor1.Botao = CShort(rsBotao)
        stuConfig.Sensores.Sensor1.Rele1 = CShort(rsRele1)
        stuConfig.Sensores.Sensor1.Rele2 = CShort(rsRele2)
        stuConfig.Sensores.Sensor1.Rele3 = CShort(rsRele3)
        stuConfig.Sensores.Sensor1.Rele4 = CShort(rsRele4)
        stuConfig.Sensores.Sensor1.Rele5 = CShort(rsRele5)

        mKernel.cfg_getSensores(1, rHabilitado, rsPorta, rsBotao, rsRele1, rsRele2, rsRele3, rsRele4, rsRele5)
        stuConfig.Sensores.Sensor2.Habilitado = CShort(rHabilitado)
        stuConfig.Sensores.Sensor2.Porta = CShort(rsPorta)
        stuConfig.Sensores.Sensor2.Botao = CShort(rsBotao)
        stuConfig.Sensores.Sensor2.Rele1 = CShort(rsRele1)
        stuConfig.Sensores.Sensor2.Rele2 = CShort(rsRele2)
        stuConfig.Sensores.Sensor2.Rele3 = CShort(rsRele3)
        stuConfig.Sensores.Sensor2.Rele4 = CShort(rsRele4)
        stuConfig.Sensores.Sensor2.Rele5 = CShort(rsRele5)

        Dim blnSenhaMenu As Boolean
        ' The selected digits are filled as a whole structure. The menu password flag comes back
        ' as a boolean and is stored as -1/0.
        mKernel.cfg_getConfig(stuConfig.ModoComunicacao, stuConfig.Teclado, stuConfig.NumDigitos, stuConfig.NivelAcesso, stuConfig.ToquesAtender, stuConfig.DigitosSel, blnSenhaMenu, stuConfig.Senha, stuConfig.CtrlAcesso)
        stuConfig.SenhaMenu = CShort(blnSenhaMenu)

        Dim intProcTimeout, intLatenciaOff As Integer
        mKernel.cfg_getControleTempos(intProcTimeout, intLatenciaOff)
        stuConfig.ControleTempos.ProcessamentoOnline = CByte(intProcTimeout)
        stuConfig.ControleTempos.LatenciaOffline = CByte(intLatenciaOff)

        Return stuConfig
    End Function

    ''' <summary>
    ''' Turns the stored reader codes 0..7 into Leitor1..Leitor8; any other code falls back to
    ''' Leitor1.
    ''' </summary>
    Private Function RetornaSLeitor(ByVal CfgNumero As Integer) As Kernel7x.SLeitor
        Select Case CfgNumero
            Case 0
                Return Kernel7x.SLeitor.Leitor1
            Case 1
                Return Kernel7x.SLeitor.Leitor2
            Case 2
                Return Kernel7x.SLeitor.Leitor3
            Case 3
                Return Kernel7x.SLeitor.Leitor4
            Case 4
                Return Kernel7x.SLeitor.Leitor5
            Case 5
                Return Kernel7x.SLeitor.Leitor6
            Case 6
                Return Kernel7x.SLeitor.Leitor7
            Case 7
                Return Kernel7x.SLeitor.Leitor8
            Case Else
                Return Kernel7x.SLeitor.Leitor1
        End Select
    End Function

    ''' <summary>
    ''' Turns the stored relay codes 0..6 into kernel statuses; any unknown code disables the relay.
    ''' </summary>
    Private Function RetornaSReleStatus(ByVal CfgNumero As Integer) As Kernel7x.SReleStatus
        Select Case CfgNumero
            Case 0
                Return Kernel7x.SReleStatus.ersDisabled
            Case 1
                Return Kernel7x.SReleStatus.ersMax1acesso
            Case 2
                Return Kernel7x.SReleStatus.ersMax2acesso
            Case 3
                Return Kernel7x.SReleStatus.ersPanico
            Case 4
                Return Kernel7x.SReleStatus.ersSaida
            Case 5
                Return Kernel7x.SReleStatus.ersEntrada
            Case 6
                Return Kernel7x.SReleStatus.ersOnOff
            Case Else
                Return Kernel7x.SReleStatus.ersDisabled
        End Select
    End Function

    ''' <summary>
    ''' Reads one position of a relay mask. A '1' gives -1, the VB True value as a short. Any other
    ''' character, a position past the end or a Nothing mask gives 0, so position 2 of "101" gives
    ''' -1 and position 4 gives 0.
    ''' </summary>
    Private Function RetornaSensorRele(ByVal Posicao As Integer, ByVal StringReles As String) As Short
        If StringReles Is Nothing Then Return 0
        If Posicao >= StringReles.Length Then
            Return 0
        ElseIf StringReles.Chars(Posicao) = "1"c Then
            Return -1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Turns the error cached by RetornaUltimoErro into a translated message. Several
    ''' cartridge-data codes share one text, and unknown codes give a generic communication error.
    ''' </summary>
    Private Function RetornaErro() As String
        Select Case RetornaUltimoErro()
            Case Kernel7x.STKernel.ERR_OK
                Return minhaSESSAO.TraduzPalavra("Operação realizada com sucesso")
            Case Kernel7x.STKernel.ERR_TIME_OUT
                Return minhaSESSAO.TraduzPalavra("Ultrapassado tempo máximo de espera")
            Case Kernel7x.STKernel.ERR_COMMAND
                Return minhaSESSAO.TraduzPalavra("Firmware não suporta comando")
            Case Kernel7x.STKernel.ERR_FRAME_HEADER_INV
                Return minhaSESSAO.TraduzPalavra("Cabeçalho do pacote inválido")
            Case Kernel7x.STKernel.ERR_FRAME_DATA_INV
                Return minhaSESSAO.TraduzPalavra("Dados do pacote inválido")
            Case Kernel7x.STKernel.ERR_INS_ABORT_REQ
                Return minhaSESSAO.TraduzPalavra("Operação abortada por solicitação online")
            Case Kernel7x.STKernel.ERR_INS_CONNECT
                Return minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento")
            Case Kernel7x.STKernel.ERR_INS_DATA_RECEIVED
                Return minhaSESSAO.TraduzPalavra("Não foi possível receber todos os dados esperados")
            Case Kernel7x.STKernel.ERR_INS_FRAME_HEADER
                Return minhaSESSAO.TraduzPalavra("Cabeçalho do pacote inválido")
            Case Kernel7x.STKernel.ERR_INS_INV_DATA
                Return minhaSESSAO.TraduzPalavra("Particionamento não suporta quantidade de dados")
            Case Kernel7x.STKernel.ERR_INS_METHOD_NOT_ALLOWED
                Return minhaSESSAO.TraduzPalavra("Tipo de comunicação não suporta comando")
            Case Kernel7x.STKernel.ERR_INS_NO_RECORDS
                Return minhaSESSAO.TraduzPalavra("Sem registros")
            Case Kernel7x.STKernel.ERR_INS_NUM_LIMIT
                Return minhaSESSAO.TraduzPalavra("Quantidade de itens limite atingida")
            Case Kernel7x.STKernel.ERR_INS_NUM_LOGIN_INV
                Return minhaSESSAO.TraduzPalavra("Número/ID do equipamento inválido")
            Case Kernel7x.STKernel.ERR_INS_NUM_NON_EXISTENT
                Return minhaSESSAO.TraduzPalavra("Item solicitado não existe")
            Case Kernel7x.STKernel.ERR_INS_NUM_REPEATED
                Return minhaSESSAO.TraduzPalavra("Existem itens duplicados na lista")
            Case Kernel7x.STKernel.ERR_INS_PING
                Return minhaSESSAO.TraduzPalavra("Ping não foi realizado com sucesso")
            Case Kernel7x.STKernel.ERR_SND_DATA
                Return minhaSESSAO.TraduzPalavra("Não foi possível enviar os dados corretamente")
            Case Kernel7x.STKernel.ERR_RCV_DATA
                Return minhaSESSAO.TraduzPalavra("Não foi possível receber os dados corretamente")
            Case Kernel7x.STKernel.ERR_BIO_REQ_NOK
                Return minhaSESSAO.TraduzPalavra("Módulo biométrico não aceitou o comando")
            Case Kernel7x.STKernel.ERR_BIO_USER_NON_EXISTENT
                Return minhaSESSAO.TraduzPalavra("Módulo biométrico sem usuários")
            Case Kernel7x.STKernel.ERR_BUFFER_OVER
                Return minhaSESSAO.TraduzPalavra("Capacidade do buffer para módulo biométrico ultrapassada")
            Case Kernel7x.STKernel.ERR_INV_COMPORT
                Return minhaSESSAO.TraduzPalavra("Porta serial inválida")
            Case Kernel7x.STKernel.ERR_NOT_SUPPORT
                Return minhaSESSAO.TraduzPalavra("Comando inválido para a configuração atual")
            Case Kernel7x.STKernel.ERR_INV_PARTITION
                Return minhaSESSAO.TraduzPalavra("Particionamento não é válido")
            Case Kernel7x.STKernel.ERR_THREAD_INV
                Return minhaSESSAO.TraduzPalavra("Thread não foi encontrada")
            Case Kernel7x.STKernel.ERR_INV_TEMPLATE
                Return minhaSESSAO.TraduzPalavra("Erro de template inválida")
            Case Kernel7x.STKernel.ERR_INV_FACILITY
                Return minhaSESSAO.TraduzPalavra("Facility code inválido")
            Case Kernel7x.STKernel.ERR_INV_HEX
                Return minhaSESSAO.TraduzPalavra("ID do controlador inválido")
            Case Kernel7x.STKernel.ERR_INV_PER_QUANT
                Return minhaSESSAO.TraduzPalavra("Quantidade de períodos no horário inválida")
            Case Kernel7x.STKernel.ERR_CARD_LOGIN_INV
                Return minhaSESSAO.TraduzPalavra("Número/ID do equipamento inválido")
            Case Kernel7x.STKernel.ERR_CARD_LOG_WRONG
                Return minhaSESSAO.TraduzPalavra("Dados do Cartucho USB inconsistentes")
            Case Kernel7x.STKernel.ERR_CARD_LOG_NOT_FOUND
                Return minhaSESSAO.TraduzPalavra("Dados do Cartucho USB inconsistentes")
            Case Kernel7x.STKernel.ERR_CARD_INV
                Return minhaSESSAO.TraduzPalavra("Dados do Cartucho USB inconsistentes")
            Case Kernel7x.STKernel.ERR_CARD_FILE_INV
                Return minhaSESSAO.TraduzPalavra("Arquivo USB inválido para capacidade do cartucho")
            Case Kernel7x.STKernel.ERR_CARD_INV_CHIP_AMOUNT
                Return minhaSESSAO.TraduzPalavra("Número de chips inválido")
            Case Kernel7x.STKernel.ERR_CARD_LOG_PROTOCOL
                Return minhaSESSAO.TraduzPalavra("Falha na montagem do protocolo USB")
            Case Kernel7x.STKernel.ERR_CLOCK_CMD
                Return minhaSESSAO.TraduzPalavra("Comando inválido recebido pelo relógio")
            Case Kernel7x.STKernel.ERR_CLOCK_VERSION_INV
                Return minhaSESSAO.TraduzPalavra("Versão incompatível com o Relógio")
            Case Kernel7x.STKernel.ERR_CLOCK_COMMAND_STATUS_NOK
                Return minhaSESSAO.TraduzPalavra("Status errado foi recebido pelo relógio")
            Case Kernel7x.STKernel.ERR_CLOCK_COMMAND_LENGHT
                Return minhaSESSAO.TraduzPalavra("Tamanho dos Reg. diferentes foi recebido pelo relógio")
            Case Kernel7x.STKernel.ERR_CLOCK_REGISTER_INV
                Return minhaSESSAO.TraduzPalavra("Número dos Reg. inválido foi recebido pelo relógio")
            Case Kernel7x.STKernel.ERR_CLOCK_COMMAND_CHECKSUM
                Return minhaSESSAO.TraduzPalavra("Relógio recebeu cabeçalho com erro de check sum")
            Case CARD7X_ERRO_BIO_KEY_OVERLIMIT
                Return minhaSESSAO.TraduzPalavra("Chave de biometria excedeu o limite")
            Case Kernel7x.STKernel.ERR_BIO_TMPL_INVALID
                Return minhaSESSAO.TraduzPalavra("Formato da template inválido")
            Case Else
                Return minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("na comunicação")
        End Select
    End Function

    'Tenta por 5 vezes se comunicar com o equipamento durante um processo de comunicação via gprs
    Private Function ContinuarTentando() As Boolean
        ' Returns False when no kernel error is cached, which is how the retry loops stop after a
        ' success. Only GPRS links retry: each retry waits one second and pumps messages, and the
        ' function gives up once N_TENTATIVAS retries have been granted. A persistent error
        ' therefore makes the kernel call run six times, while other links never retry.
        If RetornaUltimoErro() = 0 Then Return False
        If stuEQUIP.TipoComunicacao = TipoComunicacao.GPRS Then
            If tentativas_gprs >= N_TENTATIVAS Then Return False
            tentativas_gprs += 1
            System.Threading.Thread.Sleep(1000)
            Application.DoEvents()
        Else
            Return False
        End If
        Return True
    End Function

    'Devolve o número provisório formatado para a última geração do equipamento no processo do SP
    Private Function RetornaCIDProcSP(n_identificador As String) As String
        ' Looks up n_provisorio for the identifier, using the identifier itself when no row
        ' matches or the value is NULL. The result is left-padded with zeros to 20 characters.
        Dim CPFPessoa As String = String.Empty

        Dim Dt As DataTable
        Dim Cons As Consultas
        Cons = New Consultas(minhaSESSAO)

        Dt = Cons.RetornaTabela("select n_provisorio from pessoas where n_identificador = '" & Replace(n_identificador, "'", "''") & "'")

        If Dt.Rows.Count > 0 AndAlso Not IsDBNull(Dt.Rows(0)(0)) Then
            CPFPessoa = Dt.Rows(0)(0).ToString
        Else
            CPFPessoa = n_identificador
        End If

        Dt.Dispose()
        CPFPessoa = CPFPessoa.PadLeft(20, "0"c)
        Return CPFPessoa
    End Function

    ''' <summary>
    ''' Creates the COM kernel object once and reuses it afterwards. Creation errors are logged and
    ''' reported as False.
    ''' </summary>
    Private Function CriaKernel() As Boolean
        Try
            If mKernel Is Nothing Then
                mKernel = New Kernel7x.AlternativoClass()
            End If
            Return True
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Return False
        End Try
    End Function

#Region "IDisposable Support"
    ''' <summary>
    ''' Makes Dispose run its cleanup once; later calls find it already set.
    ''' </summary>
    Private disposedValue As Boolean ' Para detectar chamadas redundantes

    ''' <summary>
    ''' A shared kernel (usou_ja_instanciado) is left alone. An owned kernel is disconnected with
    ''' via_finalize True, which also drops GPRS links, and then released. The scanner manager is
    ''' uninitialised only when mHamSuprema is set, and disposing is not consulted.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If Not usou_ja_instanciado And Not IsNothing(mKernel) Then
                Desconectar(True)
                Try
                    mKernel = Nothing
                Catch ex As Exception
                End Try
            End If

            If Not IsNothing(mHamSuprema) Then
                Try
                    manSuprema.Uninit()
                Catch ex As Exception
                End Try
                manSuprema = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic adicionou este código para implementar corretamente o descartável.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Não altere este código. Insira o código de limpeza acima nesse método Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Tracks the GPRS link state from the kernel's status callbacks: ssConnected marks the link
    ''' synchronised and any other status clears it. SincroniaGPRS is raised from a new thread, so
    ''' subscribers run outside the kernel callback and must marshal to a form's thread themselves.
    ''' </summary>
    Private Sub mKernel_OnStatus(pThreadIndex As Integer, pDeviceID As Integer, pStatus As Integer) Handles mKernel.OnStatus
        If stuEQUIP.TipoComunicacao = TipoComunicacao.GPRS Then
            If pStatus = Kernel7x.SStatus.ssConnected Then
                Me._sincronizado = True
            Else
                Me._sincronizado = False
            End If
            Dim thr As Thread = New Thread(Sub()
                                               RaiseEvent SincroniaGPRS(Me._sincronizado)
                                           End Sub)
            thr.Start()
        End If
    End Sub


End Class
