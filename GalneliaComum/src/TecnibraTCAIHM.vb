' Drives one access-control terminal, a turnstile or a door lock, over a serial port or TCP. It
' builds semicolon-separated text commands and turns the terminal's replies into events. Commands
' go out through EnviaDadosCatraca to the serial or socket object that Conectar creates from the
' data given to InformaEquipamento. Incoming lines reach DadosRecebidos, which dispatches on the
' two-digit command code. Fingerprint work on the terminal's module follows a fixed sequence:
' enable it with command 11, drop the normal link, open the SFM_SDK socket, work, close it and
' reconnect. For online identification, templates are loaded into memory with BioOn_LimpaTemplates
' and BioOn_CarregaTemplate, then matched with Suprema.UFMatcher.
Imports Galnelia.Comum.Equipamentos
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports Galnelia.Comum.DataTableListaDigitais
Imports Galnelia.Comum.ScannersDigitais
Imports Galnelia.DBA
Imports System.Windows.Forms
Imports System

''' <summary>
''' A caller creates the object with a session, calls InformaEquipamento and sets
''' ParametrosConfiguracao, then calls Conectar. Every command reads _Equip for the terminal code
''' and the transport, and the access checks read _parametros.
''' </summary>
Public Class TecnibraTCAIHM
    Public Enum ResultadoComando
        Ok
        SemResposta
    End Enum

    Public Enum TipoComunicacao
        Serial
        TcpIP
    End Enum

    Public Enum tCodigo_Barras
        padrao_3_de_10
        padrao_2_de_5
    End Enum

    Public Enum tHabilita
        Desabilitado
        Habilitado
    End Enum

    ''' <summary>
    ''' Stored in the configuration string as its ordinal, Entrada=0 to Controlado=3.
    ''' EnviaConfiguracoes turns it into a letter. Only the barcode reader gives Controlado its own
    ''' letter; the other readers send Controlado as I.
    ''' </summary>
    Public Enum tSentido
        Entrada
        Saida
        Irrelevante
        Controlado
    End Enum

    Public Enum tSentido_Giro_Entrada
        Direita_Para_Esquerda
        Esquerda_para_direita
    End Enum

    ''' <summary>
    ''' The ordinals 0 to 4 match the channel digit in an access line. ProcessaAcesso converts that
    ''' field straight into this enum, and DadosRecebidos writes Biometria as "2" when it rebuilds a
    ''' fingerprint event.
    ''' </summary>
    Public Enum tCanal_Acesso
        Teclado
        Barras
        Biometria
        Proximidade
        LeitorCofre
    End Enum

    Public Enum TipoEquipamento
        CatracaIHM
        FechaduraIHM
    End Enum

    Public Enum TipoFechadura
        Eletromagnetica
        Eletromecanica
    End Enum

    Public Structure TCAIHMDisplay
        Dim Linha1 As String
        Dim Linha2 As String
    End Structure

    ''' <summary>
    ''' Filled by ProcessaAcesso from fields 0 to 10 of an access line and raised with
    ''' RegistroOnline. Sentido keeps the terminal's letter, except that P is rewritten to E.
    ''' </summary>
    Public Structure Dados_Acesso
        Dim Numero_Terminal As Byte
        Dim Comando As Byte
        Dim Canal_Acesso As tCanal_Acesso
        Dim Cracha As String
        Dim Sentido As String
        Dim Dia As String
        Dim Mes As String
        Dim Ano As String
        Dim Hora As Byte
        Dim Minuto As Byte
        Dim Segundo As Byte
        Dim ID_Equip As Integer
    End Structure

    ''' <summary>
    ''' Each value is the two-digit code in the second field of a command line, formatted with "00".
    ''' For example, ColetaDados goes out as "13". DadosRecebidos acts only on codes 9, 10, 15 and
    ''' 21, and it ignores the rest.
    ''' </summary>
    Public Enum cmdCatraca
        DataHora = 1
        Liberado = 2
        Bloqueado = 3
        NaoCadastrado = 4
        MensagemVirada = 5
        ReleAuxiliar = 6
        TabelaParametros = 7
        AcessoOnline = 9
        ConfirmacaoAcesso = 10
        HabilitaComumDigitais = 11
        ColetaDados = 13
        RegistroComBiometria = 15
        CapturaBiometria = 16
        AcionamentoCofre = 20
        SensorColeta = 21
    End Enum

    ''' <summary>
    ''' RetornaConfig and RetornaStringConfig persist these fields by fixed position, so the order
    ''' there must stay in step. EnviaConfiguracoes sends a subset in its own order.
    ''' </summary>
    Public Structure stuConfiguracoes
        Dim Leitor_Teclado As tHabilita
        Dim Sentido_Teclado As tSentido
        Dim Leitor_Barras As tHabilita
        Dim Sentido_Barras As tSentido
        Dim Leitor_Proximidade As tHabilita
        Dim Sentido_Proximidade As tSentido
        Dim Leitor_Biometrico As tHabilita
        Dim Sentido_Biometrico As tSentido
        Dim Sentido_Giro_Entrada As tSentido_Giro_Entrada
        Dim Padrao_Codigo_Barras As tCodigo_Barras
        Dim Quantidade_Digitos As Byte
        Dim Senha_Equipamento As String
        Dim Bloquear_Braco_Quando_Conexao_Inoperante As tHabilita
        Dim Bloquear_Braco_Quando_Memoria_Cheia As tHabilita
        Dim Tempo_Acesso_Sem_Conexao As Byte
        Dim MensagemVirada1 As String
        Dim MensagemVirada2 As String
        Dim Usa_Urna As Boolean
        Dim TempoUrna As Byte
        Dim Tipo_Equipamento As TipoEquipamento
        Dim Sensor_Porta_Aberta As tHabilita
        Dim Sensor_Porta2_Aberta As tHabilita
        Dim Modelo_Fechadura As TipoFechadura
        Dim Tempo_Aviso_Porta_Aberta As Byte
        Dim BiometriaOnline As tBiometriaOnline
        Dim HabCofreBurro As Boolean
        Dim TempoAguardoResposta As Byte
        Dim ManterBracoLiberado As tBracoLiberado
        Dim HabLeitorProximidade2 As Boolean
        Dim SentidoLeitorProximidade2 As String
        Dim HabSensorCofre As Boolean
    End Structure

    ''' <summary>
    ''' EnviaConfiguracoes sends this as its byte value, 0 to 3. It is stored at position 27 of the
    ''' configuration string.
    ''' </summary>
    Public Enum tBracoLiberado As Byte
        NaoLiberado = 0
        LiberadoSentidoAntiHorario
        LiberadoSentidoHorario
        LiberadoDoisSentidos
    End Enum

    ''' <summary>
    ''' Stored as 0 to 2, but the terminal only receives 0 for Desativada and 1 for either other
    ''' mode. UmPraUm changes how ProcessaAcesso checks each access.
    ''' </summary>
    Public Enum tBiometriaOnline As Byte
        Desativada = 0
        UmPraUm
        UmPraN
    End Enum

    ''' <summary>
    ''' These entry points use stdcall decorated names, where the number after @ is the size of the
    ''' arguments in bytes. Every caller here treats a return of 0 as success and any other value as
    ''' failure.
    ''' </summary>
    Private Declare Function UF_InitSocket Lib "SFM_SDK.dll" Alias "_UF_InitSocket@12" (ByRef inetAddr As String, ByVal PORT As Integer, ByVal AsciiMode As Boolean) As Integer

    Private Declare Function UF_CloseSocket Lib "SFM_SDK.dll" Alias "_UF_CloseSocket@0" () As Integer

    Private Declare Function UF_GetNumOfTemplate Lib "SFM_SDK.dll" Alias "_UF_GetNumOfTemplate@4" (ByRef numOfTemplate As Int32) As Integer

    Private Declare Function UF_GetMaxNumOfTemplate Lib "SFM_SDK.dll" Alias "_UF_GetMaxNumOfTemplate@4" (ByRef maxNumOfTemplate As Int32) As Integer

    ''' <summary>
    ''' One record per enrolled user, as filled by UF_GetAllUserInfo. UserID holds the packed form
    ''' that BcdToDecimal turns back into the identifier used in the database.
    ''' </summary>
    Public Structure UF_stuUSERINFO
        Dim UserID As UInt32
        Dim numOfTemplate As Byte
        Dim adminLevel As Byte
        Dim securityLevel As Byte
        Dim reserved As Byte
    End Structure

    ''' <summary>
    ''' UserInfo receives the first element of an array sized to the module's maximum, so the call
    ''' can write consecutive records from there. Num_Users returns how many records are valid.
    ''' </summary>
    Private Declare Function UF_GetAllUserInfo Lib "SFM_SDK.dll" Alias "_UF_GetAllUserInfo@12" (ByRef UserInfo As UF_stuUSERINFO, ByRef Num_Users As Int32, ByRef NumTemp As Int32) As Integer

    ''' <summary>
    ''' templateData is the first byte of a buffer that must hold UF_TEMPLATE_SIZE bytes. subID is
    ''' the finger slot, 0 for the first finger.
    ''' </summary>
    Private Declare Function UF_ReadOneTemplate Lib "SFM_SDK.dll" Alias "_UF_ReadOneTemplate@12" (ByVal userID As UInt32, ByVal subID As Int32, ByRef templateData As Byte) As Integer

    Private Declare Function UF_DeleteOneTemplate Lib "SFM_SDK.dll" Alias "_UF_DeleteOneTemplate@8" (ByVal userID As UInt32, ByVal subID As Int32) As Integer

    Private Declare Function UF_DeleteAll Lib "SFM_SDK.dll" Alias "_UF_DeleteAll@0" () As Integer

    Private Declare Function UF_ScanTemplate Lib "SFM_SDK.dll" Alias "_UF_ScanTemplate@12" (ByRef templateData As Byte, ByRef templateSize As Int32, ByRef imageQuality As Int32) As Integer

    ''' <summary>
    ''' Enrolls UF_TEMPLATE_SIZE bytes that start at templateData under userID. RecebeDigitais and
    ''' EnviaDigitais both use 384-byte templates, matching UF_TEMPLATE_SIZE.
    ''' </summary>
    Private Declare Function UF_EnrollTemplate Lib "SFM_SDK.dll" Alias "_UF_EnrollTemplate@20" (ByVal userID As UInt32, ByVal opt As Byte, ByVal templateSize As Int32, ByRef templateData As Byte, ByRef enrollID As Int32) As Integer

    Private Declare Function UF_CheckTemplate Lib "SFM_SDK.dll" Alias "_UF_CheckTemplate@8" (ByVal userID As UInt32, ByRef numOfTemplate As Int32) As Integer

    Private Declare Function UF_Delete Lib "SFM_SDK.dll" Alias "_UF_Delete@4" (ByVal userID As UInt32) As Integer

    ''' <summary>
    ''' UF_TEMPLATE_SIZE sizes every template buffer here. BIOON_INCREMENTO is the growth step of
    ''' the in-memory template arrays. PORTACOMUNICACAO is the TCP port that UF_InitSocket opens on
    ''' the terminal's IP.
    ''' </summary>
    Public Const UF_TEMPLATE_SIZE As Integer = 384
    Public Const UF_ENROLL_OPTION As Byte = 113
    Public Const BIOON_INCREMENTO As Integer = 100
    Public Const PORTACOMUNICACAO As Integer = 2051

    Dim minhaSessao As Sessao
    ''' <summary>
    ''' Created lazily by IniciaSupremaDLL on the first search and kept for the object's lifetime.
    ''' It is reset to Nothing if setup throws, so the next search tries again.
    ''' </summary>
    Dim mObjSuprema As Suprema.UFMatcher
    ''' <summary>
    ''' Parallel to bo_arrTamanhos and bo_arrNIdentificador: index k holds a template, its length
    ''' and its identifier. Only indexes below bo_TopoArray are valid.
    ''' </summary>
    Dim bo_arrTemplates(0)() As Byte
    ' Variáveis de controle
    Private bo_TopoArray As Integer ' Aponta para a próxima posição vazia
    Private bo_arrTamanhos(0) As Integer
    Private bo_arrNIdentificador(0) As String
    ''' <summary>
    ''' Identification timeout in milliseconds, set once by IniciaSupremaDLL from a value read in
    ''' seconds.
    ''' </summary>
    Private bo_IdentificacaoTimeout As Integer
    ''' <summary>
    ''' Filled by DadosRecebidos when a template arrives, then polled and emptied by
    ''' CapturaTemplateEquipamento.
    ''' </summary>
    Dim sBufferTemplate As String
    ''' <summary>
    ''' True only while CapturaTemplateEquipamento waits. A template that arrives then is just
    ''' stored for the caller; otherwise DadosRecebidos identifies it and treats it as an access.
    ''' </summary>
    Private UsouComandoCaptura As Boolean
    Dim _Equip As stuEQUIPAMENTO
    Dim _parametros As stuConfiguracoes
    ''' <summary>
    ''' Accumulates across calls to RecebeRegistrosOffline until ApagaListaDadosOffline clears it.
    ''' RetornaListaDadosOffline hands out this same list.
    ''' </summary>
    Private ListaDadosOffline As New List(Of stuDADOSOFFLINE)
    ''' <summary>
    ''' At most one of the two is set, depending on _Equip.TipoComunicacao. The event handlers below
    ''' are wired through these WithEvents fields.
    ''' </summary>
    WithEvents objPortaCOM As TecnibraIHMSerial
    WithEvents objTCP As TecnibraIHMSocket

    Public Event ErroOcorrido(ByVal ex As Exception)
    Public Event MudouEstadoComunicacao(ByVal Conectado As Boolean, ByVal IDEquipamento As Integer)
    Public Event HouveReconexao(ByVal IDEquipamento As Integer)
    Public Event RegistroOnline(ByVal DadosAcesso As Dados_Acesso)
    Public Event GirouBraco(ByVal Lado As Char, ByVal Id_Equip As Integer)
    Public Event Mensagem(ByVal mensagem As String)
    Public Event DepositouCartaoCofre(ByVal Id_Equip As Integer)
    ''' <summary>
    ''' The response held back while the terminal waits for a card in the safe. The SensorColeta
    ''' event replays it as the release and then clears it.
    ''' </summary>
    Dim _ultimoAcesso As stuRESPOSTA_ONLINE

    Public Property ParametrosConfiguracao() As stuConfiguracoes
        Set(ByVal value As stuConfiguracoes)
            _parametros = value
        End Set
        Get
            Return _parametros
        End Get
    End Property

    ReadOnly Property EquipamentoID() As Integer
        Get
            Return _Equip.ID
        End Get
    End Property

    ''' <summary>
    ''' Only stores the session. The terminal data must come from InformaEquipamento before Conectar
    ''' or any command, since every command reads _Equip.
    ''' </summary>
    Public Sub New(ByVal Sessao As Sessao)
        minhaSessao = Sessao
    End Sub

    Public Sub InformaEquipamento(ByVal Dados As stuEQUIPAMENTO)
        _Equip = Dados
    End Sub

    ''' <summary>
    ''' Parses the backslash-separated string written by RetornaStringConfig. A block of fields is
    ''' read only when the string is long enough for it (18, 19, 24, 25 or 31 fields). Shorter strings
    ''' keep the defaults set below for the later fields. Enum and Boolean fields hold numbers, so
    ''' "1" becomes Habilitado or True.
    ''' </summary>
    Public Shared Function RetornaConfig(ByVal Config As String) As stuConfiguracoes
        Dim sConfig() As String
        Dim Configuracoes As New stuConfiguracoes

        ' Fields 18 and 24 use TryParse, so text that is not a number becomes 0 without an error.
        ' The CType conversions in the other blocks throw on such text, and that error reaches the
        ' caller.
        sConfig = Config.Split("\"c)

        ' These defaults survive for any block the string is too short to reach. A 24-field
        ' string, for example, leaves HabCofreBurro False and BiometriaOnline at the structure's
        ' zero, Desativada, since no default is set for it here.
        Configuracoes.Bloquear_Braco_Quando_Conexao_Inoperante = tHabilita.Desabilitado
        Configuracoes.Bloquear_Braco_Quando_Memoria_Cheia = tHabilita.Desabilitado
        Configuracoes.Leitor_Barras = tHabilita.Habilitado
        Configuracoes.Leitor_Biometrico = tHabilita.Desabilitado
        Configuracoes.Leitor_Proximidade = tHabilita.Desabilitado
        Configuracoes.Leitor_Teclado = tHabilita.Habilitado
        Configuracoes.Padrao_Codigo_Barras = tCodigo_Barras.padrao_2_de_5
        Configuracoes.Quantidade_Digitos = 10
        Configuracoes.Senha_Equipamento = ""
        Configuracoes.Sentido_Barras = tSentido.Irrelevante
        Configuracoes.Sentido_Biometrico = tSentido.Entrada
        Configuracoes.Sentido_Giro_Entrada = tSentido_Giro_Entrada.Direita_Para_Esquerda
        Configuracoes.Sentido_Proximidade = tSentido.Irrelevante
        Configuracoes.Sentido_Teclado = tSentido.Irrelevante
        Configuracoes.Tempo_Acesso_Sem_Conexao = 3
        Configuracoes.Usa_Urna = False
        Configuracoes.TempoUrna = 0
        Configuracoes.Tipo_Equipamento = TipoEquipamento.CatracaIHM
        Configuracoes.Sensor_Porta_Aberta = tHabilita.Desabilitado
        Configuracoes.Sensor_Porta2_Aberta = tHabilita.Desabilitado
        Configuracoes.Modelo_Fechadura = TipoFechadura.Eletromagnetica
        Configuracoes.Tipo_Equipamento = TipoEquipamento.CatracaIHM
        Configuracoes.Modelo_Fechadura = TipoFechadura.Eletromagnetica
        Configuracoes.Sensor_Porta_Aberta = tHabilita.Desabilitado
        Configuracoes.Sensor_Porta2_Aberta = tHabilita.Desabilitado
        Configuracoes.Tempo_Aviso_Porta_Aberta = 10
        Configuracoes.HabCofreBurro = False
        Configuracoes.TempoAguardoResposta = 10
        Configuracoes.ManterBracoLiberado = tBracoLiberado.NaoLiberado
        Configuracoes.HabLeitorProximidade2 = False
        Configuracoes.SentidoLeitorProximidade2 = "I"
        Configuracoes.HabSensorCofre = False
        If sConfig.Length >= 18 Then

            Configuracoes.Bloquear_Braco_Quando_Conexao_Inoperante = CType(sConfig(0), tHabilita)
            Configuracoes.Bloquear_Braco_Quando_Memoria_Cheia = CType(sConfig(1), tHabilita)
            Configuracoes.Leitor_Barras = CType(sConfig(2), tHabilita)
            Configuracoes.Leitor_Biometrico = CType(sConfig(3), tHabilita)
            Configuracoes.Leitor_Proximidade = CType(sConfig(4), tHabilita)
            Configuracoes.Leitor_Teclado = CType(sConfig(5), tHabilita)
            Configuracoes.Padrao_Codigo_Barras = CType(sConfig(6), tCodigo_Barras)
            Configuracoes.Quantidade_Digitos = CType(sConfig(7), Byte)
            Configuracoes.Senha_Equipamento = sConfig(8)
            Configuracoes.Sentido_Barras = CType(sConfig(9), tSentido)
            Configuracoes.Sentido_Biometrico = CType(sConfig(10), tSentido)
            Configuracoes.Sentido_Giro_Entrada = CType(sConfig(11), tSentido_Giro_Entrada)
            Configuracoes.Sentido_Proximidade = CType(sConfig(12), tSentido)
            Configuracoes.Sentido_Teclado = CType(sConfig(13), tSentido)
            Configuracoes.Tempo_Acesso_Sem_Conexao = CType(sConfig(14), Byte)
            Configuracoes.MensagemVirada1 = sConfig(15)
            Configuracoes.MensagemVirada2 = sConfig(16)
            Configuracoes.Usa_Urna = CType(sConfig(17), Boolean)
        End If
        If sConfig.Length >= 19 Then
            Byte.TryParse(sConfig(18), Configuracoes.TempoUrna)
        End If
        If sConfig.Length >= 24 Then
            Configuracoes.Tipo_Equipamento = CType(sConfig(19), TipoEquipamento)
            Configuracoes.Sensor_Porta_Aberta = CType(sConfig(20), tHabilita)
            Configuracoes.Sensor_Porta2_Aberta = CType(sConfig(21), tHabilita)
            Configuracoes.Modelo_Fechadura = CType(sConfig(22), TipoFechadura)
            Configuracoes.Tempo_Aviso_Porta_Aberta = CType(sConfig(23), Byte)
        End If
        If sConfig.Length >= 25 Then
            Dim biometriaOnline As Byte = 0
            Byte.TryParse(sConfig(24), biometriaOnline)
            Configuracoes.BiometriaOnline = CType(biometriaOnline, tBiometriaOnline)
        End If
        If sConfig.Length >= 31 Then
            Configuracoes.HabCofreBurro = CType(sConfig(25), Boolean)
            Configuracoes.TempoAguardoResposta = CType(sConfig(26), Byte)
            Configuracoes.ManterBracoLiberado = CType(sConfig(27), tBracoLiberado)
            Configuracoes.HabLeitorProximidade2 = CType(sConfig(28), Boolean)
            Configuracoes.SentidoLeitorProximidade2 = sConfig(29)
            Configuracoes.HabSensorCofre = CType(sConfig(30), Boolean)
        End If
        Return Configuracoes
    End Function

    ''' <summary>
    ''' Writes the 31 values in the positions RetornaConfig reads. The array has 32 slots, so the
    ''' joined text ends with a backslash and an empty 32nd field, which RetornaConfig never reads.
    ''' </summary>
    Public Shared Function RetornaStringConfig(ByVal Equip As stuConfiguracoes) As String
        Dim ListaValores(31) As String
        ListaValores(0) = CByte(Equip.Bloquear_Braco_Quando_Conexao_Inoperante).ToString
        ListaValores(1) = CByte(Equip.Bloquear_Braco_Quando_Memoria_Cheia).ToString
        ListaValores(2) = CByte(Equip.Leitor_Barras).ToString
        ListaValores(3) = CByte(Equip.Leitor_Biometrico).ToString
        ListaValores(4) = CByte(Equip.Leitor_Proximidade).ToString
        ListaValores(5) = CByte(Equip.Leitor_Teclado).ToString
        ListaValores(6) = CByte(Equip.Padrao_Codigo_Barras).ToString
        ListaValores(7) = Equip.Quantidade_Digitos.ToString
        ListaValores(8) = Equip.Senha_Equipamento
        ListaValores(9) = CByte(Equip.Sentido_Barras).ToString
        ListaValores(10) = CByte(Equip.Sentido_Biometrico).ToString
        ListaValores(11) = CByte(Equip.Sentido_Giro_Entrada).ToString
        ListaValores(12) = CByte(Equip.Sentido_Proximidade).ToString
        ListaValores(13) = CByte(Equip.Sentido_Teclado).ToString
        ListaValores(14) = Equip.Tempo_Acesso_Sem_Conexao.ToString
        ListaValores(15) = Equip.MensagemVirada1
        ListaValores(16) = Equip.MensagemVirada2
        ' CInt(True) is -1 in Visual Basic, so Math.Abs maps True to "1" and False to "0".
        ' RetornaConfig's CType turns "1" back into True.
        ListaValores(17) = Math.Abs(CInt(Equip.Usa_Urna)).ToString
        ListaValores(18) = Equip.TempoUrna.ToString
        ListaValores(19) = CByte(Equip.Tipo_Equipamento).ToString
        ListaValores(20) = CByte(Equip.Sensor_Porta_Aberta).ToString
        ListaValores(21) = CByte(Equip.Sensor_Porta2_Aberta).ToString
        ListaValores(22) = CByte(Equip.Modelo_Fechadura).ToString
        ListaValores(23) = Equip.Tempo_Aviso_Porta_Aberta.ToString
        ListaValores(24) = CType(Equip.BiometriaOnline, Byte).ToString
        ListaValores(25) = Math.Abs(CInt(Equip.HabCofreBurro)).ToString
        ListaValores(26) = Equip.TempoAguardoResposta.ToString
        ListaValores(27) = CType(Equip.ManterBracoLiberado, Byte).ToString
        ListaValores(28) = Math.Abs(CInt(Equip.HabLeitorProximidade2)).ToString
        ListaValores(29) = Equip.SentidoLeitorProximidade2
        ListaValores(30) = Math.Abs(CInt(Equip.HabSensorCofre)).ToString
        Return String.Join("\", ListaValores)
    End Function

    ''' <summary>
    ''' Always closes any previous link first, so calling it again replaces the transport. The
    ''' serial branch opens the port and the TCP branch starts the socket. The result does not
    ''' report whether either one opened.
    ''' </summary>
    Public Function Conectar() As Boolean
        Desconectar()
        If IsNothing(_Equip) Then
            Return False
        End If

        If _Equip.TipoComunicacao = Galnelia.Comum.TipoComunicacao.Serial Then
            objPortaCOM = New TecnibraIHMSerial
            objPortaCOM.NumeroEquipamento = _Equip.Codigo
            objPortaCOM.NumeroPorta = _Equip.PortaCOM
            objPortaCOM.Sessao = minhaSessao
            objPortaCOM.AbrePorta()
        ElseIf _Equip.TipoComunicacao = Galnelia.Comum.TipoComunicacao.TcpIP Then
            objTCP = New TecnibraIHMSocket(_Equip.IP, _Equip.Codigo)
            objTCP.AbrirComunicacao()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Clears both transport fields, so code that uses objTCP or objPortaCOM afterwards needs
    ''' Conectar first. The fingerprint methods call this before UF_InitSocket and Conectar
    ''' afterwards.
    ''' </summary>
    Public Sub Desconectar()
        If Not IsNothing(objTCP) Then
            objTCP.FechaComunicacao()
            objTCP = Nothing
        End If
        If Not IsNothing(objPortaCOM) Then
            objPortaCOM.Close()
            objPortaCOM = Nothing
        End If
        System.GC.Collect()
    End Sub

    Public Function EnviaConfiguracoes(ByVal stuConfig As stuConfiguracoes) As Boolean
        Dim strEnviar As String = String.Empty
        Dim strEnviar_Tec As String = String.Empty
        Dim strEnviar_Prox As String = String.Empty
        Dim strEnviar_Bio As String = String.Empty
        Dim strEnviar_Barras As String = String.Empty
        Dim strEnviar_SentidoGiro As String = "D"
        Dim sTipoFechadura As String = "M"
        Dim Retorno As Boolean

        'vai dar pau se for igual a string vazia
        If String.IsNullOrEmpty(stuConfig.Senha_Equipamento) Then
            stuConfig.Senha_Equipamento = "000000"
        End If

        ' The turn direction goes as D by default and as E only for Esquerda_para_direita.
        If stuConfig.Sentido_Giro_Entrada = tSentido_Giro_Entrada.Esquerda_para_direita Then
            strEnviar_SentidoGiro = "E"
        End If

        Select Case stuConfig.Sentido_Teclado
            Case tSentido.Entrada
                strEnviar_Tec = "E"
            Case tSentido.Saida
                strEnviar_Tec = "S"
            Case Else
                strEnviar_Tec = "I"
        End Select
        If stuConfig.Tipo_Equipamento = TipoEquipamento.FechaduraIHM Then
            strEnviar_Tec = strEnviar_Tec.Replace("E"c, "P"c)
            strEnviar_Tec = strEnviar_Tec.Replace("I"c, "D"c)
        End If

        Select Case stuConfig.Sentido_Proximidade
            Case tSentido.Entrada
                strEnviar_Prox = "E"
            Case tSentido.Saida
                strEnviar_Prox = "S"
            Case Else
                strEnviar_Prox = "I"
        End Select
        If stuConfig.Tipo_Equipamento = TipoEquipamento.FechaduraIHM Then
            strEnviar_Prox = strEnviar_Prox.Replace("E"c, "P"c)
            strEnviar_Prox = strEnviar_Prox.Replace("I"c, "D"c)
        End If
        Select Case stuConfig.Sentido_Biometrico
            Case tSentido.Entrada
                strEnviar_Bio = "E"
            Case tSentido.Saida
                strEnviar_Bio = "S"
            Case Else
                strEnviar_Bio = "I"
        End Select
        If stuConfig.Tipo_Equipamento = TipoEquipamento.FechaduraIHM Then
            strEnviar_Bio = strEnviar_Bio.Replace("E"c, "P"c)
            strEnviar_Bio = strEnviar_Bio.Replace("I"c, "D"c)
        End If

        ' The barcode reader is the only one with a C letter, for Controlado. For a lock it is C,
        ' not I, that becomes D, so a barcode direction of Irrelevante stays I.
        Select Case stuConfig.Sentido_Barras
            Case tSentido.Entrada
                strEnviar_Barras = "E"
            Case tSentido.Saida
                strEnviar_Barras = "S"
            Case tSentido.Controlado
                strEnviar_Barras = "C"
            Case Else
                strEnviar_Barras = "I"
        End Select
        If stuConfig.Tipo_Equipamento = TipoEquipamento.FechaduraIHM Then
            strEnviar_Barras = strEnviar_Barras.Replace("E"c, "P"c)
            strEnviar_Barras = strEnviar_Barras.Replace("C"c, "D"c)
        End If
        If stuConfig.Tipo_Equipamento = TipoEquipamento.FechaduraIHM Then
            stuConfig.SentidoLeitorProximidade2 = stuConfig.SentidoLeitorProximidade2.Replace("E"c, "P"c)
            stuConfig.SentidoLeitorProximidade2 = stuConfig.SentidoLeitorProximidade2.Replace("I"c, "D"c)
        End If
        If stuConfig.Modelo_Fechadura = TipoFechadura.Eletromecanica Then
            sTipoFechadura = "E"
        End If

        ' Field order: code, 07, then enable flag and direction for keypad, barcode, proximity and
        ' biometric, then turn direction, barcode standard, digit count and password. Lock, sensor
        ' and timing fields follow. CType of an enum to String gives its number, so Habilitado
        ' goes as "1". BiometriaOnline collapses to 0 or 1.
        strEnviar = CInt(_Equip.Codigo).ToString("00") &
            ";07;" &
            CType(stuConfig.Leitor_Teclado, String) &
            ";" &
            strEnviar_Tec &
            ";" &
            CType(stuConfig.Leitor_Barras, String) &
            ";" &
            strEnviar_Barras &
            ";" &
            CType(stuConfig.Leitor_Proximidade, String) &
            ";" &
            strEnviar_Prox &
            ";" &
            CType(stuConfig.Leitor_Biometrico, String) &
            ";" &
            strEnviar_Bio &
            ";" &
            strEnviar_SentidoGiro &
            ";" &
            CType(stuConfig.Padrao_Codigo_Barras, String) &
            ";" &
            stuConfig.Quantidade_Digitos.ToString("00") &
            ";" &
            stuConfig.Senha_Equipamento &
            ";" &
            CType(stuConfig.Bloquear_Braco_Quando_Conexao_Inoperante, String) &
            ";" &
            CType(stuConfig.Bloquear_Braco_Quando_Memoria_Cheia, String) &
            ";" &
            stuConfig.Tempo_Acesso_Sem_Conexao.ToString("00") &
            ";" &
            CType(stuConfig.Sensor_Porta_Aberta, Byte).ToString &
            ";" &
            CType(stuConfig.Sensor_Porta2_Aberta, Byte).ToString &
            ";" &
            CType(stuConfig.Modelo_Fechadura, Byte).ToString &
            ";" &
            stuConfig.Tempo_Aviso_Porta_Aberta.ToString("00") &
            ";" &
            Math.Abs(CInt(stuConfig.Usa_Urna)).ToString &
            ";" &
            If(stuConfig.BiometriaOnline = tBiometriaOnline.Desativada, 0, 1).ToString &
            ";" &
            If(stuConfig.HabCofreBurro, "1", "0") &
            ";" &
            stuConfig.TempoAguardoResposta.ToString("00") &
            ";" &
            CType(stuConfig.ManterBracoLiberado, Byte).ToString &
            ";" &
            If(stuConfig.HabLeitorProximidade2, "1", "0") &
            ";" &
            If(Not stuConfig.SentidoLeitorProximidade2 = Nothing, stuConfig.SentidoLeitorProximidade2, "I") &
            ";" &
            If(stuConfig.HabSensorCofre, "1", "0")

        ' Only the TCP branch stores the result of the send.
        If _Equip.TipoComunicacao = Galnelia.Comum.TipoComunicacao.Serial Then
            objPortaCOM.Envia_Comando(strEnviar)
        Else
            Retorno = objTCP.Envia_Comando(strEnviar)
        End If

        Return Retorno
    End Function

    ''' <summary>
    ''' Sends the clock as code;01;day;month;two-digit year;hour;minute;00;weekday. Seconds are
    ''' always 00. DayOfWeek is counted from Sunday as 0, so the +1 makes Sunday 01 and Saturday 07.
    ''' </summary>
    Public Function EnviarDataHora() As Boolean
        Dim strEnviar As String = ""

        'envia data/hora
        strEnviar = CInt(_Equip.Codigo).ToString("00") &
            ";" &
            CByte(cmdCatraca.DataHora).ToString("00") &
            ";" &
            Now.Day.ToString("00") &
            ";" &
            Now.Month.ToString("00") &
            ";" &
            Now.Year.ToString.Substring(2) &
            ";" &
            Now.Hour.ToString("00") &
            ";" &
            Now.Minute.ToString("00") &
            ";00;" &
            CInt(Now.DayOfWeek + 1).ToString("00") &
            ";"
        Return Me.EnviaDadosCatraca(strEnviar, False)
    End Function

    ''' <summary>
    ''' Sends command 13 and reads the stored punches from the socket buffer. Each record is saved
    ''' to the punch file and added to ListaDadosOffline. The clock is then resent. The file is
    ''' saved and the clock sent even when the command fails, and then no records are read.
    ''' </summary>
    Public Function RecebeRegistrosOffline() As Boolean
        Dim Dados As String
        Dim objDadosOffline As stuDADOSOFFLINE = New stuDADOSOFFLINE
        Dim arq As ArquivoDeBatidas = New ArquivoDeBatidas(minhaSessao)
        Dim retorno As Boolean = Me.EnviaDadosCatraca(CInt(_Equip.Codigo).ToString("00") & ";13;", False)
        Dim CanalAcesso As TiposPerifericos

        If retorno Then
            Dados = objTCP.RetornaBufferRegistros
            Try
                With objDadosOffline
                    .EquipamentoCodigo = _Equip.Codigo
                    .EquipamentoID = _Equip.ID
                    .Funcao = 255
                    .Confirmado = True

                    ' The first 6 characters are the reply's code;command; header, so records
                    ' start at offset 6.
                    Dados = Dados.Substring(6)

                    ' Each record is 30 characters: 16 for the badge, then day, month and year at
                    ' 16, 18 and 20, then hour, minute and second at 22, 24 and 26. The channel
                    ' digit is at 28 and the direction letter at 29. Any tail shorter than 30
                    ' characters is dropped.
                    Do While Dados.Length >= 30
                        .Matricula = Dados.Substring(0, 16)
                        ' The three parts are read as day, month and year, whatever the machine's culture.
                        .Data = New Date(2000 + CInt(Dados.Substring(20, 2)), CInt(Dados.Substring(18, 2)), CInt(Dados.Substring(16, 2)))
                        .Hora = Dados.Substring(22, 2) & ":" & Dados.Substring(24, 2) & ":" & Dados.Substring(26, 2)
                        If Dados(29) = "S"c Then
                            .TipoRegistro = TiposRegistroAcesso.Saida
                        Else
                            .TipoRegistro = TiposRegistroAcesso.Entrada
                        End If
                        ' Resets the channel so an unknown digit does not carry over the previous
                        ' record's value.
                        CanalAcesso = Nothing
                        Select Case Dados(28)
                            Case "0"c '0 = teclado
                                CanalAcesso = TiposPerifericos.Teclado
                            Case "1"c '1 = barras
                                CanalAcesso = TiposPerifericos.Barras
                            Case "2"c '2 = biometria
                                CanalAcesso = TiposPerifericos.Biometria
                            Case "3"c '3 = proximidade
                                CanalAcesso = TiposPerifericos.Proximidade
                            Case "4"c '4 = outros
                                CanalAcesso = TiposPerifericos.Outros
                        End Select
                        .TipoPeriferico = CanalAcesso
                        ' The record goes to the punch file with the exit flag taken from the
                        ' direction letter and the equipment code narrowed to a byte.
                        arq.InsereRegistro(.Matricula, .Data, .Hora, .TipoRegistro = TiposRegistroAcesso.Saida, CByte(.EquipamentoCodigo), 0, False, False, True, CanalAcesso)
                        CanalAcesso = TiposPerifericos.NaoInformado
                        'adiciona objeto na lista
                        ListaDadosOffline.Add(objDadosOffline)

                        Dados = Dados.Substring(30)
                    Loop
                End With

            Catch ex As Exception
                RaiseEvent ErroOcorrido(ex)
            End Try
        End If
        ' Called after the Try, so records read before an error are still written to the file.
        arq.SalvarArquivo()

        'envia data hora
        Me.EnviarDataHora()

        Return retorno
    End Function

    ''' <summary>
    ''' Command 06 with the time as two digits. For example, Tempo 5 on terminal 3 gives "03;06;05;"
    ''' before padding.
    ''' </summary>
    Public Sub AcionaRele(ByVal Tempo As Byte)
        Dim strEnviar As String = ""

        strEnviar = CInt(_Equip.Codigo).ToString("00") &
            ";" &
            CType(cmdCatraca.ReleAuxiliar, Byte).ToString("00") &
            ";" &
            Tempo.ToString("00") &
            ";"

        Me.EnviaDadosCatraca(strEnviar, False)
    End Sub

    ''' <summary>
    ''' Sent when the terminal reports that the arm was not turned. It shows a fixed two-line
    ''' message for 05 with command 03, the same format as EnviaAcessoNegado.
    ''' </summary>
    Public Sub BloqueiaGiro()
        Dim sMensagemVirada As TCAIHMDisplay
        Dim strEnviar As String = ""
        sMensagemVirada = Me.CorrigeMensagens("      Tempo     ", "     Esgotou    ")
        strEnviar = CInt(_Equip.Codigo).ToString("00") &
            ";" &
            CType(cmdCatraca.Bloqueado, Byte).ToString("00") &
            ";05;" &
            sMensagemVirada.Linha1 &
            ";" &
            sMensagemVirada.Linha2 &
            ";00"
        Me.EnviaDadosCatraca(strEnviar, False)
    End Sub

    ''' <summary>
    ''' Command 05 with a fixed 03 field and two 16-character display lines.
    ''' </summary>
    Public Function MensagemVirada(ByVal Linha1 As String, ByVal Linha2 As String) As Boolean
        Dim sMensagemVirada As TCAIHMDisplay
        Dim strEnviar As String
        sMensagemVirada = Me.CorrigeMensagens(Linha1, Linha2)
        strEnviar = CInt(_Equip.Codigo).ToString("00") &
            ";05;03;" &
            sMensagemVirada.Linha1 &
            ";" &
            sMensagemVirada.Linha2 &
            ";"
        Return Me.EnviaDadosCatraca(strEnviar, False)
    End Function

    Public Sub EnviaRespostaOnline(ByVal Resposta As stuRESPOSTA_ONLINE)
        EnviaRespostaOnline(Resposta, False)
    End Sub

    ''' <summary>
    ''' Splits a 32-character message into two display lines of 16. A denial is sent for Negado. The
    ''' release, or the card-safe request when AbreCofre is True, is sent only when RetornaSentido
    ''' gives a direction.
    ''' </summary>
    Public Sub EnviaRespostaOnline(ByVal Resposta As stuRESPOSTA_ONLINE, ByVal AbreCofre As Boolean)
        Dim Sentido As String
        ' Padding to 32 guards the Substring(16) calls below. A message longer than 32 characters
        ' is not cut here; CorrigeMensagens cuts each line to 16.
        If Not Resposta.Mensagem.Length = 32 Then
            Resposta.Mensagem = Resposta.Mensagem.PadRight(32, " "c)
        End If

        'retorna sentido
        Sentido = RetornaSentido(Resposta.Liberacao)

        ' RetornaSentido has no case for Negado and gives an empty string. A denial therefore
        ' sends only the message from this branch.
        If Resposta.Liberacao = TiposRespostaOnline.Negado Then
            EnviaAcessoNegado(Resposta.Mensagem.Substring(0, 16), Resposta.Mensagem.Substring(16), Resposta.TempoMensagem)
        End If

        If Sentido <> "" Then
            ' Saves the response in _ultimoAcesso before Mensagem is replaced. The release sent
            ' later by the SensorColeta handler then shows the text the caller chose.
            If AbreCofre Then
                _ultimoAcesso = Resposta
                Resposta.Mensagem = "    Deposite        o cartao     "
                EnviaAberturaCofre(Resposta.Mensagem.Substring(0, 16),
                                   Resposta.Mensagem.Substring(16),
                                   _parametros.TempoUrna)
            Else
                EnviaAcessoLiberado(Resposta.Mensagem.Substring(0, 16),
                                    Resposta.Mensagem.Substring(16),
                                    Sentido,
                                    Resposta.TempoMensagem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Command 20 with the wait time, which the caller takes from TempoUrna, and the two display
    ''' lines.
    ''' </summary>
    Private Sub EnviaAberturaCofre(ByVal Linha1 As String, ByVal Linha2 As String, ByVal tempo As Byte)
        Dim sMensagemVirada As TCAIHMDisplay
        Dim strEnviar As String
        sMensagemVirada = Me.CorrigeMensagens(Linha1, Linha2)
        strEnviar = CInt(_Equip.Codigo).ToString("00") &
            ";" &
            CByte(cmdCatraca.AcionamentoCofre).ToString("00") &
            ";" &
            tempo.ToString("00") &
            ";" &
            sMensagemVirada.Linha1 &
            ";" &
            sMensagemVirada.Linha2 &
            ";"
        Me.EnviaDadosCatraca(strEnviar, False)
    End Sub

    Public Sub ApagaListaDadosOffline()
        ListaDadosOffline.Clear()
    End Sub

    ''' <summary>
    ''' Returns the live list itself, so a later ApagaListaDadosOffline or RecebeRegistrosOffline
    ''' changes what the caller holds.
    ''' </summary>
    Public Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE)
        Return ListaDadosOffline
    End Function

    ''' <summary>
    ''' Adds one row to Lista for each template slot of each user enrolled on the module. Failures
    ''' are reported in the returned structure rather than thrown. The socket is closed and the
    ''' normal link reopened in every case.
    ''' </summary>
    Public Function RecebeListaDigitais(ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim i, j As Integer
        Dim qtdeOnDev As Integer
        Dim maxvalue As Integer
        Dim qtdeTemplates As Integer
        Dim sENVIAR As String = ""
        Dim resposta As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
        Dim comunicacaoAberto As Boolean
        Dim code As Integer
        Dim userInfo(0) As UF_stuUSERINFO

        Try
            ' Command 11 has to reach the terminal over the normal link before its module accepts
            ' the SDK socket. If it fails, nothing else is tried.
            sENVIAR = CInt(_Equip.Codigo).ToString("00") & ";" & CByte(cmdCatraca.HabilitaComumDigitais).ToString("00") & ";"
            If Not EnviaDadosCatraca(sENVIAR, False) Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If

            'Fechar a comunicação com o equipamento
            Desconectar()
            ' The pause gives the terminal time to release the normal link before the SDK opens
            ' its own socket on PORTACOMUNICACAO.
            System.Threading.Thread.Sleep(1000)

            code = UF_InitSocket(_Equip.IP, PORTACOMUNICACAO, False)
            If code <> 0 Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If
            comunicacaoAberto = True

            code = UF_GetMaxNumOfTemplate(maxvalue)
            If code <> 0 Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível verificar a quantidade de usuários")
                Exit Try
            End If

            ' The buffer must hold the module's maximum number of records before UF_GetAllUserInfo
            ' writes into it from element 0.
            Array.Resize(userInfo, maxvalue)

            code = UF_GetAllUserInfo(userInfo(0), qtdeOnDev, qtdeTemplates)
            If code <> 0 Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível receber usuários do módulo")
                Exit Try
            End If

            ' Only the first qtdeOnDev records were filled. Each template slot j becomes finger
            ' letter Chr(j+65), so slot 0 is A and slot 1 is B.
            For i = 0 To qtdeOnDev - 1
                For j = 0 To userInfo(i).numOfTemplate - 1
                    ' The key is identifier-slot, for example "1852-1". ApagarDigitais later
                    ' splits such keys on the hyphen.
                    Lista.IncluirLinha(BcdToDecimal(userInfo(i).UserID.ToString), Chr(j + 65), False, False, BcdToDecimal(userInfo(i).UserID.ToString) & "-" & j,
                                      TiposBiometrias.TecnibraIhm)
                Next
            Next

        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            resposta.ErroComunicacao = True
            resposta.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro inesperado") & " - " & ex.Message
        End Try

        ' Exit Try lands here, so the socket is closed after any failure that happens once it
        ' opened. The 2-second pause comes before Conectar reopens the normal link.
        If comunicacaoAberto Then
            code = UF_CloseSocket()
            System.Threading.Thread.Sleep(2000)
        End If
        Conectar()
        Return resposta
    End Function

    ''' <summary>
    ''' For each row of Lista, reads that finger's template from the module and replaces the local
    ''' record under the same template_codigo. The first read error stops the loop; earlier rows are
    ''' already saved.
    ''' </summary>
    Public Function RecebeDigitais(ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim sENVIAR As String = ""
        Dim objBio As PessoasDigitais
        Dim digital As PessoasDigitais.stuDIGITAL
        Dim comunicacaoAberto As Boolean
        Dim posicao As Integer
        Dim retorno As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
        Dim code As Integer
        Dim templateData(383) As Byte
        objBio = New PessoasDigitais(minhaSessao)

        Try
            sENVIAR = CInt(_Equip.Codigo).ToString("00") & ";" & CByte(cmdCatraca.HabilitaComumDigitais).ToString("00") & ";"
            If Not EnviaDadosCatraca(sENVIAR, False) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If

            'Fechar a comunicação com o equipamento
            Desconectar()
            System.Threading.Thread.Sleep(1000)

            code = UF_InitSocket(_Equip.IP, PORTACOMUNICACAO, False)
            If code <> 0 Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If
            comunicacaoAberto = True

            For j As Integer = 0 To Lista.Rows.Count - 1
                ' The dedo letter gives the module slot: A is 0, B is 1, the inverse of
                ' RecebeListaDigitais.
                posicao = Asc(Lista.Rows(j)("dedo").ToString) - 65

                RaiseEvent Mensagem(minhaSessao.TraduzPalavra("Recebendo") & " " & (j + 1).ToString & " " & minhaSessao.TraduzPalavra("de") & " " & Lista.Rows.Count.ToString)

                Array.Clear(templateData, 0, UF_TEMPLATE_SIZE)

                ' The identifier is converted with DecimalToBcd into the module's user ID before
                ' the read.
                code = UF_ReadOneTemplate(CUInt(Me.DecimalToBcd(Lista.Rows(j)("n_identificador").ToString())), posicao, templateData(0))
                If code <> 0 Then
                    retorno.ErroComunicacao = True
                    retorno.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível receber biometria")
                    Exit Try
                End If

                ' The old local record is deleted before IncluirDigital adds the new one, so the
                ' template code is not duplicated.
                objBio.ExcluirDigital(Lista.Rows(j)("template_codigo").ToString)

                digital = Nothing
                If Not IsDBNull(Lista.Rows(j)("pessoa_id")) Then
                    digital.PessoaID = CInt(Lista.Rows(j)("pessoa_id"))
                End If
                digital.MatriculaDigital = Lista.Rows(j)("n_identificador").ToString
                digital.TemplateCodigo = Lista.Rows(j)("template_codigo").ToString
                digital.Master = CBool(Lista.Rows(j)("master"))
                digital.Panico = CBool(Lista.Rows(j)("panico"))
                digital.Dedo = posicao
                digital.Template = templateData
                digital.TipoBiometria = CType(Lista.Rows(j)("tipo_biometria"), TiposBiometrias)
                Call objBio.IncluirDigital(digital)
            Next

        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            retorno.ErroComunicacao = True
            retorno.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro inesperado") & " - " & ex.Message
        End Try

        If comunicacaoAberto Then
            code = UF_CloseSocket()
            System.Threading.Thread.Sleep(2000)
        End If

        Conectar()

        Return retorno

    End Function

    ''' <summary>
    ''' Sends every template in Lista to the module, ordered by identifier and then finger. A user
    ''' is deleted from the module when a new identifier or master flag starts, and free space is
    ''' checked before each enroll. The first error stops the loop.
    ''' </summary>
    Public Function EnviaDigitais(ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim sENVIAR As String = ""
        Dim comunicacaoAberto As Boolean
        Dim resposta As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
        Dim code As Integer
        Dim qtdeOnDev As Integer
        Dim maxvalue As Integer
        Dim templateData() As Byte
        Dim consulta As Consultas = New Consultas(minhaSessao)
        Dim posicao As Integer
        Dim Tabela As DataTable
        Dim mIDBiometria As UInteger
        Dim mUserOld As String = ""
        Dim mSuperAdmin As Boolean = False

        Try
            sENVIAR = CInt(_Equip.Codigo).ToString("00") & ";" & CByte(cmdCatraca.HabilitaComumDigitais).ToString("00") & ";"
            If Not EnviaDadosCatraca(sENVIAR, False) Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If

            'Fechar a comunicação com o equipamento
            Desconectar()
            System.Threading.Thread.Sleep(1000)

            code = UF_InitSocket(_Equip.IP, PORTACOMUNICACAO, False)
            If code <> 0 Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If
            comunicacaoAberto = True

            code = UF_GetMaxNumOfTemplate(maxvalue)
            If code <> 0 Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível verificar a quantidade de usuários")
                Exit Try
            End If

            'ordena a tabela
            Dim dv As DataView = Lista.DefaultView
            ' Sorting groups all fingers of one identifier together, so the delete step below runs
            ' once per user and not once per row.
            dv.Sort = "n_identificador, dedo"
            For i As Integer = 0 To dv.Count - 1

                ' posicao starts as the row index and is passed by reference to UF_CheckTemplate
                ' and UF_EnrollTemplate, which can overwrite it.
                posicao = i

                RaiseEvent Mensagem(minhaSessao.TraduzPalavra("Enviando") & " " & (i + 1).ToString & " " & minhaSessao.TraduzPalavra("de") & " " & dv.Count.ToString)

                'Preenche vetor com as informações do TEMPLATE da digital
                consulta.PreparaSelectComando("select template from pessoas_digitais where template_codigo = @template_codigo", 0)
                ' The template bytes come from the database by template_codigo, not from Lista. A
                ' code with no row makes Rows(0) throw, which ends the whole transfer in the outer
                ' Catch.
                consulta.Insere_Parametro("@template_codigo", dv.Item(i)("template_codigo").ToString, TiposCampos.Texto)
                Tabela = consulta.RetornaSelectComando
                templateData = CType(Tabela.Rows(0).Item(0), Byte())
                Tabela.Dispose()

                Try
                    ' CUInt throws OverflowException when the packed value exceeds UInt32. Any
                    ' identifier of ten or more digits packs into five or more bytes and fails
                    ' this way. Only the loop stops, so the socket is still closed.
                    mIDBiometria = CUInt(DecimalToBcd(dv.Item(i)("n_identificador").ToString))
                Catch ex As OverflowException
                    resposta.ErroComunicacao = True
                    resposta.MensagemErro = minhaSessao.TraduzPalavra("O") & " " & minhaSessao.TraduzPalavra("número").ToLower & " '" & dv.Item(i)("n_identificador").ToString & "' " & minhaSessao.TraduzPalavra("é inválido")
                    Exit For
                End Try

                ' A change of identifier or of the master flag starts a new user. If the module
                ' already knows that ID, all of its templates are deleted before the new ones are
                ' enrolled.
                If mUserOld <> CStr(dv.Item(i)("n_identificador")) Or mSuperAdmin <> CBool(dv.Item(i)("master")) Then
                    If UF_CheckTemplate(mIDBiometria, posicao) = 0 Then
                        code = UF_Delete(mIDBiometria)
                        If code <> 0 Then
                            resposta.ErroComunicacao = True
                            resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível apagar a biometria no módulo")
                            Exit Try
                        End If
                    End If
                    mUserOld = CStr(dv.Item(i)("n_identificador"))
                    mSuperAdmin = CBool(dv.Item(i)("master"))
                End If

                'Verifica se existe espaço no equipamento
                qtdeOnDev = 0
                code = UF_GetNumOfTemplate(qtdeOnDev)
                If code <> 0 Then
                    resposta.ErroComunicacao = True
                    resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível verificar a quantidade de usuários")
                    Exit Try
                End If

                ' Free space is the maximum minus the current count. For example, 500 and 500
                ' leave 0, and the transfer stops before enrolling.
                qtdeOnDev = maxvalue - qtdeOnDev
                If qtdeOnDev <= 0 Then
                    resposta.ErroComunicacao = True
                    resposta.MensagemErro = minhaSessao.TraduzPalavra("Não há mais espaço no equipamento para enviar a digital") & " '" & dv.Item(i)("n_identificador").ToString & "'. " & minhaSessao.TraduzPalavra("O envio foi cancelado")
                    Exit Try
                End If

                code = UF_EnrollTemplate(mIDBiometria, UF_ENROLL_OPTION, UF_TEMPLATE_SIZE, templateData(0), posicao)
                If code <> 0 Then
                    resposta.ErroComunicacao = True
                    resposta.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro ao enviar a digital") & " '" & dv.Item(i)("n_identificador").ToString & "'. " & minhaSessao.TraduzPalavra("O envio foi cancelado")
                    Exit Try
                End If
            Next

            dv = Nothing
        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            resposta.ErroComunicacao = True
            resposta.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro inesperado") & " - " & ex.Message
        End Try

        If comunicacaoAberto Then
            code = UF_CloseSocket()
            System.Threading.Thread.Sleep(2000)
        End If
        Conectar()

        Return resposta
    End Function

    ''' <summary>
    ''' Each entry has the form identifier-slot, as RecebeListaDigitais builds it. The identifier is
    ''' packed with DecimalToBcd, then that single template slot is deleted from the module. The
    ''' first failure stops the rest.
    ''' </summary>
    Public Function ApagarDigitais(ByRef ArrayDigitais() As String) As stuRESPOSTA_OFFLINE
        Dim sENVIAR As String = ""
        Dim comunicacaoAberto As Boolean
        Dim resposta As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
        Dim code As Integer
        Dim informacoes() As String

        Try
            sENVIAR = CInt(_Equip.Codigo).ToString("00") & ";" & CByte(cmdCatraca.HabilitaComumDigitais).ToString("00") & ";"
            If Not EnviaDadosCatraca(sENVIAR, False) Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If

            'Fechar a comunicação com o equipamento
            Desconectar()
            System.Threading.Thread.Sleep(1000)

            code = UF_InitSocket(_Equip.IP, PORTACOMUNICACAO, False)
            If code <> 0 Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If
            comunicacaoAberto = True

            For i As Integer = 0 To ArrayDigitais.Length - 1

                'apaga template
                informacoes = ArrayDigitais(i).Split("-"c)
                ' For example, "1852-1" becomes user 4660, slot 1. An entry without a hyphen makes
                ' informacoes(1) throw, which the outer Catch reports.
                informacoes(0) = Me.DecimalToBcd(informacoes(0).ToString)
                code = UF_DeleteOneTemplate(CUInt(informacoes(0)), CInt(informacoes(1)))
                If code <> 0 Then
                    resposta.ErroComunicacao = True
                    resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível apagar a biometria no módulo")
                    Exit Try
                End If

            Next

        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            resposta.ErroComunicacao = True
            resposta.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro inesperado") & " - " & ex.Message
        End Try

        If comunicacaoAberto Then
            code = UF_CloseSocket()
            System.Threading.Thread.Sleep(2000)
        End If
        Conectar()
        Return resposta
    End Function

    ''' <summary>
    ''' Same sequence as the other fingerprint methods, but one UF_DeleteAll call clears every user
    ''' on the module.
    ''' </summary>
    Public Function ApagarDigitaisTodas() As stuRESPOSTA_OFFLINE
        Dim sENVIAR As String = ""
        Dim comunicacaoAberto As Boolean
        Dim resposta As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
        Dim code As Integer

        Try
            sENVIAR = CInt(_Equip.Codigo).ToString("00") & ";" & CByte(cmdCatraca.HabilitaComumDigitais).ToString("00") & ";"
            If Not EnviaDadosCatraca(sENVIAR, False) Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If

            'Fechar a comunicação com o equipamento
            Desconectar()
            System.Threading.Thread.Sleep(1000)

            code = UF_InitSocket(_Equip.IP, PORTACOMUNICACAO, False)
            If code <> 0 Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível conectar no equipamento")
                Exit Try
            End If
            comunicacaoAberto = True

            If UF_DeleteAll() <> 0 Then
                resposta.ErroComunicacao = True
                resposta.MensagemErro = "SFM DLL Error - " & minhaSessao.TraduzPalavra("Não foi possível apagar a biometria no módulo")
                Exit Try
            End If

        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            resposta.ErroComunicacao = True
            resposta.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro inesperado") & " - " & ex.Message
        End Try

        If comunicacaoAberto Then
            code = UF_CloseSocket()
            System.Threading.Thread.Sleep(2000)
        End If
        Conectar()
        Return resposta
    End Function

    Public Function CapturaTemplateEquipamento() As TemplateScanner
        Return CapturaTemplateEquipamento(True)
    End Function

    ''' <summary>
    ''' Asks the terminal to read a finger and waits for DadosRecebidos to fill sBufferTemplate. The
    ''' result is a 384-byte template or a failure with OcorreuTimeout set. When
    ''' mostrarMensagemCapturado is True, the display confirms the capture.
    ''' </summary>
    Public Function CapturaTemplateEquipamento(ByVal mostrarMensagemCapturado As Boolean) As TemplateScanner
        Dim retorno As TemplateScanner = New TemplateScanner
        Dim sENVIAR As String = ""
        Dim contador As Integer
        Dim template() As Byte

        Try
            ' Setting the flag before sending makes DadosRecebidos keep the incoming template for
            ' this method instead of treating it as an access.
            UsouComandoCaptura = True
            sBufferTemplate = ""
            contador = 0

            sENVIAR = CInt(_Equip.Codigo).ToString("00") & ";" & CByte(cmdCatraca.CapturaBiometria).ToString("00") & ";"
            ' Sent without waiting for a reply, since the template arrives later through
            ' DadosRecebidos.
            EnviaDadosCatraca(sENVIAR, True)

            'aguarda ate 15 segundos a resposta
            Do While sBufferTemplate.Length = 0
                ' The counter exits once it passes 15, so the wait lasts up to 16 one-second
                ' sleeps.
                System.Threading.Thread.Sleep(1000)
                contador += 1
                If contador > 15 Then
                    Exit Do
                End If
            Loop

            If sBufferTemplate.Length = 0 Then
                retorno.Falha = True
                retorno.OcorreuTimeout = True
                retorno.MensagemFalha = minhaSessao.TraduzPalavra("Não foi possível capturar digital")
            Else

                'transforma string para bytes
                ReDim template(UF_TEMPLATE_SIZE - 1)
                ' Each character becomes the byte of its Asc code. A buffer shorter than 384
                ' characters leaves the remaining bytes at zero.
                For i As Integer = 0 To (UF_TEMPLATE_SIZE - 1)
                    If sBufferTemplate.Length >= (i + 1) Then
                        template(i) = CByte(Asc(sBufferTemplate(i)))
                    End If
                Next i

                retorno.Template = template
            End If

            If mostrarMensagemCapturado AndAlso Not retorno.Falha Then
                ' Shown through the denial command only because that command displays two lines
                ' for 3 units of time.
                EnviaAcessoNegado("Digital", "Capturada", 3)
            End If

        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            retorno.Falha = True
            retorno.MensagemFalha = minhaSessao.TraduzPalavra("Houve um erro inesperado") & " - " & ex.Message
        End Try

        ' Cleared on every path, including timeout and error, so later templates go back to the
        ' identification path.
        UsouComandoCaptura = False
        Return retorno
    End Function

    ''' <summary>
    ''' Resets the in-memory store to 100 empty slots of 384 bytes each and moves the top back to 0.
    ''' It must run before templates are loaded.
    ''' </summary>
    Public Function BioOn_LimpaTemplates() As Boolean
        Dim i As Integer
        Try
            ReDim bo_arrTemplates(BIOON_INCREMENTO - 1)
            ReDim bo_arrTamanhos(BIOON_INCREMENTO - 1)
            ReDim bo_arrNIdentificador(BIOON_INCREMENTO - 1)

            For i = 0 To BIOON_INCREMENTO - 1
                ReDim bo_arrTemplates(i)(UF_TEMPLATE_SIZE - 1)
                bo_arrNIdentificador(i) = ""
            Next
            bo_TopoArray = 0
            Return True
        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends one template at bo_TopoArray. When the top reaches the array length, all three
    ''' arrays grow by 100 together, so they stay the same size. The stored array is the caller's
    ''' own, not a copy made here.
    ''' </summary>
    Public Function BioOn_CarregaTemplate(ByVal nIdentificador As String, ByVal template As Byte()) As Boolean
        Try
            If bo_arrTamanhos.Length = bo_TopoArray Then
                Array.Resize(bo_arrTemplates, bo_arrTemplates.GetLength(0) + BIOON_INCREMENTO)
                Array.Resize(bo_arrTamanhos, bo_arrTamanhos.Length + BIOON_INCREMENTO)
                Array.Resize(bo_arrNIdentificador, bo_arrNIdentificador.Length + BIOON_INCREMENTO)
            End If

            bo_arrTemplates(bo_TopoArray) = template
            bo_arrTamanhos(bo_TopoArray) = template.Length
            bo_arrNIdentificador(bo_TopoArray) = nIdentificador
            bo_TopoArray += 1

            Return True
        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With no identifier, runs a 1:N search over the loaded templates and returns the matched
    ''' identifier. With an identifier, verifies only against entries stored under it. Any failure
    ''' or lack of a match gives an empty string.
    ''' </summary>
    Public Function BioOn_ProcuraTemplate(ByVal template() As Byte,
                                  Optional ByVal nIdentificador As String = "") As String
        Dim comparou As Boolean
        Dim i As Integer
        Dim retorno As String = ""
        Dim Status As Suprema.UFM_STATUS
        Dim IndexEncontrado As Integer = -1

        Try
            If Not IniciaSupremaDLL() Then
                Return ""
            End If

            ' Identify looks only at the first bo_TopoArray entries and uses
            ' bo_IdentificacaoTimeout. A found index of -1 means no match.
            If nIdentificador = "" Then
                ' Procura
                Status = mObjSuprema.Identify(template, template.Length, bo_arrTemplates, bo_arrTamanhos, bo_TopoArray, bo_IdentificacaoTimeout,
                                             IndexEncontrado)
                If ((Status = 0) And (IndexEncontrado >= 0)) Then
                    retorno = bo_arrNIdentificador(IndexEncontrado)
                End If
            Else
                ' Leading zeros are stripped before the comparison, so a match happens only when
                ' identifiers were loaded without them. For example, "0001852" only matches an
                ' entry stored as "1852".
                nIdentificador = TiraZerosEsquerda(nIdentificador)
                ' Verifica se o nIdentificador que quer ser comparado é o mesmo contido no array
                For i = 0 To bo_TopoArray - 1
                    If (bo_arrNIdentificador(i) = nIdentificador) Then
                        Status = mObjSuprema.Verify(template, template.Length, bo_arrTemplates(i), bo_arrTamanhos(i), comparou)
                        If (Status = 0) And comparou Then
                            retorno = bo_arrNIdentificador(i)
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            retorno = ""
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Captures one finger on the Suprema desktop scanner through Henry7x, which holds the
    ''' scanner code.
    ''' </summary>
    Public Function CapturaScannerSuprema(ByVal TemplateComparar() As Byte) As ScannersDigitais.TemplateScanner
        Return New Henry7x(minhaSessao).CapturaScannerSuprema(TemplateComparar)
    End Function

    ''' <summary>
    ''' True only when the scanner manager starts and lists at least one scanner. Uninit runs in
    ''' Finally on every path; after an exception the result is False.
    ''' </summary>
    Public Function ScannerConectado() As Boolean
        Dim scannerManager As Suprema.UFScannerManager = Nothing

        Try
            scannerManager = New Suprema.UFScannerManager(Nothing)

            If (scannerManager.Init() <> Suprema.UFS_STATUS.OK) OrElse (scannerManager.Scanners.Count <= 0) Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            GravaErro(minhaSessao, ex)
        Finally
            If scannerManager IsNot Nothing Then
                scannerManager.Uninit()
            End If
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Builds the matcher only on first use. It reads the security level, default 4, and the
    ''' identification timeout in seconds, default 0, from the session configuration.
    ''' </summary>
    Private Function IniciaSupremaDLL() As Boolean
        Dim nivelSeguranca As Integer = 4
        Dim timeout As Integer = 0
        Dim valorConfig As String

        Try
            If IsNothing(mObjSuprema) Then
                mObjSuprema = New Suprema.UFMatcher()

                valorConfig = minhaSessao.LerConfig("IHM_Nivel_Seguranca")
                If valorConfig <> "" Then
                    nivelSeguranca = CInt(valorConfig)
                End If

                valorConfig = minhaSessao.LerConfig("IHM_Timeout_Identificacao")
                If valorConfig <> "" Then
                    timeout = CInt(valorConfig)
                End If
                ' The configured value is in seconds. For example, 5 becomes 5000 ms.
                bo_IdentificacaoTimeout = timeout * 1000

                mObjSuprema.SecurityLevel = nivelSeguranca
            End If

            Return True
        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            mObjSuprema = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Command 02 with the direction letter from RetornaSentido, the display time and the two
    ''' 16-character lines.
    ''' </summary>
    Private Sub EnviaAcessoLiberado(ByVal Linha1 As String, ByVal Linha2 As String, ByVal sentido As String, ByVal tempo As Byte)
        Dim sMensagemVirada As TCAIHMDisplay
        Dim strEnviar As String
        sMensagemVirada = Me.CorrigeMensagens(Linha1, Linha2)
        strEnviar = CInt(_Equip.Codigo).ToString("00") &
            ";" &
            CByte(cmdCatraca.Liberado).ToString("00") &
            ";" &
            sentido &
            ";" &
            tempo.ToString("00") &
            ";" &
            sMensagemVirada.Linha1 &
            ";" &
            sMensagemVirada.Linha2 &
            ";"
        Me.EnviaDadosCatraca(strEnviar, False)
    End Sub

    ''' <summary>
    ''' Command 03 with the display time and two lines. The trailing ";00" ends the line before
    ''' EnviaDadosCatraca pads it.
    ''' </summary>
    Private Sub EnviaAcessoNegado(ByVal Linha1 As String, ByVal Linha2 As String, ByVal tempo As Byte)
        Dim sMensagemVirada As TCAIHMDisplay
        Dim strEnviar As String
        sMensagemVirada = Me.CorrigeMensagens(Linha1, Linha2)
        strEnviar = CInt(_Equip.Codigo).ToString("00") &
            ";" &
            CByte(cmdCatraca.Bloqueado).ToString("00") &
            ";" &
            tempo.ToString("00") &
            ";" &
            sMensagemVirada.Linha1 &
            ";" &
            sMensagemVirada.Linha2 &
            ";00"

        Me.EnviaDadosCatraca(strEnviar, False)
    End Sub

    ''' <summary>
    ''' Strips accents, then pads and cuts each line to exactly 16 characters, the display width.
    ''' For example, "Tempo" becomes "Tempo" followed by 11 spaces.
    ''' </summary>
    Private Function CorrigeMensagens(ByVal Linha1 As String, ByVal Linha2 As String) As TCAIHMDisplay
        Dim sMensagensDisplay As New TCAIHMDisplay
        Linha1 = Tira_Acentos(Linha1).PadRight(16, " "c)
        Linha2 = Tira_Acentos(Linha2).PadRight(16, " "c)
        If Linha1.Length > 16 Then
            Linha1 = Linha1.Substring(0, 16)
        End If
        If Linha2.Length > 16 Then
            Linha2 = Linha2.Substring(0, 16)
        End If
        sMensagensDisplay.Linha1 = Linha1
        sMensagensDisplay.Linha2 = Linha2
        Return sMensagensDisplay
    End Function

    ''' <summary>
    ''' Every line longer than 4 characters is trimmed, padded with '0' to 45 characters and ended
    ''' with a carriage return. For example, "01;13;" becomes "01;13;" plus 39 zeros and CR. Over
    ''' TCP, NaoAguardarRetorno decides whether the send waits for the terminal's reply.
    ''' </summary>
    Private Function EnviaDadosCatraca(ByVal strEnviar As String, Optional ByVal NaoAguardarRetorno As Boolean = False) As Boolean
        Dim resp As Boolean

        ' A line of 45 or more characters gets no padding, but it is still trimmed and given the
        ' carriage return.
        If strEnviar.Length > 4 Then
            strEnviar = Trim(strEnviar).PadRight(45, "0"c) & vbCr
        End If

        If _Equip.TipoComunicacao = Galnelia.Comum.TipoComunicacao.Serial Then
            If Me.objPortaCOM.AbrePorta Then
                Me.objPortaCOM.Envia_Comando(strEnviar)
            Else
                RaiseEvent ErroOcorrido(New Exception("Não foi possível conectar na porta serial. "))
            End If
        Else
            resp = Me.objTCP.Envia_Comando(strEnviar, NaoAguardarRetorno)
        End If
        Return resp
    End Function

    Private Sub objTCP_ComandoProcessado(ByVal Result As ResultadoComando, ByVal Dados_Acesso As String) Handles objTCP.ComandoProcessado
    End Sub

    ''' <summary>
    ''' Handles lines from either transport. The command code sits at characters 3 and 4, after a
    ''' two-digit terminal code and a semicolon. For example, "01;09;..." is an online access.
    ''' Errors in processing are logged, not raised.
    ''' </summary>
    Private Sub DadosRecebidos(ByVal sBuffer As String) Handles objTCP.DadosRecebidos, objPortaCOM.DadosRecebidos
        Dim Comando As Integer
        Dim template() As Byte
        Dim pessoaId As String
        Dim sentido As String
        Dim sDados As String()

        'comando
        If sBuffer.Length >= 6 Then
            ' Lines shorter than 6 characters are dropped. If the code is not a number, TryParse
            ' leaves 0, which matches no case.
            Integer.TryParse(sBuffer.Substring(3, 2), Comando)
        Else
            Exit Sub
        End If

        Try
            Select Case Comando
                Case cmdCatraca.AcessoOnline
                    ProcessaAcesso(sBuffer)
                Case cmdCatraca.ConfirmacaoAcesso
                    ' G at position 6 means the arm turned, and the character at 8 gives the side.
                    ' Any other value blocks the turn with the timeout message.
                    If sBuffer.Substring(6, 1) = "G" Then
                        RaiseEvent GirouBraco(sBuffer(8), _Equip.ID)
                    Else
                        Me.BloqueiaGiro()
                    End If
                Case cmdCatraca.RegistroComBiometria
                    ' The template starts at offset 27 and is cut at 389 characters. Only the
                    ' first 384 are turned into bytes.
                    If sBuffer.Length > 415 Then
                        Me.sBufferTemplate = sBuffer.Substring(27, 389)
                    Else
                        Me.sBufferTemplate = sBuffer.Substring(27)
                    End If

                    ' Outside a capture, the template is identified 1:N. The line is then rebuilt
                    ' as an access line with channel "2" and the found identifier, or "0" when
                    ' nothing matched, and passed to ProcessaAcesso.
                    If Not UsouComandoCaptura Then

                        ReDim template(UF_TEMPLATE_SIZE - 1)
                        For i As Integer = 0 To UF_TEMPLATE_SIZE - 1
                            If sBufferTemplate.Length >= (i + 1) Then
                                template(i) = CByte(Asc(sBufferTemplate(i)))
                            End If
                        Next i

                        pessoaId = BioOn_ProcuraTemplate(template)
                        If pessoaId = "" Then
                            pessoaId = "0"
                        End If
                        ' The rebuilt line is the first 6 characters, "2;", the identifier, ";"
                        ' and 20 characters from offset 6. For a four-digit identifier that makes
                        ' 33 characters, inside ProcessaAcesso's 48-character limit.
                        sDados = New String(5) {}
                        sDados(0) = sBuffer.Substring(0, 6)
                        sDados(1) = CInt(tCanal_Acesso.Biometria).ToString
                        sDados(2) = ";"
                        sDados(3) = pessoaId
                        sDados(4) = ";"
                        sDados(5) = sBuffer.Substring(6, 20)
                        sBuffer = String.Concat(sDados)

                        ProcessaAcesso(sBuffer)

                    End If
                ' The card was dropped in the safe. The held response is released with its saved
                ' message, time and direction, then cleared, and DepositouCartaoCofre is raised.
                Case cmdCatraca.SensorColeta
                    sentido = RetornaSentido(_ultimoAcesso.Liberacao)
                    EnviaAcessoLiberado(
                        _ultimoAcesso.Mensagem.Substring(0, 16),
                        _ultimoAcesso.Mensagem.Substring(16),
                        sentido,
                        _ultimoAcesso.TempoMensagem)
                    _ultimoAcesso = Nothing
                    RaiseEvent DepositouCartaoCofre(_Equip.ID)
            End Select
        Catch ex As Exception
            GravaErro(minhaSessao, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parses an access line, applies the biometric rules when the biometric reader is enabled, and
    ''' raises RegistroOnline for commands 09 and 15. Each denial is shown on the terminal and ends
    ''' the method without raising the event.
    ''' </summary>
    Private Sub ProcessaAcesso(ByVal sAcesso As String)
        Dim sDados() As String
        Dim usadaDigital As Boolean = False
        Dim Dados As Dados_Acesso
        Dim template As TemplateScanner

        ' Lines over 48 characters are reported as an error and never parsed.
        If sAcesso.Length > 48 Then
            RaiseEvent ErroOcorrido(New Exception("Tecnibra : Recebidos dados excedentes no acesso Online: " & sAcesso))
            Exit Sub
        End If

        Try
            sDados = sAcesso.Split(";"c)
            Dados.Numero_Terminal = Byte.Parse(sDados(0))
            Dados.Comando = Byte.Parse(sDados(1))
            Dados.Canal_Acesso = CType(sDados(2), tCanal_Acesso)
            Dados.Cracha = sDados(3)
            ' The lock's entry letter P is changed to E, so listeners see the same letters for
            ' both equipment types.
            Dados.Sentido = sDados(4).Replace("P"c, "E"c)
            Dados.Dia = sDados(5)
            Dados.Mes = sDados(6)
            Dados.Ano = sDados(7)
            Dados.Hora = Byte.Parse(sDados(8))
            Dados.Minuto = Byte.Parse(sDados(9))
            Dados.Segundo = Byte.Parse(sDados(10))
            Dados.ID_Equip = _Equip.ID

            If Me.ParametrosConfiguracao.Leitor_Biometrico <> tHabilita.Desabilitado Then

                ' Leitor de Barras ou Teclado ou Cofre
                If Dados.Canal_Acesso <> tCanal_Acesso.Biometria Then
                    If Dados.Canal_Acesso = tCanal_Acesso.LeitorCofre AndAlso ParametrosConfiguracao.HabSensorCofre Then
                        'Não faz nada
                    End If
                    ' People whose record has sem_digital set may pass without a fingerprint.
                    ' Everyone else must match a fingerprint or is denied.
                    usadaDigital = NaoUsarDigital(Dados.Cracha)
                    If ParametrosConfiguracao.BiometriaOnline = tBiometriaOnline.UmPraUm Then
                        If Not usadaDigital Then
                            template = CapturaTemplateEquipamento(False)
                            If template.Falha Then
                                EnviaAcessoNegado(
                                    modPUBLICO.CentralizaTexto(
                                        minhaSessao.TraduzPalavra("Falha") & " " & minhaSessao.TraduzPalavra("na").ToLower, 16),
                                    modPUBLICO.CentralizaTexto(minhaSessao.TraduzPalavra("captura").ToLower, 16), 3)
                                Exit Sub
                            End If

                            ' In 1:1 mode the captured finger is verified against the badge number
                            ' typed or read. On success Cracha becomes the stored identifier,
                            ' without leading zeros; an empty result means no match.
                            Dados.Cracha = BioOn_ProcuraTemplate(template.Template, Dados.Cracha)
                            If Dados.Cracha = "" Then
                                EnviaAcessoNegado(
                                    modPUBLICO.CentralizaTexto(
                                        minhaSessao.TraduzPalavra("Digital") & " " & minhaSessao.TraduzPalavra("não").ToLower, 16),
                                    modPUBLICO.CentralizaTexto(minhaSessao.TraduzPalavra("confere").ToLower, 16), 3)
                                Exit Sub
                            End If
                        End If
                    Else
                        If Not usadaDigital Then
                            EnviaAcessoNegado(
                                modPUBLICO.CentralizaTexto(minhaSessao.TraduzPalavra("Acesso Negado"), 16),
                                modPUBLICO.CentralizaTexto(minhaSessao.TraduzPalavra("Usar Digital"), 16), 3)
                            Exit Sub
                        End If
                    End If

                Else ' Leitor biométrico
                    ' A fingerprint alone is refused in 1:1 mode, where the number must come
                    ' first. In the other modes the access goes on to the event.
                    If ParametrosConfiguracao.BiometriaOnline = tBiometriaOnline.UmPraUm Then
                        EnviaAcessoNegado(
                            modPUBLICO.CentralizaTexto(minhaSessao.TraduzPalavra("Informe") & " " & minhaSessao.TraduzPalavra("o").ToLower,
                                             16),
                            modPUBLICO.CentralizaTexto(minhaSessao.TraduzPalavra("número").ToLower, 16), 3)
                        Exit Sub
                    End If
                End If
            End If

            ' Command 15 is reached through the line rebuilt in DadosRecebidos, which carries
            ' command 15.
            If Dados.Comando = cmdCatraca.AcessoOnline Or
                Dados.Comando = cmdCatraca.RegistroComBiometria Then
                RaiseEvent RegistroOnline(Dados)
            End If
        Catch ex As Exception
            RaiseEvent ErroOcorrido(ex)
        End Try
    End Sub

    ''' <summary>
    ''' These handlers only forward transport events, adding the equipment ID where the public event
    ''' needs it.
    ''' </summary>
    Private Sub SUB_Erro_Ocorrido(ByVal ex As Exception) Handles objPortaCOM.ErroOcorrido, objTCP.Erro_Ocorrido
        RaiseEvent ErroOcorrido(ex)
    End Sub

    Private Sub SUB_MudouEstadoComunicacao(ByVal Conectado As Boolean) Handles objTCP.MudouEstadoComunicacao
        RaiseEvent MudouEstadoComunicacao(Conectado, _Equip.ID)
    End Sub

    Private Sub SUB_HouveReconexao() Handles objTCP.HouveReconexao
        RaiseEvent HouveReconexao(_Equip.ID)
    End Sub

    ' Metodo para efetuar o codigo BCD da leitora
    Private Function BcdToDecimal(ByVal bcd As String) As String
        Dim valor As Long = CLng(bcd), novo As String = ""

        While valor > 0
            novo = CByte(valor Mod 256).ToString("00") & novo
            valor = valor \ 256
        End While

        Return CLng(novo).ToString
    End Function

    ''' <summary>
    ''' Reverses BcdToDecimal. It reads two-digit pairs and weights the last pair by 1, the one
    ''' before by 256 and so on. For example, "1852" becomes 52 + 18*256 = 4660. CByte throws on a
    ''' pair that is not a number.
    ''' </summary>
    Private Function DecimalToBcd(ByVal [decimal] As String) As String
        Dim multiplicador As Long = 0
        Dim pilha As New Stack(Of Byte)
        Dim retorno As Long = 0

        ' Ajusta para um caso de ter numero ímpar de caracteres
        If [decimal].Length Mod 2 <> 0 Then
            ' An odd length gets a leading zero, so "123" is read as 01 and 23 and gives 23 + 256
            ' = 279.
            [decimal] = "0" & [decimal]
        End If

        For i As Integer = 0 To [decimal].Length - 1 Step 2
            pilha.Push(CByte([decimal].Substring(i, 2)))
        Next

        While pilha.Count > 0
            retorno += pilha.Pop() * CLng(256 ^ multiplicador)
            multiplicador += 1
        End While

        Return retorno.ToString
    End Function

    ''' <summary>
    ''' Looks up a person who is not in the Desligado state by identifier or provisional number,
    ''' after stripping leading zeros. It returns that row's sem_digital flag, or False when no row
    ''' is found. Only the first row counts.
    ''' </summary>
    Private Function NaoUsarDigital(ByVal numero As String) As Boolean
        Dim consultar As Consultas = New Consultas(minhaSessao)
        Dim strsql As New Text.StringBuilder
        Dim tabela As DataTable

        numero = modPUBLICO.TiraZerosEsquerda(numero)

        strsql.Append("select p.sem_digital from pessoas p ")
        strsql.Append("where (p.n_identificador = @n_identificador or p.n_provisorio = @n_provisorio) and p.estado <> ")
        strsql.Append(CInt(TipoEstadoPessoa.Desligado))
        consultar.PreparaSelectComando(strsql.ToString, 0)
        consultar.Insere_Parametro("@n_identificador", numero, TiposCampos.Texto)
        consultar.Insere_Parametro("@n_provisorio", numero, TiposCampos.Texto)

        tabela = consultar.RetornaSelectComando

        Try
            If tabela.Rows.Count > 0 Then
                Return CBool(tabela.Rows(0).Item("sem_digital"))
            End If
        Finally
            If tabela IsNot Nothing Then
                tabela.Dispose()
            End If
        End Try

        Return False
    End Function

    Private Function RetornaSentido(ByVal TipoResposta As TiposRespostaOnline) As String
        Dim Sentido As String = ""
        Select Case TipoResposta
            Case TiposRespostaOnline.AmbosOsLados
                If _parametros.Tipo_Equipamento = TecnibraTCAIHM.TipoEquipamento.FechaduraIHM Then
                    Sentido = "D"
                Else
                    Sentido = "I"
                End If
            Case TiposRespostaOnline.Entrada
                If _parametros.Tipo_Equipamento = TecnibraTCAIHM.TipoEquipamento.FechaduraIHM Then
                    Sentido = "P"
                Else
                    Sentido = "E"
                End If
            Case TiposRespostaOnline.Saida
                Sentido = "S"
        End Select
        Return Sentido
    End Function

End Class
