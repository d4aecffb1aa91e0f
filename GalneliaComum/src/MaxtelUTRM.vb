Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Galnelia.Comum.Equipamentos
Imports System.Text
Imports System.ComponentModel
Imports Galnelia.Comum.Funcionarios

''' <summary>
''' Driver da Maxtel UTRM
''' </summary>
Partial Public Class MaxtelUTRM
    Implements IEquipamentoOffline

#Region "Declarações de dados, enumerações, estruturas, eventos e construtores"
    ''' <summary>
    ''' Session passed to the constructor. EnviaPessoasHorarios uses it for database queries,
    ''' IniciaColetaOff passes it to ArquivoDeBatidas, and every Catch passes it to GravaErro.
    ''' </summary>
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Records that TrataRegistroOff accepts build up here across calls until
    ''' ApagaListaDadosOffline clears them. RetornaListaDadosOffline hands out this same list
    ''' instance.
    ''' </summary>
    Private ListaOff As New List(Of stuDADOSOFFLINE)
    ''' <summary>
    ''' Equipment of the current session, set by AbreConexao. The receive-thread handlers read its
    ''' ID, Codigo and Config, and so does the EquipamentoID property.
    ''' </summary>
    Private EquipamentoComunicando As stuEQUIPAMENTO
    ''' <summary>
    ''' Connected to the controller on UDP port 26482 and used by every command helper to send its
    ''' frame. Created in AbreConexao and closed and cleared in FechaConexao.
    ''' </summary>
    Private udp_client As UdpClient
    ''' <summary>
    ''' Bound to local UDP port 2552 and read only by TestaDados. Acknowledgements, query replies
    ''' and pushed records all arrive here, not on udp_client.
    ''' </summary>
    Private udp_server As UdpClient
    ''' <summary>
    ''' Address resolved when udp_client connects. TestaDados compares each packet's sender with it,
    ''' so packets from any other host are dropped.
    ''' </summary>
    Private endereco_equipamento As IPAddress
    ''' <summary>
    ''' Runs TestaDados for the lifetime of one connection. A new thread is started for each
    ''' AbreConexao and joined in FechaConexao.
    ''' </summary>
    Private thrTESTA_DADOS As Thread
    ''' <summary>
    ''' Stop flag for the TestaDados loop. AbreConexao clears it before starting the thread;
    ''' FechaConexao sets it and then joins.
    ''' </summary>
    Private parar_pooling As Boolean
    ''' <summary>
    ''' Milliseconds AguardaOK waits for one acknowledgement. It is 5000 when the one-argument
    ''' constructor is used.
    ''' </summary>
    Private _timeout As Integer
    ''' <summary>
    ''' Set by the receive thread on a plain acknowledgement (&amp;H81), or by the query-reply
    ''' handlers after they store their values. Cleared by LimpaRetornos before each send and
    ''' returned by most command helpers.
    ''' </summary>
    Private ok_simples As Boolean
    ''' <summary>
    ''' Set by the receive thread on packet type &amp;H82. Only InterrogacaoNumeroOrdem waits on it.
    ''' </summary>
    Private ok_ordenado As Boolean
    ''' <summary>
    ''' in_exp_1 to in_exp_6, in_3 and in_4 hold the input states TrataInputs decoded from the last
    ''' &amp;H8C packet. SolicitaInputs copies them out, and LimpaRetornos resets them to False
    ''' before each send.
    ''' </summary>
    Private in_exp_1 As Boolean
    Private in_exp_2 As Boolean
    Private in_exp_3 As Boolean
    Private in_exp_4 As Boolean
    Private in_exp_5 As Boolean
    Private in_exp_6 As Boolean
    Private in_4 As Boolean
    Private in_3 As Boolean
    ''' <summary>
    ''' Filled by TrataRTC, which adds the reply's fields onto DateTime.MinValue. LimpaRetornos
    ''' restores MinValue before each request so values never build up across replies.
    ''' </summary>
    Private rtc As DateTime
    ''' <summary>
    ''' Group numbers from the last &amp;H97 reply, copied out by SolicitaGrupos. Both reset to 0
    ''' before each send.
    ''' </summary>
    Private grupo_inter_travamento As Byte
    Private grupo_incendio As Byte
    ''' <summary>
    ''' Batch file for one offline collection. IniciaColetaOff creates it at the start,
    ''' TrataRegistroOff writes to it, and it is released after SalvarArquivo.
    ''' </summary>
    Private oArquivo As ArquivoDeBatidas
    ''' <summary>
    ''' True while IniciaColetaOff is waiting for records. TestaDados ignores pushed offline records
    ''' (&amp;H83) whenever it is False.
    ''' </summary>
    Private coletando_off As Boolean = False
    ''' <summary>
    ''' Lock shared by TestaDados and IniciaColetaOff, so a record is never being parsed while the
    ''' collection window is closed and oArquivo released.
    ''' </summary>
    Private ReadOnly trava_coleta As New Object
    ''' <summary>
    ''' Time collection started or the last record was parsed. IniciaColetaOff stops waiting 10
    ''' seconds after this value.
    ''' </summary>
    Private datahoracoletaoff As DateTime = Nothing
    ''' <summary>
    ''' Gates online records. TestaDados raises RegistroOn for &amp;H89 packets only while
    ''' IniciarOnline has set this and PararOnline has not cleared it.
    ''' </summary>
    Private online_ligado As Boolean = False
    ''' <summary>
    ''' Error code from the last &amp;H8D packet. LimpaRetornos resets it to TipoErro.Nenhum before
    ''' each command, so LastError only ever describes the most recent one.
    ''' </summary>
    Private last_error As TipoErro
    ''' <summary>
    ''' Single-bit masks used to pack Boolean settings into command bytes and to unpack input-state
    ''' replies, BIT0 being the lowest bit.
    ''' </summary>
    Const BIT0 As Byte = 1
    Const BIT1 As Byte = 2
    Const BIT2 As Byte = 4
    Const BIT3 As Byte = 8
    Const BIT4 As Byte = 16
    Const BIT5 As Byte = 32
    Const BIT6 As Byte = 64
    Const BIT7 As Byte = 128
    ''' <summary>
    ''' Raised from the TestaDados thread, not the caller's thread. Cartao is the card as
    ''' hexadecimal text, and Saida comes from the configured direction of the reader that was used.
    ''' No other packet is handled until the handlers return.
    ''' </summary>
    Public Event RegistroOn(ByVal Cartao As String, ByVal EquipamentoID As Integer, ByVal Saida As Boolean)
    ''' <summary>
    ''' Evento disparado quando uma Mensagem foi exibida ou recebida da leitora
    ''' </summary>
    ''' <param name="Texto">Texto da Mensagem</param>
    Public Event Mensagem As IEquipamentoOffline.MensagemEventHandler Implements IEquipamentoOffline.Mensagem
    ''' <summary>
    ''' SetupPorta compares against Bloqueado to set a button bit, and ConfigsToString stores the
    ''' numeric value, so the numbers must stay as they are.
    ''' </summary>
    Enum Liberacao As Byte
        Liberado = 0
        Bloqueado = 1
    End Enum
    ''' <summary>
    ''' Error codes carried in the byte after the packet type of an &amp;H8D packet. Nenhum (255) is
    ''' what LimpaRetornos writes, so it means no error packet arrived since the last send.
    ''' </summary>
    Enum TipoErro As Byte
        Nenhum = 255
        FuncaoInvalida = 0
        ErroConfiguracaoMemoria = 1
        ErroInclusaoCartaoJaIncluso = 2
        ErroExclusaoCartaoJaExcluido = 3
        ErroAlteracaoCartaoInexistente = 4
        CadastroTurnosCheio = 5
        CadastroFeriadosCheio = 6
        CadastroCartoesCheio = 7
        SenhaCartaoInvalido = 8
        ReadRegistroCartaoInexistente = 9
        ReadSlaveSubFuncaoInvalida = 10
        ConfiguracaoAplicativoSubFuncaoInvalida = 11
        ErroConfirmacaoRecebimentoRegistroAcessoCartaoInvalido = 12
        ErroResetSubFuncaoInvalida = 13
        BufferCadastroCartoesInexistente = 14
        BufferTurnosInexistente = 15
        BufferFeriadosInexistente = 16
        BufferBloqueioTemporarioInexistente = 17
        BufferEventosInexistente = 18
        EnviaTextoSubFuncaoInvalida = 19
        BufferCadastroCartoesVazia = 20
        RegistroInvalido = 21
        ErroContadorInclusaoAutomaticaCartoes = 22
        RegistroTurnoInvalido = 23
        RegistroFeriadoInvalido = 24
        RegistroBloqueioTemporarioInvalido = 25
        BufferFeriadosVazia = 26
        ErroConfiguracaoAplicativoInvalido = 27
        LiberacaoAcessoRemotoSubFuncaoInvalida = 28
        ErroLeituraMemoriaAcessoDireto = 29
        ConfiguraFluxoParametroInvalido = 30
        SetupMsgPadroesParametroInvalido = 31
        AlteraMsgPadroesCodigoMsgPadraoInvalido = 32
        ConfiguraPictogramaWesternParametroInvalido = 33
        ConfiguraFacilityCodeParametroInvalido = 34
    End Enum
    ''' <summary>
    ''' Sent unchanged as the payload byte of DefineEntradaDigitalIncendio.
    ''' </summary>
    Enum TipoEntradaDigitalIncendio As Byte
        InExp10 = 0
        In2 = 1
    End Enum
    ''' <summary>
    ''' Sent unchanged as the payload byte of Reset. Renumbering a member changes which reset the
    ''' frame requests.
    ''' </summary>
    Enum TipoReset As Byte
        CadastroCartoes = 0
        CadastroTurnos = 1
        CadastroFeriados = 2
        BufferBloqTemporario = 3
        BufferEventos = 4
        Geral = 5
        MensagensPadroes = 6
        ResetFisico = 7
        TesteMemoria = 8
        HabilitaEnderecamento = 9
        LimpaAlarmes = 10
    End Enum
    ''' <summary>
    ''' Written as the first payload byte of SetupMensagensPadrao.
    ''' </summary>
    Enum TipoExibicaoMensagem As Byte
        ExibeMensagensPadrao = 0
        ExibeMensagensSistema = 1
        InibeApresentacaoMensagens = 2
    End Enum
    ''' <summary>
    ''' Each flag is one bit, so a flag's bit position plus one is the message number
    ''' AlteraMensagemPadrao sends: MSG01 (1) is message 1, MSG0E (8192) is message 14.
    ''' SetupMensagensPadrao packs the complement of a combined mask into two bytes.
    ''' </summary>
    <Flags()>
    Enum TipoMensagens As Integer
        MSG01EntradaPermitida = 1
        MSG02SaidaPermitida = 2
        MSG03AcessoPermitido = 4
        MSG04AcessoBloqueado = 8
        MSG05DepositeCartaoCofre = 16
        MSG06CartaoNaoEncontrado = 32
        MSG07MemoriaVazia = 64
        MSG08BloqueioForaTurno = 128
        MSG09BloqueioFeriado = 256
        MSG0ABloqueioSabado = 512
        MSG0BBloqueioDomingo = 1024
        MSG0CBloqueioAntiPassBack = 2048
        MSG0DBloqueioSenhaInvalida = 4096
        MSG0EDigiteSenha = 8192
    End Enum
    ''' <summary>
    ''' Sent unchanged by ConfiguraFluxoPorta and stored as its number in the config string.
    ''' </summary>
    Enum TipoFluxoPorta As Byte
        FuncionamentoNormal = 0
        PortaSempreFechada = 1
        PortaSempreAberta = 2
    End Enum
    ''' <summary>
    ''' ControleFluxoCatraca puts the exit value in the high hexadecimal digit and the entry value
    ''' in the low one, so both must stay below 10.
    ''' </summary>
    Enum TipoFluxoCatraca As Byte
        MedianteCartaoLibRemota = 0
        SempreBloqueada = 1
        SempreLiberada = 2
    End Enum
    ''' <summary>
    ''' Sent unchanged by ConfiguraAplicativo. The gaps in the numbering remain because the number
    ''' itself is transmitted.
    ''' </summary>
    Enum TipoAplicativo As Byte
        Inativo = 0
        PortaSemSensor = 1
        CatracaWolpac = 3
        CatracaWestern = 4
        PortaComSensor = 5
        CatracaBlantech = 7
        CatracaDigicon = 8
        CatracaAlianza = 9
        PortaComCofreColetor = 10
    End Enum
    ''' <summary>
    ''' Sent unchanged, one byte per reader, by ConfiguraLeitoras.
    ''' </summary>
    Enum TipoLeitora As Byte
        Nenhuma = 0
        AbaTrackII = 1
        Wiegand26Bits = 2
        AbaTrackHID = 3
    End Enum
    ''' <summary>
    ''' SetupPorta sets a bit only for DuasPortas.
    ''' </summary>
    Enum NumeroPortas As Byte
        UmaPorta = 0
        DuasPortas = 1
    End Enum
    ''' <summary>
    ''' Used for the reader and button directions that SetupPorta packs, and for the SentidoLeitora
    ''' settings that TrataRegistroOn reads. Saida is the value that sets a bit or produces an exit
    ''' record.
    ''' </summary>
    Enum Sentido As Byte
        Entrada = 0
        Saida = 1
    End Enum
    ''' <summary>
    ''' Sent unchanged as the payload of LiberacaoAcessoRemota. ResponderOnline maps the online
    ''' answer onto it.
    ''' </summary>
    Enum SentidoLiberacao As Byte
        EntradaSaida = 0
        Entrada = 1
        Saida = 2
    End Enum
    ''' <summary>
    ''' Sent as the first payload byte of DefineGrupos, with the group number after it.
    ''' </summary>
    Enum TipoGrupo As Byte
        InterTravamento = 0
        Incendio = 1
    End Enum
    ''' <summary>
    ''' Selects which acknowledgement flag AguardaOK waits for: ok_simples or ok_ordenado.
    ''' </summary>
    Private Enum TipoOK As Byte
        Simples = 0
        Ordenado = 1
    End Enum
    ''' <summary>
    ''' Packed by InclusaoAlteracaoCartao. The first eight fields become bits 7 to 0 of one byte in
    ''' declaration order; BloqueioGeral and CartaoMestre become bits 1 and 0 of the next byte.
    ''' </summary>
    Public Structure ControleCartao
        Dim Visitante As Boolean
        Dim BloqueioEntradaLeitora1 As Boolean
        Dim BloqueioSaidaLeitora2 As Boolean
        Dim HabilitaInterTravamento As Boolean
        Dim PermiteForaTurno As Boolean
        Dim PermiteFeriado As Boolean
        Dim PermiteDomingo As Boolean
        Dim PermiteSabado As Boolean
        Dim BloqueioGeral As Boolean
        Dim CartaoMestre As Boolean
    End Structure
    ''' <summary>
    ''' Packed by ConfiguraSensores into one byte, MonitoraIn1 as bit 0 up to MonitoraIn10 as bit 7.
    ''' </summary>
    Public Structure ConfigSensores
        Dim MonitoraIn1 As Boolean
        Dim MonitoraIn2 As Boolean
        Dim MonitoraIn5 As Boolean
        Dim MonitoraIn6 As Boolean
        Dim MonitoraIn7 As Boolean
        Dim MonitoraIn8 As Boolean
        Dim MonitoraIn9 As Boolean
        Dim MonitoraIn10 As Boolean
    End Structure
    ''' <summary>
    ''' Packed by SetupPorta into one byte. StringToConfigs and ConfigsToString keep each field as
    ''' its own numeric entry, indices 2 to 8.
    ''' </summary>
    Public Structure ConfigPorta
        Dim EventoL1 As Sentido
        Dim EventoL2 As Sentido
        Dim NPortas As NumeroPortas
        Dim AcessoBT1 As Liberacao
        Dim AcessoBT2 As Liberacao
        Dim EventoBT1 As Sentido
        Dim EventoBT2 As Sentido
    End Structure
    ''' <summary>
    ''' Filled by SolicitaInputs from the values TrataInputs decoded.
    ''' </summary>
    Public Structure EstadoInputs
        Dim InExp1 As Boolean
        Dim InExp2 As Boolean
        Dim InExp3 As Boolean
        Dim InExp4 As Boolean
        Dim InExp5 As Boolean
        Dim InExp6 As Boolean
        Dim In3 As Boolean
        Dim In4 As Boolean
    End Structure
    ''' <summary>
    ''' Packed inverted by AtivacaoSaidasDigitais: an output left False sets its bit.
    ''' </summary>
    Public Structure AtivarSaidas
        Dim Out1 As Boolean
        Dim Out2 As Boolean
        Dim Out3 As Boolean
        Dim Out4 As Boolean
        Dim Out5 As Boolean
        Dim Out6 As Boolean
        Dim Out7 As Boolean
    End Structure
    ''' <summary>
    ''' Written by ConfigsToString and read by StringToConfigs as 46 pipe-separated entries. Each
    ''' field has a fixed index in both methods, so a new field must be added at the same index in
    ''' both.
    ''' </summary>
    Public Structure Configs
        Dim ServidorIP As IPAddress
        Dim ServidorPorta As Short
        Dim Gateway As IPAddress
        Dim MascaraRede As IPAddress
        Dim FiltroIP1 As IPAddress
        Dim FiltroIP2 As IPAddress
        Dim FiltroIP3 As IPAddress
        Dim FiltroIP4 As IPAddress
        Dim FiltroIP5 As IPAddress
        Dim MensagemInicial As String
        Dim Leitora1 As TipoLeitora
        Dim Leitora2 As TipoLeitora
        Dim Aplicativo As TipoAplicativo
        Dim ConfiguracaoPorta As ConfigPorta
        Dim FluxoPorta As TipoFluxoPorta
        Dim FluxoCatracaEntrada As TipoFluxoCatraca
        Dim FluxoCatracaSaida As TipoFluxoCatraca
        Dim CatracaDireita As Boolean
        Dim TempoEnvioEventos As Byte
        Dim TempoAntiPassBack As Byte
        Dim TempoPassagem As Byte
        Dim TempoAcionamentoPorta As Byte
        Dim Online As Boolean
        Dim MSG01EntradaPermitida As String
        Dim MSG02SaidaPermitida As String
        Dim MSG03AcessoPermitido As String
        Dim MSG04AcessoBloqueado As String
        Dim MSG05DepositeCartao As String
        Dim MSG06CartaoNaoEncontrado As String
        Dim MSG07MemoriaVazia As String
        Dim MSG08BloqueioForaTurno As String
        Dim MSG09BloqueioFeriado As String
        Dim MSG0ABloqueioSabado As String
        Dim MSG0BBloqueioDomingo As String
        Dim MSG0CBloqueioAntiPassback As String
        Dim MSG0DBloqueioSenhaInvalida As String
        Dim MSG0EDigiteSenha As String
        Dim TempoMensagens As Byte
        Dim SentidoLeitora1 As Sentido
        Dim SentidoLeitora2 As Sentido
    End Structure
#End Region

#Region "Funções da Biblioteca"
    ''' <summary>
    ''' AguardaOK reads this at the start of every wait, so a change applies from the next command
    ''' on.
    ''' </summary>
    Public Property Timeout() As Integer
        Get
            Return _timeout
        End Get
        Set(ByVal value As Integer)
            _timeout = value
        End Set
    End Property
    ''' <summary>
    ''' Meaningful only right after a command, because LimpaRetornos resets it to Nenhum before the
    ''' next send.
    ''' </summary>
    Public ReadOnly Property LastError() As TipoErro
        Get
            Return last_error
        End Get
    End Property
    ''' <summary>
    ''' Reads the equipment stored by the last AbreConexao. Before any connection no equipment has
    ''' been stored.
    ''' </summary>
    Public ReadOnly Property EquipamentoID() As Integer
        Get
            Return EquipamentoComunicando.ID
        End Get
    End Property
    ''' <summary>
    ''' Uses a 5000 ms acknowledgement timeout.
    ''' </summary>
    Public Sub New(ByVal DLLSessao As Sessao)
        Me.New(DLLSessao, 5000)
    End Sub
    ''' <summary>
    ''' Stores the session and the timeout only. No socket is opened until a public operation calls
    ''' AbreConexao.
    ''' </summary>
    Public Sub New(ByVal DLLSessao As Sessao, ByVal Timeout As Integer)
        minhaSESSAO = DLLSessao
        Me._timeout = Timeout
    End Sub
    ''' <summary>
    ''' Parses the pipe-separated string into a Configs. For a null or empty string it returns the
    ''' defaults set below plus the texts from RetornaMensagensPadrao, with SentidoLeitora1 and
    ''' SentidoLeitora2 left at Entrada.
    ''' </summary>
    Public Function StringToConfigs(ByVal Config As String) As Configs
        Dim tmp_config As Configs
        Dim config_array() As String
        Dim standard_array() As String
        'Valores default para não ficar com lixo
        tmp_config.Aplicativo = TipoAplicativo.Inativo
        tmp_config.CatracaDireita = True
        tmp_config.ConfiguracaoPorta = New ConfigPorta With {.NPortas = NumeroPortas.UmaPorta, .EventoL1 = Sentido.Entrada, .EventoL2 = Sentido.Saida, .AcessoBT1 = Liberacao.Bloqueado, .AcessoBT2 = Liberacao.Bloqueado, .EventoBT1 = Sentido.Entrada, .EventoBT2 = Sentido.Saida}
        tmp_config.FiltroIP1 = New IPAddress(0)
        tmp_config.FiltroIP2 = New IPAddress(0)
        tmp_config.FiltroIP3 = New IPAddress(0)
        tmp_config.FiltroIP4 = New IPAddress(0)
        tmp_config.FiltroIP5 = New IPAddress(0)
        tmp_config.FluxoCatracaEntrada = TipoFluxoCatraca.MedianteCartaoLibRemota
        tmp_config.FluxoCatracaSaida = TipoFluxoCatraca.MedianteCartaoLibRemota
        tmp_config.FluxoPorta = TipoFluxoPorta.FuncionamentoNormal
        tmp_config.Gateway = New IPAddress(0)
        tmp_config.Leitora1 = TipoLeitora.Nenhuma
        tmp_config.Leitora2 = TipoLeitora.Nenhuma
        tmp_config.MensagemInicial = ""
        tmp_config.Online = False
        tmp_config.ServidorIP = New IPAddress(0)
        ' Same number as the local port AbreConexao binds for replies.
        tmp_config.ServidorPorta = 2552
        tmp_config.MascaraRede = Net.IPAddress.Parse("255.255.255.0")
        tmp_config.TempoAcionamentoPorta = 2
        tmp_config.TempoAntiPassBack = 3
        tmp_config.TempoEnvioEventos = 5
        tmp_config.TempoPassagem = 5
        tmp_config.TempoMensagens = 3


        If String.IsNullOrEmpty(Config) Then
            standard_array = RetornaMensagensPadrao()
            tmp_config.MSG01EntradaPermitida = standard_array(0)
            tmp_config.MSG02SaidaPermitida = standard_array(1)
            tmp_config.MSG03AcessoPermitido = standard_array(2)
            tmp_config.MSG04AcessoBloqueado = standard_array(3)
            tmp_config.MSG05DepositeCartao = standard_array(4)
            tmp_config.MSG06CartaoNaoEncontrado = standard_array(5)
            tmp_config.MSG07MemoriaVazia = standard_array(6)
            tmp_config.MSG08BloqueioForaTurno = standard_array(7)
            tmp_config.MSG09BloqueioFeriado = standard_array(8)
            tmp_config.MSG0ABloqueioSabado = standard_array(9)
            tmp_config.MSG0BBloqueioDomingo = standard_array(10)
            tmp_config.MSG0CBloqueioAntiPassback = standard_array(11)
            tmp_config.MSG0DBloqueioSenhaInvalida = standard_array(12)
            tmp_config.MSG0EDigiteSenha = standard_array(13)
            Return tmp_config
        Else
            ' A non-empty string must hold at least 46 entries in the order ConfigsToString writes
            ' them. Fewer raise IndexOutOfRangeException, and a message text containing '|' would
            ' shift every later entry. Example: an entry '3' at index 0 becomes
            ' TipoAplicativo.CatracaWolpac.
            config_array = Config.Split("|"c)
            tmp_config.Aplicativo = CType(CType(config_array(0), Byte), TipoAplicativo)
            ' Boolean entries parse the 'True'/'False' text that Boolean.ToString writes in
            ' ConfigsToString.
            tmp_config.CatracaDireita = CType(config_array(1), Boolean)
            ' The default ConfigPorta from above is dropped here; entries 2 to 8 fill all seven of
            ' its fields.
            tmp_config.ConfiguracaoPorta = New ConfigPorta
            tmp_config.ConfiguracaoPorta.AcessoBT1 = CType(CType(config_array(2), Byte), Liberacao)
            tmp_config.ConfiguracaoPorta.AcessoBT2 = CType(CType(config_array(3), Byte), Liberacao)
            tmp_config.ConfiguracaoPorta.EventoBT1 = CType(CType(config_array(4), Byte), Sentido)
            tmp_config.ConfiguracaoPorta.EventoBT2 = CType(CType(config_array(5), Byte), Sentido)
            tmp_config.ConfiguracaoPorta.EventoL1 = CType(CType(config_array(6), Byte), Sentido)
            tmp_config.ConfiguracaoPorta.EventoL2 = CType(CType(config_array(7), Byte), Sentido)
            tmp_config.ConfiguracaoPorta.NPortas = CType(CType(config_array(8), Byte), NumeroPortas)
            ' IPAddress.Parse throws FormatException on an entry that is not an address;
            ' EnviaConfiguracoes turns this into a failed response.
            tmp_config.FiltroIP1 = Net.IPAddress.Parse(config_array(9))
            tmp_config.FiltroIP2 = Net.IPAddress.Parse(config_array(10))
            tmp_config.FiltroIP3 = Net.IPAddress.Parse(config_array(11))
            tmp_config.FiltroIP4 = Net.IPAddress.Parse(config_array(12))
            tmp_config.FiltroIP5 = Net.IPAddress.Parse(config_array(13))
            tmp_config.FluxoCatracaEntrada = CType(CType(config_array(14), Byte), TipoFluxoCatraca)
            tmp_config.FluxoCatracaSaida = CType(CType(config_array(15), Byte), TipoFluxoCatraca)
            tmp_config.FluxoPorta = CType(CType(config_array(16), Byte), TipoFluxoPorta)
            tmp_config.Gateway = Net.IPAddress.Parse(config_array(17))
            tmp_config.Leitora1 = CType(CType(config_array(18), Byte), TipoLeitora)
            tmp_config.Leitora2 = CType(CType(config_array(19), Byte), TipoLeitora)
            tmp_config.MascaraRede = Net.IPAddress.Parse(config_array(20))
            tmp_config.MensagemInicial = config_array(21)
            tmp_config.Online = CType(config_array(22), Boolean)
            tmp_config.ServidorIP = Net.IPAddress.Parse(config_array(23))
            ' Parsed into a Short, so port numbers above 32767 raise an overflow.
            tmp_config.ServidorPorta = CType(config_array(24), Short)
            tmp_config.TempoAcionamentoPorta = CType(config_array(25), Byte)
            tmp_config.TempoAntiPassBack = CType(config_array(26), Byte)
            tmp_config.TempoEnvioEventos = CType(config_array(27), Byte)
            tmp_config.TempoPassagem = CType(config_array(28), Byte)
            tmp_config.MSG01EntradaPermitida = config_array(29)
            tmp_config.MSG02SaidaPermitida = config_array(30)
            tmp_config.MSG03AcessoPermitido = config_array(31)
            tmp_config.MSG04AcessoBloqueado = config_array(32)
            tmp_config.MSG05DepositeCartao = config_array(33)
            tmp_config.MSG06CartaoNaoEncontrado = config_array(34)
            tmp_config.MSG07MemoriaVazia = config_array(35)
            tmp_config.MSG08BloqueioForaTurno = config_array(36)
            tmp_config.MSG09BloqueioFeriado = config_array(37)
            tmp_config.MSG0ABloqueioSabado = config_array(38)
            tmp_config.MSG0BBloqueioDomingo = config_array(39)
            tmp_config.MSG0CBloqueioAntiPassback = config_array(40)
            tmp_config.MSG0DBloqueioSenhaInvalida = config_array(41)
            tmp_config.MSG0EDigiteSenha = config_array(42)
            ' Entries 43 to 45 come after the fourteen messages. ConfigsToString writes them at
            ' the same indices.
            tmp_config.TempoMensagens = CType(config_array(43), Byte)
            tmp_config.SentidoLeitora1 = CType(CType(config_array(44), Byte), Sentido)
            tmp_config.SentidoLeitora2 = CType(CType(config_array(45), Byte), Sentido)
            Return tmp_config
        End If
    End Function
    ''' <summary>
    ''' Inverse of StringToConfigs. Enums are written as numbers, Booleans as True/False and
    ''' addresses in dotted form, then joined with '|'. An address field left as Nothing raises
    ''' NullReferenceException on ToString.
    ''' </summary>
    Public Shared Function ConfigsToString(ByVal Config As Configs) As String
        'Serializar a estrutura como string
        Dim config_array(45) As String
        config_array(0) = CType(Config.Aplicativo, Byte).ToString
        config_array(1) = Config.CatracaDireita.ToString
        config_array(2) = CType(Config.ConfiguracaoPorta.AcessoBT1, Byte).ToString
        config_array(3) = CType(Config.ConfiguracaoPorta.AcessoBT2, Byte).ToString
        config_array(4) = CType(Config.ConfiguracaoPorta.EventoBT1, Byte).ToString
        config_array(5) = CType(Config.ConfiguracaoPorta.EventoBT2, Byte).ToString
        config_array(6) = CType(Config.ConfiguracaoPorta.EventoL1, Byte).ToString
        config_array(7) = CType(Config.ConfiguracaoPorta.EventoL2, Byte).ToString
        config_array(8) = CType(Config.ConfiguracaoPorta.NPortas, Byte).ToString
        config_array(9) = Config.FiltroIP1.ToString
        config_array(10) = Config.FiltroIP2.ToString
        config_array(11) = Config.FiltroIP3.ToString
        config_array(12) = Config.FiltroIP4.ToString
        config_array(13) = Config.FiltroIP5.ToString
        config_array(14) = CType(Config.FluxoCatracaEntrada, Byte).ToString
        config_array(15) = CType(Config.FluxoCatracaSaida, Byte).ToString
        config_array(16) = CType(Config.FluxoPorta, Byte).ToString
        config_array(17) = Config.Gateway.ToString
        config_array(18) = CType(Config.Leitora1, Byte).ToString
        config_array(19) = CType(Config.Leitora2, Byte).ToString
        config_array(20) = Config.MascaraRede.ToString
        config_array(21) = Config.MensagemInicial
        config_array(22) = Config.Online.ToString
        config_array(23) = Config.ServidorIP.ToString
        config_array(24) = Config.ServidorPorta.ToString
        config_array(25) = Config.TempoAcionamentoPorta.ToString
        config_array(26) = Config.TempoAntiPassBack.ToString
        config_array(27) = Config.TempoEnvioEventos.ToString
        config_array(28) = Config.TempoPassagem.ToString
        config_array(29) = Config.MSG01EntradaPermitida
        config_array(30) = Config.MSG02SaidaPermitida
        config_array(31) = Config.MSG03AcessoPermitido
        config_array(32) = Config.MSG04AcessoBloqueado
        config_array(33) = Config.MSG05DepositeCartao
        config_array(34) = Config.MSG06CartaoNaoEncontrado
        config_array(35) = Config.MSG07MemoriaVazia
        config_array(36) = Config.MSG08BloqueioForaTurno
        config_array(37) = Config.MSG09BloqueioFeriado
        config_array(38) = Config.MSG0ABloqueioSabado
        config_array(39) = Config.MSG0BBloqueioDomingo
        config_array(40) = Config.MSG0CBloqueioAntiPassback
        config_array(41) = Config.MSG0DBloqueioSenhaInvalida
        config_array(42) = Config.MSG0EDigiteSenha
        config_array(43) = Config.TempoMensagens.ToString
        config_array(44) = CType(Config.SentidoLeitora1, Byte).ToString
        config_array(45) = CType(Config.SentidoLeitora2, Byte).ToString
        Return String.Join("|", config_array)
    End Function
    ''' <summary>
    ''' Enviar configuracoes de comunicacao para um equipamento.
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento a ser configurado.</param>
    ''' <returns>Uma resposta com informações sobre o processo</returns>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        ' Sends the parsed configuration as a chain of commands. The ElseIf chain stops at the
        ' first command not acknowledged and records which step failed; ResetFisico is sent only
        ' after every step succeeded.
        Dim retorno As New stuRESPOSTA_OFFLINE
        Try
            'Deserializar a configuração do equipamento
            Dim Config As Configs = StringToConfigs(DadosEquip.Config)
            AbreConexao(DadosEquip)
            ' The IP filters go out before the acknowledged commands and through their own socket,
            ' so their delivery is not checked.
            ConfiguraFiltrosIP(DadosEquip.IP, Config.FiltroIP1, Config.FiltroIP2, Config.FiltroIP3, Config.FiltroIP4, Config.FiltroIP5)
            ' Each of the four addressing settings is preceded by its own
            ' Reset(HabilitaEnderecamento). OrElse skips the address write when that reset is not
            ' acknowledged.
            If Not Reset(TipoReset.HabilitaEnderecamento) OrElse Not ConfiguraIPDestino(Config.ServidorIP) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o IP do servidor"
            ElseIf Not Reset(TipoReset.HabilitaEnderecamento) OrElse Not ConfiguraPortaDestino(Config.ServidorPorta) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar a porta do servidor"
            ElseIf Not Reset(TipoReset.HabilitaEnderecamento) OrElse Not ConfiguraMascaraRede(Config.MascaraRede) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar a máscara da rede"
            ElseIf Not Reset(TipoReset.HabilitaEnderecamento) OrElse Not ConfiguraIPGateway(Config.Gateway) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o gateway"
            ElseIf Not SetupMensagensPadrao(TipoExibicaoMensagem.ExibeMensagensPadrao, Config.TempoMensagens, TipoMensagens.MSG01EntradaPermitida Or TipoMensagens.MSG02SaidaPermitida Or TipoMensagens.MSG03AcessoPermitido Or TipoMensagens.MSG04AcessoBloqueado Or TipoMensagens.MSG05DepositeCartaoCofre Or TipoMensagens.MSG06CartaoNaoEncontrado Or TipoMensagens.MSG07MemoriaVazia Or TipoMensagens.MSG08BloqueioForaTurno Or TipoMensagens.MSG09BloqueioFeriado Or TipoMensagens.MSG0ABloqueioSabado Or TipoMensagens.MSG0BBloqueioDomingo Or TipoMensagens.MSG0CBloqueioAntiPassBack Or TipoMensagens.MSG0DBloqueioSenhaInvalida Or TipoMensagens.MSG0EDigiteSenha) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o tempo das mensagens"
            ElseIf Not TextoInicial(Config.MensagemInicial) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o texto inicial"
            ElseIf Not ConfiguraLeitoras(Config.Leitora1, Config.Leitora2) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar as leitoras"
            ElseIf Not ConfiguraAplicativo(Config.Aplicativo) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o aplicativo"
            ElseIf Not SetupPorta(Config.ConfiguracaoPorta) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar a porta"
            ElseIf Not ConfiguraFluxoPorta(Config.FluxoPorta) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o fluxo da porta"
            ElseIf Not ControleFluxoCatraca(Config.FluxoCatracaEntrada, Config.FluxoCatracaSaida) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o fluxo da catraca"
            ElseIf Not ConfiguracaoPosicaoCatraca(Config.CatracaDireita) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar a posição da catraca"
            ElseIf Not ConfiguraTempoEnvioEventos(Config.TempoEnvioEventos) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o tempo de envio de eventos"
            ElseIf Not TempoBloqueioTemporario(Config.TempoAntiPassBack) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o tempo de AntiPassback"
            ElseIf Not ConfiguraTimeoutAcesso(Config.TempoPassagem) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o tempo de passagem"
            ElseIf Not TempoAcionamentoFechadura(Config.TempoAcionamentoPorta) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o tempo de acionamento da porta"
            ElseIf Not ConfiguraFacilityCodeEBuzzer(True, True, False, Config.Online) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível configurar o modo de comunicação do equipamento"
            Else
                ' Its acknowledgement is not checked, so a successful response means every earlier
                ' step was acknowledged.
                Reset(TipoReset.ResetFisico)
            End If
        Catch ex As Exception
            ' Any exception becomes a generic failure after it is logged, including a parse
            ' failure in StringToConfigs or a socket error in AbreConexao.
            GravaErro(minhaSESSAO, ex)
            retorno.ErroComunicacao = True
            retorno.MensagemErro = "Houve um erro ao enviar configurações para o equipamento"
        Finally
            ' FechaConexao checks each member for Nothing, so it also runs after a parse failure
            ' that happened before any socket was opened.
            FechaConexao()
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' The UTRM's configuration is only sent (EnviaConfiguracoes); reading it back is refused and
    ''' DadosEquip is left as it is.
    ''' </summary>
    Public Function RecebeConfiguracoes(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Return New stuRESPOSTA_OFFLINE With {.ErroComunicacao = True, .MensagemErro = "Operação não suportada por este equipamento"}
    End Function

    ''' <summary>
    ''' Enviar data e hora do dispositivo, que podera ser usado para as batidas offline.
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento que tera hora alterada.</param>        
    Public Function EnviaDataHora(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
        ' Sends the clock of this computer, not a value taken from DadosEquip.
        Dim retorno As New stuRESPOSTA_OFFLINE
        Try
            AbreConexao(DadosEquip)
            If Not ConfiguraRTC(DateTime.Now) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível atualizar data e hora no equipamento"
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retorno.ErroComunicacao = True
            retorno.MensagemErro = "Houve um erro ao atualizar data e hora no equipamento"
        Finally
            FechaConexao()
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Enviar funcionarios e horários para o equipamento
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento que receberá os funcionarios e horários</param>
    ''' <param name="SomenteSemDigital">Se True irá enviar somente os funcionários sem digital</param>
    ''' <param name="IgnorarBloqueados">Se True irá ignorar os funcionário com estado bloqueado</param>
    ''' <returns>Uma resposta com informações sobre o processo</returns>
    Public Function EnviaPessoasHorarios(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean) As stuRESPOSTA_OFFLINE
        ' Replaces the controller's card and turn tables. Both are cleared, one card is written
        ' for each person with an identifier, then the turns are written. A card's turn number is
        ' its horario's 1-based position in DTb_Horarios, the same number used when that horario
        ' is uploaded.
        Dim retorno As New stuRESPOSTA_OFFLINE
        Dim bloqueio As Boolean
        Dim db1 = New Comum.Consultas(minhaSESSAO)
        Dim controle As ControleCartao
        Dim c As Byte
        Dim sql As New StringBuilder()
        ' Three start/end pairs per turn, indexed as Turnos(item, 0 for start or 1 for end).
        Dim Turnos(2, 1) As String
        Try
            'abre conexão com o aparelho
            AbreConexao(DadosEquip)
            'limpa os cartões e turnos da máquina
            If Not Reset(TipoReset.CadastroCartoes) OrElse Not Reset(TipoReset.CadastroTurnos) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível apagar os dados existentes no equipamento"
            Else
                'cadastra as pessoas

                sql.Append("select n_identificador, estado, horario_id,  classificacao_id, master, id ")
                sql.Append("from pessoas where n_identificador is not null")
                If SomenteSemDigital Then
                    sql.Append(" and sem_digital = ")
                    sql.Append(db1.BooleanSQL(True))
                End If
                If IgnorarBloqueados Then
                    sql.Append(" and estado <> ")
                    sql.Append(CInt(TipoEstadoPessoa.Bloqueado).ToString)
                End If
                ' The cast sorts the identifiers numerically, so cards are written in ascending
                ' number order.
                sql.Append(" order by cast(n_identificador as bigint)")

                Dim DTb_Pessoas As DataTable = db1.RetornaTabela(sql.ToString, 0, False)
                Dim DTb_Horarios As DataTable

                ' This list decides the turn numbers. For these system types horario ids 1 and 2
                ' are left out; otherwise only id 1 is. Example for the other branch: ids 2, 5 and
                ' 7 give turns 1, 2 and 3.
                If minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineClubeNet Or minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineAcademiaNet Or minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
                    DTb_Horarios = db1.RetornaTabela("select id from horarios where id > 2 order by id", 0, False)
                Else
                    DTb_Horarios = db1.RetornaTabela("select id from horarios where id <> 1 order by id", 0, False)
                End If

                ' Level-to-horario rows for this equipment only. They are filtered per person
                ' below through DefaultView.RowFilter.
                Dim DTb_HorariosNivel As DataTable = db1.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " & DadosEquip.ID.ToString, 0, False)

                Dim nivel As Integer

                For Each DRw_Pessoa As DataRow In DTb_Pessoas.Rows

                    'Inicializa o controle
                    controle = New ControleCartao
                    ' c stays 0 unless a horario is matched below.
                    c = 0

                    bloqueio = False

                    ' estado is converted to Byte, so a value outside 0 to 255 throws and ends the
                    ' whole upload through the Catch.
                    Select Case CType(DRw_Pessoa("estado"), Byte)
                        Case TipoEstadoPessoa.Ativo
                            ' horario_id 1 means the horario comes from the person's level on this
                            ' equipment. No level row blocks the card, a level with horario 1
                            ' gives turn 0, and any other horario is looked up in DTb_Horarios.
                            If CType(DRw_Pessoa("horario_id"), Integer) = 1 Then
                                nivel = RetornaNivelIDPorPessoaEquipamento(CInt(DRw_Pessoa("id")), DadosEquip.ID, minhaSESSAO)
                                DTb_HorariosNivel.DefaultView.RowFilter = "nivel_id = " & nivel.ToString
                                If DTb_HorariosNivel.DefaultView.Count = 0 Then
                                    bloqueio = True
                                ElseIf CType(DTb_HorariosNivel.DefaultView(0).Item("horario_id"), Integer) = 1 Then
                                    c = 0
                                Else
                                    ' A horario id missing from DTb_Horarios leaves c at 0.
                                    ' CType(i + 1, Byte) overflows past 255 horarios, which ends
                                    ' the upload through the Catch.
                                    For i As Integer = 0 To DTb_Horarios.Rows.Count - 1
                                        If CType(DTb_Horarios.Rows(i).Item("id"), Integer) = CType(DTb_HorariosNivel.DefaultView(0).Item("horario_id"), Integer) Then
                                            c = CType(i + 1, Byte)
                                            Exit For
                                        End If
                                    Next
                                End If
                            Else
                                ' Example: with DTb_Horarios ids 2, 5, 7 and horario_id 5, the
                                ' match is at i = 1, so c = 2.
                                For i As Integer = 0 To DTb_Horarios.Rows.Count - 1
                                    If CType(DTb_Horarios.Rows(i).Item("id"), Integer) = CType(DRw_Pessoa.Item("horario_id"), Integer) Then
                                        c = CType(i + 1, Byte)
                                        Exit For
                                    End If
                                Next
                            End If
                        ' Free people get turn 0 without the general block.
                        Case TipoEstadoPessoa.Livre
                            'coloca horário fora do turno
                            c = 0

                        Case TipoEstadoPessoa.Bloqueado
                            'coloca bloqueio geral
                            bloqueio = True

                        Case Else

                            'os outros estados devem tratados de forma diferente
                    End Select

                    ' Other states fall through with turn 0 and no block.
                    controle.BloqueioGeral = bloqueio
                    ' master and classificacao_id are converted directly, so a null in either
                    ' column throws and ends the upload.
                    controle.CartaoMestre = CType(DRw_Pessoa("master"), Boolean)
                    ' classificacao_id 1 marks the card as a visitor. The other ControleCartao
                    ' flags stay False, so InclusaoAlteracaoCartao sends them as zero.
                    controle.Visitante = CType(DRw_Pessoa("classificacao_id"), Integer) = 1

                    ' With IgnorarBloqueados True, people blocked only because their level has no
                    ' horario row are skipped as well, since the SQL filter only removes the
                    ' Bloqueado state. With it False, blocked people are still written with
                    ' BloqueioGeral set.
                    If (Not (IgnorarBloqueados And bloqueio)) Then
                        ' A failed card stops the card loop, but the turn loop below still runs,
                        ' and a later turn failure replaces this message.
                        If Not InclusaoAlteracaoCartao(True, DRw_Pessoa.Item("n_identificador").ToString, controle, c) Then
                            retorno.ErroComunicacao = True
                            retorno.MensagemErro = "Não foi possível incluir a pessoa no equipamento: " & DRw_Pessoa("n_identificador").ToString
                            Exit For
                        End If
                    End If

                    controle = Nothing
                Next

                'Insere os horarios.
                For h As Integer = 0 To DTb_Horarios.Rows.Count - 1
                    ' Reset for each horario so entries from the previous one do not carry over.
                    ' Unused slots are sent as 00:00.
                    Turnos(0, 0) = "00:00"
                    Turnos(0, 1) = "00:00"
                    Turnos(1, 0) = "00:00"
                    Turnos(1, 1) = "00:00"
                    Turnos(2, 0) = "00:00"
                    Turnos(2, 1) = "00:00"

                    ' Items are ordered by start time and only the first three fit. A horario with
                    ' no items is not written, so its turn number stays empty on the controller
                    ' after the reset above.
                    Using DTb_horariosItens As DataTable = db1.RetornaTabela("select inicio, fim from horarios_itens where horario_id = " & DTb_Horarios.Rows(h).Item("id").ToString & " order by inicio", 0, False)
                        If DTb_horariosItens.Rows.Count > 0 Then 'se tiver horário cadastrado
                            For z As Integer = 0 To DTb_horariosItens.Rows.Count - 1
                                If z > 2 Then Exit For
                                ' inicio and fim are read as text. InclusaoTurno takes characters
                                ' 0–1 as hours and 3–4 as minutes, so the text must start with
                                ' HH:mm.
                                Turnos(z, 0) = DTb_horariosItens.Rows(z).Item("inicio").ToString
                                Turnos(z, 1) = DTb_horariosItens.Rows(z).Item("fim").ToString
                            Next

                            ' h + 1 matches the c computed for the cards, because both index the
                            ' same DTb_Horarios rows.
                            If Not InclusaoTurno(CType(h + 1, Byte), Turnos(0, 0), Turnos(0, 1), Turnos(1, 0), Turnos(1, 1), Turnos(2, 0), Turnos(2, 1)) Then
                                retorno.ErroComunicacao = True
                                retorno.MensagemErro = "Não foi possível incluir o horário no equipamento: " & DTb_Horarios.Rows(h).Item("id").ToString
                                Exit For
                            End If
                        End If
                    End Using
                Next

                DTb_HorariosNivel.Dispose()
                DTb_Horarios.Dispose()
                DTb_Pessoas.Dispose()

            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retorno.ErroComunicacao = True
            retorno.MensagemErro = "Houve um erro ao enviar pessoas e horários para o equipamento"
        Finally
            FechaConexao()
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Enviar Mensagem Padrao para o equipamento.
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento</param>
    ''' <param name="TipoMensagem">Tipo da mensagem a ser alterada</param>
    ''' <param name="Mensagem">Valor a ser armazenado</param>
    ''' <returns>Uma resposta com informações sobre o processo</returns>
    Public Function EnviaMensagemPadrao(ByVal DadosEquip As stuEQUIPAMENTO, ByVal TipoMensagem As TipoMensagens, ByVal Mensagem As String) As stuRESPOSTA_OFFLINE
        ' Sends one message text. TipoMensagem must be a single flag, because AlteraMensagemPadrao
        ' turns it into a message number with a base-2 logarithm.
        Dim retorno As New stuRESPOSTA_OFFLINE
        Try
            AbreConexao(DadosEquip)
            If Not AlteraMensagemPadrao(TipoMensagem, Mensagem) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível enviar a mensagem padrão para o equipamento"
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retorno.ErroComunicacao = True
            retorno.MensagemErro = "Houve um erro ao enviar a mensagem padrão para o equipamento"
        Finally
            FechaConexao()
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Solicitar registros armazenados para serem gravados na base de dados.
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento.</param>
    ''' <param name="NaoConectar">Opcional - Se True nao conecta ao equipamento</param>        
    Public Function RecebeRegistrosOffline(ByVal DadosEquip As stuEQUIPAMENTO, Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
        ' Only listens: no request frame is sent, and the call returns when IniciaColetaOff's
        ' window closes, so it blocks for at least 10 seconds.
        Dim retorno As New stuRESPOSTA_OFFLINE
        Try
            ' NaoConectar lets collection run on a connection that is already open, for example
            ' one held by online mode. That connection is then left open.
            If Not NaoConectar Then AbreConexao(DadosEquip)
            IniciaColetaOff()
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retorno.ErroComunicacao = True
            retorno.MensagemErro = "Houve um erro ao receber registros do equipamento"
        Finally
            If Not NaoConectar Then FechaConexao()
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Retornar registros lidos a partir da rotina readOffline.
    ''' </summary>
    ''' <returns>Lista de dados obtidos da memoria do equipamento.</returns>
    Public Function RetornaListaDadosOffline() As System.Collections.Generic.List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline

        ' Returns the live list, not a copy. A later ApagaListaDadosOffline or collection changes
        ' what the caller holds.
        Return ListaOff

    End Function
    ''' <summary>
    ''' Apaga a lista com os dados offline 
    ''' </summary>
    ''' <remarks>
    ''' Apaga os elementos da lista de dados offline 
    ''' </remarks>
    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        ListaOff.Clear()
    End Sub
    ''' <summary>
    ''' Configurar novo IP.
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento</param>
    ''' <param name="NovoIP">Valor a ser armazenado</param>
    ''' <returns>Uma resposta com informações sobre o processo</returns>
    Public Function AlterarIP(ByVal DadosEquip As stuEQUIPAMENTO, ByVal NovoIP As System.Net.IPAddress) As stuRESPOSTA_OFFLINE
        ' Reset(HabilitaEnderecamento) is sent before the new address. ResetFisico follows only
        ' when both were acknowledged, and its own acknowledgement is not checked.
        Dim retorno As New stuRESPOSTA_OFFLINE
        Try
            AbreConexao(DadosEquip)
            If Not (Reset(TipoReset.HabilitaEnderecamento) AndAlso ConfiguraIPLocal(NovoIP)) Then
                retorno.ErroComunicacao = True
                retorno.MensagemErro = "Não foi possível alterar o IP do equipamento"
            Else
                Reset(TipoReset.ResetFisico)
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            retorno.ErroComunicacao = True
            retorno.MensagemErro = "Houve um erro ao alterar o IP do equipamento"
        Finally
            FechaConexao()
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Coloca o equipamento em modo online e passa a responder a eventos de registro gerados pelo equipamento
    ''' </summary>
    ''' <param name="DadosEquip">Dados do equipamento</param>
    ''' <remarks>
    ''' Coloca o eqipamento em modo online e passa a responder a eventos gerados, pelo modelo de apresentação de telas, ou pela rotina de respostaModoOnline
    ''' </remarks>
    Public Sub IniciarOnline(ByVal DadosEquip As stuEQUIPAMENTO)
        ' Set before the connection opens, so records pushed as soon as TestaDados starts are
        ' already forwarded.
        online_ligado = True
        ' A TempoMsg of 0 becomes 3 before AbreConexao stores the equipment.
        If DadosEquip.TempoMsg = 0 Then DadosEquip.TempoMsg = 3
        ' The connection stays open until PararOnline. Other public methods that open their own
        ' connection must not run in the meantime, because AbreConexao replaces the shared sockets
        ' and thread and binds port 2552 again.
        AbreConexao(DadosEquip)
    End Sub
    ''' <summary>
    ''' Pausa o modo online
    ''' </summary>
    ''' <remarks>
    ''' Fecha a porta e passa a equipamento a considerar o modo offline
    ''' </remarks>
    Public Sub PararOnline()
        ' Closes first, which stops and joins the receive thread, then clears the flag.
        FechaConexao()
        online_ligado = False
    End Sub
    ''' <summary>
    ''' Responder ao equipamento sobre um evento recebido no modo online
    ''' </summary>
    ''' <param name="Resposta">Dados de resposta referentes ao evento</param>
    ''' <remarks>
    ''' Resposta a um evento gerado pelo modo online pelos tipos:
    ''' 
    '''   Mensagem       - Apresenta uma tela com uma mensagem 
    ''' 
    ''' Este método só deve ser usado caso a leitora permita via programação alterar o acesso.
    ''' No  Modo Online, a leitora só necessita tratar Cartões Desconhecidos( "Mensagem").
    ''' Os demais eventos serão passados diretamente para o sistema.
    '''
    ''' </remarks>
    Public Sub ResponderOnline(ByVal Resposta As stuRESPOSTA_ONLINE)
        ' Needs the connection opened by IniciarOnline. A zero TempoMensagem becomes 3. Only
        ' Negado shows text and beeps; values not listed send nothing, and each command sent waits
        ' for its own acknowledgement.
        If Resposta.TempoMensagem = 0 Then Resposta.TempoMensagem = 3
        Select Case Resposta.Liberacao
            Case TiposRespostaOnline.Entrada
                LiberacaoAcessoRemota(SentidoLiberacao.Entrada)
            Case TiposRespostaOnline.Saida
                LiberacaoAcessoRemota(SentidoLiberacao.Saida)
            Case TiposRespostaOnline.AmbosOsLados
                LiberacaoAcessoRemota(SentidoLiberacao.EntradaSaida)
            Case TiposRespostaOnline.Negado
                EnviaTextoLCD(Resposta.Mensagem, False, Resposta.TempoMensagem)
                ' 200 and 80 ms become 20 and 8 in the frame. The beep is sent only after the
                ' text's acknowledgement wait ends.
                AcionaBeep(200, 80, 3)
        End Select
    End Sub

    ''' <summary>
    ''' Default texts for MSG01 to MSG0E, in the order StringToConfigs assigns them. The first is 32
    ''' characters, the width AlteraMensagemPadrao and EnviaTextoLCD pad to.
    ''' </summary>
    Public Function RetornaMensagensPadrao() As String()
        Dim mensagens As New List(Of String)
        mensagens.Add("    Entrada        Permitida    ")
        mensagens.Add("    Saida          Permitida    ")
        mensagens.Add("    Acesso         Permitida    ")
        mensagens.Add("    Acesso         Bloqueado    ")
        mensagens.Add("   Deposite        o cartao     ")
        mensagens.Add("   Cartao nao      encontrado   ")
        mensagens.Add("    Memoria          vazia      ")
        mensagens.Add("    Fora do          turno      ")
        mensagens.Add("    Bloqueio        feriado     ")
        mensagens.Add("    Bloqueio         sabado     ")
        mensagens.Add("    Bloqueio        domingo     ")
        mensagens.Add("    Bloqueio      Anti-PassBack ")
        mensagens.Add("    Bloqueio     Senha invalida ")
        mensagens.Add("   Informe a         senha      ")
        Return mensagens.ToArray
    End Function

#End Region

#Region "Funções Internas"

    ''' <summary>
    ''' Must be paired with FechaConexao before the next call: udp_server binds local port 2552,
    ''' which stays taken until it is closed. The receive thread starts last, after
    ''' endereco_equipamento is known, so its address filter never compares against an unset value.
    ''' </summary>
    Private Sub AbreConexao(ByVal Equip As stuEQUIPAMENTO)
        EquipamentoComunicando = Equip
        udp_client = New UdpClient
        udp_server = New UdpClient(2552)
        udp_client.Connect(Equip.IP, 26482)
        ' Connect resolves Equip.IP, so a host name also works and the filter uses the resolved
        ' address.
        endereco_equipamento = CType(udp_client.Client.RemoteEndPoint, IPEndPoint).Address
        thrTESTA_DADOS = New Thread(AddressOf TestaDados)
        parar_pooling = False
        thrTESTA_DADOS.Start()
    End Sub
    Private Sub FechaConexao()
        ' The loop sees the flag within about 100 ms. Join waits for it before the sockets it
        ' reads are closed.
        parar_pooling = True
        If thrTESTA_DADOS IsNot Nothing Then thrTESTA_DADOS.Join()
        If udp_client IsNot Nothing Then udp_client.Close()
        If udp_server IsNot Nothing Then udp_server.Close()
        thrTESTA_DADOS = Nothing
        udp_client = Nothing
        udp_server = Nothing
    End Sub
    ''' <summary>
    ''' Sends the five allowed addresses in one 23-byte frame: three header bytes, then four bytes
    ''' per address. It goes on a separate socket to port 22370 of the controller, with no checksum,
    ''' and no acknowledgement is awaited. Only the first four bytes of each address are taken, so
    ''' IPv4 addresses are expected.
    ''' </summary>
    Private Sub ConfiguraFiltrosIP(ByVal IPControladora As String, ByVal IP1 As IPAddress, ByVal IP2 As IPAddress, ByVal IP3 As IPAddress, ByVal IP4 As IPAddress, ByVal IP5 As IPAddress)
        Dim b1 As Byte()
        Dim b2 As Byte()
        Dim b3 As Byte()
        Dim b4 As Byte()
        Dim b5 As Byte()
        Dim cmd(22) As Byte
        Dim cliente As UdpClient
        b1 = IP1.GetAddressBytes
        b2 = IP2.GetAddressBytes
        b3 = IP3.GetAddressBytes
        b4 = IP4.GetAddressBytes
        b5 = IP5.GetAddressBytes
        cmd(0) = &H39
        cmd(1) = &HC6
        cmd(2) = &HF7
        cmd(3) = b1(0)
        cmd(4) = b1(1)
        cmd(5) = b1(2)
        cmd(6) = b1(3)
        cmd(7) = b2(0)
        cmd(8) = b2(1)
        cmd(9) = b2(2)
        cmd(10) = b2(3)
        cmd(11) = b3(0)
        cmd(12) = b3(1)
        cmd(13) = b3(2)
        cmd(14) = b3(3)
        cmd(15) = b4(0)
        cmd(16) = b4(1)
        cmd(17) = b4(2)
        cmd(18) = b4(3)
        cmd(19) = b5(0)
        cmd(20) = b5(1)
        cmd(21) = b5(2)
        cmd(22) = b5(3)
        cliente = New UdpClient
        cliente.Connect(IPControladora, 22370)
        cliente.Send(cmd, cmd.Length)
        cliente.Close()
    End Sub
    ''' <summary>
    ''' Frame layout shared by the helpers below: fixed bytes up to index 8, where index 8 differs
    ''' between commands; then the payload; then an inverted XOR checksum over index 6 to the last
    ''' payload byte; then four fixed trailer bytes. This helper waits for the ordered
    ''' acknowledgement (&amp;H82), not the simple one.
    ''' </summary>
    Private Function InterrogacaoNumeroOrdem(ByVal NOrdem As Byte) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H1
        cmd(9) = NOrdem
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Ordenado)
        Return ok_ordenado
    End Function
    ''' <summary>
    ''' Waits for the acknowledgement.
    ''' </summary>
    Private Function ConfirmacaoRecebimentoRegistroAcesso(ByVal Cartao As String) As Boolean
        Return ConfirmacaoRecebimentoRegistroAcesso(Cartao, False)
    End Function
    ''' <summary>
    ''' Echoes the card back as eight bytes. TrataRegistroOff calls this with NaoAguardarRetorno
    ''' True because it runs on the receive thread, the only code that sets ok_simples, so waiting
    ''' there could only time out; in that case the result is False.
    ''' </summary>
    Private Function ConfirmacaoRecebimentoRegistroAcesso(ByVal Cartao As String, ByVal NaoAguardarRetorno As Boolean) As Boolean
        Dim cmd(21) As Byte
        cmd(0) = &H10
        cmd(1) = &HEF
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &HD
        cmd(7) = &H1
        cmd(8) = &H3
        If Cartao.Length > 16 Then Cartao = Cartao.Substring(0, 16)
        ' Example: '12345' becomes '0000000000012345', and the loop below sends 00 00 00 00 00 01
        ' 23 45. A character that is not a hexadecimal digit throws FormatException; longer text
        ' keeps only its first 16 characters.
        Cartao = Cartao.PadLeft(16, "0"c)
        For i As Integer = 0 To 7
            cmd(i + 9) = Convert.ToByte(Cartao.Substring(i * 2, 2), 16)
        Next
        CalculaChecksum(cmd, 6, 16, 17)
        cmd(18) = &H5F
        cmd(19) = &HF5
        cmd(20) = &H0
        cmd(21) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        If Not NaoAguardarRetorno Then AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Each field's decimal digits are read as hexadecimal, so 59 minutes is sent as &amp;H59 and 7
    ''' seconds as &amp;H07.
    ''' </summary>
    Private Function ConfiguraRTC(ByVal DataHora As DateTime) As Boolean
        Dim cmd(20) As Byte
        cmd(0) = &HF
        cmd(1) = &HF0
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &HC
        cmd(7) = &H1
        cmd(8) = &H4
        cmd(9) = Convert.ToByte(DataHora.Second.ToString, 16)
        cmd(10) = Convert.ToByte(DataHora.Minute.ToString, 16)
        cmd(11) = Convert.ToByte(DataHora.Hour.ToString, 16)
        'No equipamento o dia 1 é domingo
        cmd(12) = CType(DataHora.DayOfWeek + 1, Byte)
        cmd(13) = Convert.ToByte(DataHora.Day.ToString, 16)
        cmd(14) = Convert.ToByte(DataHora.Month.ToString, 16)
        ' Only years 2000 to 2099 fit. Outside that range the text is not a one-byte hexadecimal
        ' number and Convert throws.
        cmd(15) = Convert.ToByte((DataHora.Year - 2000).ToString, 16)
        CalculaChecksum(cmd, 6, 15, 16)
        cmd(17) = &H5F
        cmd(18) = &HF5
        cmd(19) = &H0
        cmd(20) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Text is cut or padded to 32 characters and sent one byte per character via Asc. Permanente
    ''' sends 0 and otherwise 1, followed by the Tempo byte.
    ''' </summary>
    Private Function EnviaTextoLCD(ByVal Mensagem As String, ByVal Permanente As Boolean, ByVal Tempo As Byte) As Boolean
        Dim cmd(47) As Byte
        cmd(0) = &H2A
        cmd(1) = &HD5
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H27
        cmd(7) = &H1
        cmd(8) = &H5
        If Mensagem.Length > 32 Then Mensagem = Mensagem.Substring(0, 32)
        Mensagem = Mensagem.PadRight(32, " "c)

        For i As Integer = 0 To 31
            cmd(i + 9) = CByte(Asc(Mensagem(i)))
        Next

        If Permanente Then
            cmd(41) = &H0
        Else
            cmd(41) = &H1
        End If
        cmd(42) = Tempo
        CalculaChecksum(cmd, 6, 42, 43)
        cmd(44) = &H5F
        cmd(45) = &HF5
        cmd(46) = &H0
        cmd(47) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Durations are divided by 10 and rounded to a byte, so 200 and 80 ms become 20 and 8. Values
    ''' above about 2550 ms overflow and throw.
    ''' </summary>
    Private Function AcionaBeep(ByVal MilisegundosLigado As Integer, ByVal MilisegundosDesligado As Integer, ByVal Vezes As Byte) As Boolean
        Dim cmd(16) As Byte
        cmd(0) = &HB
        cmd(1) = &HF4
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H8
        cmd(7) = &H1
        cmd(8) = &H6
        cmd(9) = CType(MilisegundosLigado / 10, Byte)
        cmd(10) = CType(MilisegundosDesligado / 10, Byte)
        cmd(11) = Vezes
        CalculaChecksum(cmd, 6, 11, 12)
        cmd(13) = &H5F
        cmd(14) = &HF5
        cmd(15) = &H0
        cmd(16) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Inclusao chooses between the two operation codes at index 8. The card is encoded as in
    ''' ConfirmacaoRecebimentoRegistroAcesso. Example: a visitor master card with nothing else set
    ''' sends operation byte &amp;H80 and block byte &amp;H01.
    ''' </summary>
    Private Function InclusaoAlteracaoCartao(ByVal Inclusao As Boolean, ByVal Cartao As String, ByVal Controle As ControleCartao, ByVal Turno As Byte) As Boolean
        Dim cmd(24) As Byte
        Dim operacao As Byte = &H0
        Dim bloqueio As Byte = &H0
        cmd(0) = &H13
        cmd(1) = &HEC
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H10
        cmd(7) = &H1
        If Inclusao Then
            cmd(8) = &H8
        Else
            cmd(8) = &HA
        End If
        If Cartao.Length > 16 Then Cartao = Cartao.Substring(0, 16)
        Cartao = Cartao.PadLeft(16, "0"c)

        If Controle.Visitante Then operacao = operacao Or BIT7
        If Controle.BloqueioEntradaLeitora1 Then operacao = operacao Or BIT6
        If Controle.BloqueioSaidaLeitora2 Then operacao = operacao Or BIT5
        If Controle.HabilitaInterTravamento Then operacao = operacao Or BIT4
        If Controle.PermiteForaTurno Then operacao = operacao Or BIT3
        If Controle.PermiteFeriado Then operacao = operacao Or BIT2
        If Controle.PermiteDomingo Then operacao = operacao Or BIT1
        If Controle.PermiteSabado Then operacao = operacao Or BIT0

        If Controle.BloqueioGeral Then bloqueio = bloqueio Or BIT1
        If Controle.CartaoMestre Then bloqueio = bloqueio Or BIT0

        For i As Integer = 0 To 7
            cmd(i + 9) = Convert.ToByte(Cartao.Substring(i * 2, 2), 16)
        Next

        cmd(17) = operacao
        cmd(18) = bloqueio
        ' EnviaPessoasHorarios sends 0 for people with no matched horario or in the free state,
        ' otherwise the position of the horario uploaded by InclusaoTurno.
        cmd(19) = Turno
        CalculaChecksum(cmd, 6, 19, 20)
        cmd(21) = &H5F
        cmd(22) = &HF5
        cmd(23) = &H0
        cmd(24) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' The direction value is sent unchanged as the only payload byte. ResponderOnline is its
    ''' caller.
    ''' </summary>
    Private Function LiberacaoAcessoRemota(ByVal Sentido As SentidoLiberacao) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &HB
        cmd(9) = Sentido
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Each time is HH:mm-shaped text whose digits are sent as hexadecimal, minutes before hours.
    ''' Example: '08:30' gives &amp;H30 then &amp;H08. Text shorter than five characters throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Function InclusaoTurno(ByVal Numero As Byte, ByVal Entrada1 As String, ByVal Saida1 As String, ByVal Entrada2 As String, ByVal Saida2 As String, ByVal Entrada3 As String, ByVal Saida3 As String) As Boolean
        Dim cmd(26) As Byte
        cmd(0) = &H15
        cmd(1) = &HEA
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H12
        cmd(7) = &H1
        cmd(8) = &HC
        cmd(9) = Numero

        'min
        cmd(10) = Convert.ToByte(Entrada1.Substring(3, 2), 16)
        'hora
        cmd(11) = Convert.ToByte(Entrada1.Substring(0, 2), 16)
        'min
        cmd(12) = Convert.ToByte(Saida1.Substring(3, 2), 16)
        'hora
        cmd(13) = Convert.ToByte(Saida1.Substring(0, 2), 16)
        'min
        cmd(14) = Convert.ToByte(Entrada2.Substring(3, 2), 16)
        'hora
        cmd(15) = Convert.ToByte(Entrada2.Substring(0, 2), 16)
        'min
        cmd(16) = Convert.ToByte(Saida2.Substring(3, 2), 16)
        'hora
        cmd(17) = Convert.ToByte(Saida2.Substring(0, 2), 16)
        'min
        cmd(18) = Convert.ToByte(Entrada3.Substring(3, 2), 16)
        'hora
        cmd(19) = Convert.ToByte(Entrada3.Substring(0, 2), 16)
        'min
        cmd(20) = Convert.ToByte(Saida3.Substring(3, 2), 16)
        'hora
        cmd(21) = Convert.ToByte(Saida3.Substring(0, 2), 16)

        CalculaChecksum(cmd, 6, 21, 22)
        cmd(23) = &H5F
        cmd(24) = &HF5
        cmd(25) = &H0
        cmd(26) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Day and month are encoded as in ConfiguraRTC, so day 25 and month 12 go out as &amp;H25 and
    ''' &amp;H12.
    ''' </summary>
    Private Function InclusaoFeriado(ByVal Numero As Byte, ByVal Dia As DateTime) As Boolean
        Dim cmd(16) As Byte
        cmd(0) = &HB
        cmd(1) = &HF4
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H8
        cmd(7) = &H1
        cmd(8) = &HD
        cmd(9) = Numero
        cmd(10) = Convert.ToByte(Dia.Day.ToString, 16)
        cmd(11) = Convert.ToByte(Dia.Month.ToString, 16)
        CalculaChecksum(cmd, 6, 11, 12)
        cmd(13) = &H5F
        cmd(14) = &HF5
        cmd(15) = &H0
        cmd(16) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' The type value is sent unchanged. Callers decide whether its result matters:
    ''' EnviaConfiguracoes and AlterarIP check it before address writes but not for ResetFisico.
    ''' </summary>
    Private Function Reset(ByVal Tipo As TipoReset) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &HE
        cmd(9) = Tipo
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Example: Saida = SempreBloqueada (1) and Entrada = SempreLiberada (2) form the text '12',
    ''' which is sent as &amp;H12.
    ''' </summary>
    Private Function ControleFluxoCatraca(ByVal Entrada As TipoFluxoCatraca, ByVal Saida As TipoFluxoCatraca) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &HF
        cmd(9) = Convert.ToByte(CType(Saida, Byte).ToString & CType(Entrada, Byte).ToString, 16)
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Seconds are multiplied by 10 before sending, so the default 3 becomes 30. Anything above 25
    ''' overflows the byte and throws.
    ''' </summary>
    Private Function TempoBloqueioTemporario(ByVal Segundos As Byte) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H11
        cmd(9) = CType(Segundos * 10, Byte)
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' A query selected by the byte at index 9. TrataRTC fills rtc and then sets ok_simples, so a
    ''' successful wait copies the decoded value; on timeout DataHora is left unchanged.
    ''' </summary>
    Private Function SolicitaRTC(ByRef DataHora As DateTime) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H13
        cmd(9) = &H2
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        If ok_simples Then DataHora = rtc
        Return ok_simples
    End Function
    ''' <summary>
    ''' Same query frame as SolicitaRTC with another selector. TrataInputs sets ok_simples after
    ''' decoding; on timeout Inputs is left unchanged.
    ''' </summary>
    Private Function SolicitaInputs(ByRef Inputs As EstadoInputs) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H13
        cmd(9) = &H4

        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        If ok_simples Then
            Inputs.InExp1 = in_exp_1
            Inputs.InExp2 = in_exp_2
            Inputs.InExp3 = in_exp_3
            Inputs.InExp4 = in_exp_4
            Inputs.InExp5 = in_exp_5
            Inputs.InExp6 = in_exp_6
            Inputs.In3 = in_3
            Inputs.In4 = in_4
        End If
        Return ok_simples
    End Function
    ''' <summary>
    ''' Same query frame with a third selector. TrataGrupos stores both bytes before setting
    ''' ok_simples.
    ''' </summary>
    Private Function SolicitaGrupos(ByRef GrupoInterTravamento As Byte, ByRef GrupoIncendio As Byte) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H13
        cmd(9) = &H5
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        If ok_simples Then
            GrupoInterTravamento = grupo_inter_travamento
            GrupoIncendio = grupo_incendio
        End If
        Return ok_simples
    End Function
    ''' <summary>
    ''' Outputs are sent inverted and bit 0 is never used. With only Out1 True the byte is &amp;HFC.
    ''' </summary>
    Private Function AtivacaoSaidasDigitais(ByVal Saidas As AtivarSaidas) As Boolean
        Dim cmd(14) As Byte
        Dim controle As Byte = &H0
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H14
        If Not Saidas.Out1 Then controle = controle Or BIT1
        If Not Saidas.Out2 Then controle = controle Or BIT2
        If Not Saidas.Out3 Then controle = controle Or BIT3
        If Not Saidas.Out4 Then controle = controle Or BIT4
        If Not Saidas.Out5 Then controle = controle Or BIT5
        If Not Saidas.Out6 Then controle = controle Or BIT6
        If Not Saidas.Out7 Then controle = controle Or BIT7

        cmd(9) = controle
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Text is cut or padded to 11 characters and sent one byte per character.
    ''' </summary>
    Private Function TextoInicial(ByVal Texto As String) As Boolean
        Dim cmd(24) As Byte
        cmd(0) = &H13
        cmd(1) = &HEC
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H10
        cmd(7) = &H1
        cmd(8) = &H15
        If Texto.Length > 11 Then Texto = Texto.Substring(0, 11)
        Texto = Texto.PadRight(11, " "c)
        For i As Integer = 0 To 10
            cmd(i + 9) = CByte(Asc(Texto(i)))
        Next
        CalculaChecksum(cmd, 6, 19, 20)
        cmd(21) = &H5F
        cmd(22) = &HF5
        cmd(23) = &H0
        cmd(24) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)

        Return ok_simples
    End Function
    ''' <summary>
    ''' Direita sends 0; otherwise 1 is sent.
    ''' </summary>
    Private Function ConfiguracaoPosicaoCatraca(ByVal Direita As Boolean) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H16
        If Direita Then
            cmd(9) = &H0
        Else
            cmd(9) = &H1
        End If
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' The application number is sent unchanged.
    ''' </summary>
    Private Function ConfiguraAplicativo(ByVal Tipo As TipoAplicativo) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H1E
        cmd(9) = Tipo
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Scaled by 10 like TempoBloqueioTemporario, so the default 5 becomes 50 and values above 25
    ''' throw.
    ''' </summary>
    Private Function ConfiguraTimeoutAcesso(ByVal Tempo As Byte) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H1F
        cmd(9) = CType(Tempo * 10, Byte)
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' One byte per reader, Leitora1 first.
    ''' </summary>
    Private Function ConfiguraLeitoras(ByVal Leitora1 As TipoLeitora, ByVal Leitora2 As TipoLeitora) As Boolean
        Dim cmd(15) As Byte
        cmd(0) = &HA
        cmd(1) = &HF5
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H7
        cmd(7) = &H1
        cmd(8) = &H20
        cmd(9) = Leitora1
        cmd(10) = Leitora2
        CalculaChecksum(cmd, 6, 10, 11)
        cmd(12) = &H5F
        cmd(13) = &HF5
        cmd(14) = &H0
        cmd(15) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    Private Function AcionaSolenoideCofreColetor() As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H21
        cmd(9) = &H0
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Scaled by 10, so the default 2 becomes 20 and values above 25 throw.
    ''' </summary>
    Private Function TempoAcionamentoFechadura(ByVal Tempo As Byte) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H22
        cmd(9) = CType(Tempo * 10, Byte)
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Only Saida, DuasPortas and Bloqueado set bits. Example: the StringToConfigs defaults
    ''' (EventoL2 and EventoBT2 Saida, both buttons Bloqueado) give bits 1, 3, 4 and 6, that is
    ''' &amp;H5A.
    ''' </summary>
    Private Function SetupPorta(ByVal Config As ConfigPorta) As Boolean
        Dim cmd(14) As Byte
        Dim cfg As Byte = &H0
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H23
        If Config.EventoL1 = Sentido.Saida Then cfg = cfg Or BIT0
        If Config.EventoL2 = Sentido.Saida Then cfg = cfg Or BIT1
        If Config.NPortas = NumeroPortas.DuasPortas Then cfg = cfg Or BIT2
        If Config.AcessoBT1 = Liberacao.Bloqueado Then cfg = cfg Or BIT3
        If Config.AcessoBT2 = Liberacao.Bloqueado Then cfg = cfg Or BIT4
        If Config.EventoBT1 = Sentido.Saida Then cfg = cfg Or BIT5
        If Config.EventoBT2 = Sentido.Saida Then cfg = cfg Or BIT6
        cmd(9) = cfg
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' A message's bit is set when its flag is missing from Mensagens. Messages 1 to 8 go to the
    ''' first byte; 9 to 14 go to bits 0 to 5 of the second. Example: passing only MSG01 gives
    ''' &amp;HFE and &amp;H3F; passing all fourteen gives 0 and 0.
    ''' </summary>
    Private Function SetupMensagensPadrao(ByVal Exibicao As TipoExibicaoMensagem, ByVal Tempo As Byte, ByVal Mensagens As TipoMensagens) As Boolean
        Dim cmd(17) As Byte
        Dim config_1 As Byte = &H0
        Dim config_2 As Byte = &H0
        Dim tmp_input As Integer = CType(Mensagens, Integer)
        cmd(0) = &HC
        cmd(1) = &HF3
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H9
        cmd(7) = &H1
        cmd(8) = &H25
        If Not (tmp_input And TipoMensagens.MSG01EntradaPermitida) = TipoMensagens.MSG01EntradaPermitida Then config_1 = config_1 Or BIT0
        If Not (tmp_input And TipoMensagens.MSG02SaidaPermitida) = TipoMensagens.MSG02SaidaPermitida Then config_1 = config_1 Or BIT1
        If Not (tmp_input And TipoMensagens.MSG03AcessoPermitido) = TipoMensagens.MSG03AcessoPermitido Then config_1 = config_1 Or BIT2
        If Not (tmp_input And TipoMensagens.MSG04AcessoBloqueado) = TipoMensagens.MSG04AcessoBloqueado Then config_1 = config_1 Or BIT3
        If Not (tmp_input And TipoMensagens.MSG05DepositeCartaoCofre) = TipoMensagens.MSG05DepositeCartaoCofre Then config_1 = config_1 Or BIT4
        If Not (tmp_input And TipoMensagens.MSG06CartaoNaoEncontrado) = TipoMensagens.MSG06CartaoNaoEncontrado Then config_1 = config_1 Or BIT5
        If Not (tmp_input And TipoMensagens.MSG07MemoriaVazia) = TipoMensagens.MSG07MemoriaVazia Then config_1 = config_1 Or BIT6
        If Not (tmp_input And TipoMensagens.MSG08BloqueioForaTurno) = TipoMensagens.MSG08BloqueioForaTurno Then config_1 = config_1 Or BIT7

        If Not (tmp_input And TipoMensagens.MSG09BloqueioFeriado) = TipoMensagens.MSG09BloqueioFeriado Then config_2 = config_2 Or BIT0
        If Not (tmp_input And TipoMensagens.MSG0ABloqueioSabado) = TipoMensagens.MSG0ABloqueioSabado Then config_2 = config_2 Or BIT1
        If Not (tmp_input And TipoMensagens.MSG0BBloqueioDomingo) = TipoMensagens.MSG0BBloqueioDomingo Then config_2 = config_2 Or BIT2
        If Not (tmp_input And TipoMensagens.MSG0CBloqueioAntiPassBack) = TipoMensagens.MSG0CBloqueioAntiPassBack Then config_2 = config_2 Or BIT3
        If Not (tmp_input And TipoMensagens.MSG0DBloqueioSenhaInvalida) = TipoMensagens.MSG0DBloqueioSenhaInvalida Then config_2 = config_2 Or BIT4
        If Not (tmp_input And TipoMensagens.MSG0EDigiteSenha) = TipoMensagens.MSG0EDigiteSenha Then config_2 = config_2 Or BIT5

        cmd(9) = Exibicao
        cmd(10) = Tempo
        cmd(11) = config_1
        cmd(12) = config_2
        CalculaChecksum(cmd, 6, 12, 13)
        cmd(14) = &H5F
        cmd(15) = &HF5
        cmd(16) = &H0
        cmd(17) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    Private Function AlteraMensagemPadrao(ByVal Tipo As TipoMensagens, ByVal Mensagem As String) As Boolean
        Dim cmd(46) As Byte
        cmd(0) = &H29
        cmd(1) = &HD6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H26
        cmd(7) = &H1
        cmd(8) = &H26
        If Mensagem.Length > 32 Then Mensagem = Mensagem.Substring(0, 32)
        Mensagem = Mensagem.PadRight(32, " "c)
        ' Message number from the flag's bit position: MSG01 (1) gives 1, MSG09 (256) gives 9. A
        ' combined mask is rounded to some other number, and zero makes Log return negative
        ' infinity, so the conversion throws.
        cmd(9) = CType(Math.Log(CType(Tipo, Integer), 2) + 1, Byte)
        For i As Integer = 0 To 31
            cmd(i + 10) = CByte(Asc(Mensagem(i)))
        Next
        CalculaChecksum(cmd, 6, 41, 42)
        cmd(43) = &H5F
        cmd(44) = &HF5
        cmd(45) = &H0
        cmd(46) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    Private Function ConfiguraPictogramaDigital(ByVal HabilitaSetaCofre As Boolean) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H27
        If HabilitaSetaCofre Then
            cmd(9) = &H1
        Else
            cmd(9) = &H0
        End If
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Four flags packed into bits 0 to 3 of one byte.
    ''' </summary>
    Private Function ConfiguraFacilityCodeEBuzzer(ByVal IgnoraFCLeitora1 As Boolean, ByVal IgnoraFCLeitora2 As Boolean, ByVal SemBuzzer As Boolean, ByVal Online As Boolean) As Boolean
        Dim cmd(14) As Byte
        Dim configuracoes As Byte = &H0
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H28
        If IgnoraFCLeitora1 Then configuracoes = configuracoes Or BIT0
        If IgnoraFCLeitora2 Then configuracoes = configuracoes Or BIT1
        If SemBuzzer Then configuracoes = configuracoes Or BIT2
        If Online Then configuracoes = configuracoes Or BIT3
        cmd(9) = configuracoes
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Only the first four address bytes are sent. AlterarIP sends Reset(HabilitaEnderecamento)
    ''' before this.
    ''' </summary>
    Private Function ConfiguraIPLocal(ByVal IP As IPAddress) As Boolean
        Dim ips As Byte()
        Dim cmd(17) As Byte
        cmd(0) = &HC
        cmd(1) = &HF3
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H9
        cmd(7) = &H1
        cmd(8) = &H29
        ips = IP.GetAddressBytes
        cmd(9) = ips(0)
        cmd(10) = ips(1)
        cmd(11) = ips(2)
        cmd(12) = ips(3)
        CalculaChecksum(cmd, 6, 12, 13)
        cmd(14) = &H5F
        cmd(15) = &HF5
        cmd(16) = &H0
        cmd(17) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Unlike the other timing settings, Tempo is sent without scaling.
    ''' </summary>
    Private Function ConfiguraTempoEnvioEventos(ByVal Tempo As Byte) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H2A
        cmd(9) = Tempo
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    Private Function ConfiguraIPDestino(ByVal IP As IPAddress) As Boolean
        Dim ips As Byte()
        Dim cmd(17) As Byte
        cmd(0) = &HC
        cmd(1) = &HF3
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H9
        cmd(7) = &H1
        cmd(8) = &H2B
        ips = IP.GetAddressBytes
        cmd(9) = ips(0)
        cmd(10) = ips(1)
        cmd(11) = ips(2)
        cmd(12) = ips(3)
        If cmd(9) = 0 And cmd(10) = 0 And cmd(11) = 0 And cmd(12) = 0 Then
            cmd(9) = &HFF
            cmd(10) = &HFF
            cmd(11) = &HFF
            cmd(12) = &HFF
        End If
        CalculaChecksum(cmd, 6, 12, 13)
        cmd(14) = &H5F
        cmd(15) = &HF5
        cmd(16) = &H0
        cmd(17) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Example: the default 2552 is sent as &amp;H09 then &amp;HF8. A negative Short gives a
    ''' negative remainder, and its conversion throws.
    ''' </summary>
    Private Function ConfiguraPortaDestino(ByVal Porta As Short) As Boolean
        Dim cmd(15) As Byte
        cmd(0) = &HA
        cmd(1) = &HF5
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H7
        cmd(7) = &H1
        cmd(8) = &H2D
        'MSB
        cmd(9) = CType(Porta \ 256, Byte)
        'LSB
        cmd(10) = CType(Porta Mod 256, Byte)
        CalculaChecksum(cmd, 6, 10, 11)
        cmd(12) = &H5F
        cmd(13) = &HF5
        cmd(14) = &H0
        cmd(15) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    Private Function ConfiguraIPGateway(ByVal IP As IPAddress) As Boolean
        Dim ips As Byte()
        Dim cmd(17) As Byte
        cmd(0) = &HC
        cmd(1) = &HF3
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H9
        cmd(7) = &H1
        cmd(8) = &H2E
        ips = IP.GetAddressBytes
        cmd(9) = ips(0)
        cmd(10) = ips(1)
        cmd(11) = ips(2)
        cmd(12) = ips(3)
        CalculaChecksum(cmd, 6, 12, 13)
        cmd(14) = &H5F
        cmd(15) = &HF5
        cmd(16) = &H0
        cmd(17) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    Private Function ConfiguraMascaraRede(ByVal IP As IPAddress) As Boolean
        Dim ips As Byte()
        Dim cmd(17) As Byte
        cmd(0) = &HC
        cmd(1) = &HF3
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H9
        cmd(7) = &H1
        cmd(8) = &H2F
        ips = IP.GetAddressBytes
        cmd(9) = ips(0)
        cmd(10) = ips(1)
        cmd(11) = ips(2)
        cmd(12) = ips(3)
        CalculaChecksum(cmd, 6, 12, 13)
        cmd(14) = &H5F
        cmd(15) = &HF5
        cmd(16) = &H0
        cmd(17) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' One byte, laid out as described on ConfigSensores.
    ''' </summary>
    Private Function ConfiguraSensores(ByVal Config As ConfigSensores) As Boolean
        Dim cmd(14) As Byte
        Dim config_1 As Byte = &H0
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H31
        If Config.MonitoraIn1 Then config_1 = config_1 Or BIT0
        If Config.MonitoraIn2 Then config_1 = config_1 Or BIT1
        If Config.MonitoraIn5 Then config_1 = config_1 Or BIT2
        If Config.MonitoraIn6 Then config_1 = config_1 Or BIT3
        If Config.MonitoraIn7 Then config_1 = config_1 Or BIT4
        If Config.MonitoraIn8 Then config_1 = config_1 Or BIT5
        If Config.MonitoraIn9 Then config_1 = config_1 Or BIT6
        If Config.MonitoraIn10 Then config_1 = config_1 Or BIT7

        cmd(9) = config_1
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Group type and number are sent as two payload bytes.
    ''' </summary>
    Private Function DefineGrupos(ByVal Grupo As TipoGrupo, ByVal Numero As Byte) As Boolean
        Dim cmd(15) As Byte
        cmd(0) = &HA
        cmd(1) = &HF5
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H7
        cmd(7) = &H1
        cmd(8) = &H32
        cmd(9) = Grupo
        cmd(10) = Numero
        CalculaChecksum(cmd, 6, 10, 11)
        cmd(12) = &H5F
        cmd(13) = &HF5
        cmd(14) = &H0
        cmd(15) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    Private Function DefineEntradaDigitalIncendio(ByVal Entrada As TipoEntradaDigitalIncendio) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H33
        cmd(9) = Entrada
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Both values are sent unchanged, Chave1 first.
    ''' </summary>
    Private Function ConfiguraChaves(ByVal Chave1 As Byte, ByVal Chave2 As Byte) As Boolean
        Dim cmd(15) As Byte
        cmd(0) = &HA
        cmd(1) = &HF5
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H7
        cmd(7) = &H1
        cmd(8) = &H34
        cmd(9) = Chave1
        cmd(10) = Chave2
        CalculaChecksum(cmd, 6, 10, 11)
        cmd(12) = &H5F
        cmd(13) = &HF5
        cmd(14) = &H0
        cmd(15) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Hour and minutes are sent as raw bytes, without the hexadecimal-digit encoding ConfiguraRTC
    ''' uses.
    ''' </summary>
    Private Function DefineHorarioConfigCartoes(ByVal Hora As Byte, ByVal Minutos As Byte) As Boolean
        Dim cmd(15) As Byte
        cmd(0) = &HA
        cmd(1) = &HF5
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H7
        cmd(7) = &H1
        cmd(8) = &H35
        cmd(9) = Hora
        cmd(10) = Minutos
        CalculaChecksum(cmd, 6, 10, 11)
        cmd(12) = &H5F
        cmd(13) = &HF5
        cmd(14) = &H0
        cmd(15) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' The card is cut or padded to 8 hexadecimal digits and sent as four bytes, so '1A2B' goes out
    ''' as 00 00 1A 2B.
    ''' </summary>
    Private Function DefineCartaoPermanente(ByVal Cartao As String) As Boolean
        Dim cmd(17) As Byte
        cmd(0) = &HC
        cmd(1) = &HF3
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H9
        cmd(7) = &H1
        cmd(8) = &H36
        If Cartao.Length > 8 Then Cartao = Cartao.Substring(0, 8)
        Cartao = Cartao.PadLeft(8, "0"c)
        For i As Integer = 0 To 3
            cmd(i + 9) = Convert.ToByte(Cartao.Substring(i * 2, 2), 16)
        Next
        CalculaChecksum(cmd, 6, 12, 13)
        cmd(14) = &H5F
        cmd(15) = &HF5
        cmd(16) = &H0
        cmd(17) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' The flow value is sent unchanged.
    ''' </summary>
    Private Function ConfiguraFluxoPorta(ByVal Fluxo As TipoFluxoPorta) As Boolean
        Dim cmd(14) As Byte
        cmd(0) = &H9
        cmd(1) = &HF6
        cmd(2) = &H19
        cmd(3) = &HFF
        cmd(4) = &H5A
        cmd(5) = &HA5
        cmd(6) = &H6
        cmd(7) = &H1
        cmd(8) = &H37
        cmd(9) = Fluxo
        CalculaChecksum(cmd, 6, 9, 10)
        cmd(11) = &H5F
        cmd(12) = &HF5
        cmd(13) = &H0
        cmd(14) = &H0
        LimpaRetornos()
        udp_client.Send(cmd, cmd.Length)
        AguardaOK(TipoOK.Simples)
        Return ok_simples
    End Function
    ''' <summary>
    ''' Collection window. No request frame is sent; the method only waits while TestaDados parses
    ''' pushed records. Each record moves datahoracoletaoff forward, so the wait ends 10 seconds
    ''' after the last one: records at 0, 3 and 7 s end it near 17 s.
    ''' </summary>
    Private Sub IniciaColetaOff()
        'Abre o arquivo 
        oArquivo = New ArquivoDeBatidas(minhaSESSAO)
        'Reinicia o pooling e espera por 10 segundos e prorroga enquanto coletar.
        coletando_off = True
        datahoracoletaoff = DateTime.Now
        ' Polled every 100 ms against the timestamp that TrataRegistroOff refreshes.
        Do Until datahoracoletaoff.AddSeconds(10) <= DateTime.Now OrElse coletando_off = False
            Threading.Thread.Sleep(100)
        Loop
        ' Closing the window under trava_coleta means no record is mid-parse when the file is
        ' saved and released; later records are ignored by TestaDados.
        SyncLock trava_coleta
            datahoracoletaoff = Nothing
            coletando_off = False
        End SyncLock
        'Salva as batidas
        oArquivo.SalvarArquivo()

        'Libera o arquivo
        oArquivo = Nothing

    End Sub
    ''' <summary>
    ''' XORs dados(Inicio..Fim) into dados(PosicaoChecksum), then inverts the result. The target
    ''' must be zero on entry, which holds because each helper fills a new array. Example: for
    ''' Reset(HabilitaEnderecamento), the bytes &amp;H06, &amp;H01, &amp;H0E, &amp;H09 XOR to
    ''' &amp;H00, so the checksum is &amp;HFF.
    ''' </summary>
    Private Sub CalculaChecksum(ByRef dados As Byte(), ByVal Inicio As Integer, ByVal Fim As Integer, ByVal PosicaoChecksum As Integer)
        For i As Integer = Inicio To Fim
            dados(PosicaoChecksum) = dados(PosicaoChecksum) Xor dados(i)
        Next
        dados(PosicaoChecksum) = CType((Not dados(PosicaoChecksum)), Byte)
    End Sub
    ''' <summary>
    ''' Called before each send so a stale acknowledgement or reply from an earlier command cannot
    ''' satisfy AguardaOK. Clearing after the send could erase a fast reply.
    ''' </summary>
    Private Sub LimpaRetornos()
        ok_simples = False
        ok_ordenado = False
        in_exp_1 = False
        in_exp_2 = False
        in_exp_3 = False
        in_exp_4 = False
        in_exp_5 = False
        in_exp_6 = False
        in_3 = False
        in_4 = False
        ' TrataRTC adds onto this value, so it must be MinValue before a clock request.
        rtc = DateTime.MinValue
        grupo_inter_travamento = 0
        grupo_incendio = 0
        last_error = TipoErro.Nenhum
    End Sub
    ''' <summary>
    ''' Metodo que recebe dados do equipamento
    ''' </summary>
    Private Sub TestaDados()
        ' Checks Available every 100 ms instead of blocking in Receive, so the stop flag is
        ' noticed even when nothing arrives.
        Do Until parar_pooling
            If Not udp_server.Available = 0 Then
                Dim dados As Byte()
                Dim remote As New IPEndPoint(IPAddress.Any, 0)
                dados = udp_server.Receive(remote)
                ' Packets of five bytes or fewer, or from another address, are discarded. Each
                ' case below then checks its own minimum length before reading payload bytes.
                If dados IsNot Nothing AndAlso dados.Length > 4 AndAlso remote.Address.Equals(endereco_equipamento) Then
                    Select Case dados(4)
                        Case &H81
                            ' These flags are what AguardaOK polls on the caller's thread.
                            ok_simples = True
                        Case &H82
                            ok_ordenado = True
                        Case &H83
                            SyncLock trava_coleta
                                ' Inside the lock, so IniciaColetaOff cannot close the window and
                                ' release oArquivo while a record is being stored. Records
                                ' arriving outside a collection are dropped without confirmation.
                                If coletando_off AndAlso dados.Length > 17 Then TrataRegistroOff(dados)
                            End SyncLock
                        Case &H88
                            ' TrataRTC sets ok_simples itself once rtc is filled.
                            If dados.Length > 11 Then TrataRTC(dados)
                        Case &H89
                            ' Dropped unless online mode is on.
                            If online_ligado AndAlso dados.Length > 9 Then TrataRegistroOn(dados)
                        Case &H8C
                            If dados.Length > 5 Then TrataInputs(dados(5))
                        Case &H8D
                            ' The error code sets no acknowledgement flag, so the waiting command
                            ' still runs to its timeout.
                            If dados.Length > 5 Then last_error = CType(dados(5), TipoErro)
                        Case &H97
                            ' TrataGrupos needs bytes 5 and 6, hence the length check.
                            If dados.Length > 6 Then TrataGrupos(dados)
                    End Select
                End If
            End If
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' Decodes one pushed record: bytes 5–12 are the card, 13–14 the minutes and hours, 15–16 the
    ''' day and month, all as two-digit hexadecimal text; byte 17 is the event code. The record is
    ''' confirmed to the controller whatever its code, but only codes marked valid below are written
    ''' to oArquivo and ListaOff.
    ''' </summary>
    Private Sub TrataRegistroOff(ByVal buffer As Byte())
        Dim registro As New stuDADOSOFFLINE
        Dim registro_valido As Boolean = False

        registro.Data = Nothing
        ' The date starts at DateTime.MinValue and gains day − 1, then month − 1, then the current
        ' year − 1, so the year is always the current one. Example: day &H15 and month &H03 give
        ' 15 March of this year.
        registro.Data = registro.Data.AddDays(CType(Hex2Digitos(buffer(15)), Byte) - 1)
        registro.Data = registro.Data.AddMonths(CType(Hex2Digitos(buffer(16)), Byte) - 1)
        registro.Data = registro.Data.AddYears(DateTime.Now.Year - 1)
        registro.Hora = Hex2Digitos(buffer(14)) & ":" & Hex2Digitos(buffer(13))
        ' The same 16-character text that ConfirmacaoRecebimentoRegistroAcesso turns back into
        ' these eight bytes.
        registro.Matricula = Hex2Digitos(buffer(5)) & Hex2Digitos(buffer(6)) & Hex2Digitos(buffer(7)) & Hex2Digitos(buffer(8)) & Hex2Digitos(buffer(9)) & Hex2Digitos(buffer(10)) & Hex2Digitos(buffer(11)) & Hex2Digitos(buffer(12))
        registro.EquipamentoCodigo = EquipamentoComunicando.Codigo
        registro.EquipamentoID = EquipamentoComunicando.ID
        ' Fixed Funcao value, passed to InsereRegistro as a byte.
        registro.Funcao = 255

        ' Values above 128 lose 128 before the code is looked up, so 129 is handled like 1.
        If buffer(17) > 128 Then buffer(17) = CByte(buffer(17) - 128)

        ' The case number is the code minus one. Cases 0, 2 and 4 to 17 set registro_valido; the
        ' others fill fields but are neither stored nor listed, and codes outside 1 to 28 keep the
        ' defaults and are dropped too.
        Select Case buffer(17) - 1
            Case 0
                registro.Confirmado = True
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Entrada
                registro_valido = True
            Case 1

                registro.Confirmado = False
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Entrada
            Case 2
                registro.Confirmado = True
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Saida
                registro_valido = True
            Case 3
                registro.Confirmado = False
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Saida
            Case 4
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Entrada
                registro_valido = True
            Case 5
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Saida
                registro_valido = True
            Case 6
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 7
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 8
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 9
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 10
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 11
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Entrada
                registro_valido = True
            Case 12
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Saida
                registro_valido = True
            Case 13
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 14
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 15
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 16
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 17
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Registro
                registro_valido = True
            Case 18
                registro.Confirmado = False
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Registro
            Case 19
                registro.Confirmado = False
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Registro
            Case 20
                registro.Confirmado = True
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Entrada
            Case 21
                registro.Confirmado = True
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Saida
            Case 22
                registro.Confirmado = True
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Entrada
            Case 23
                registro.Confirmado = True
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Saida
            Case 24
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Entrada
            Case 25
                registro.Confirmado = True
                registro.Negado = True
                registro.TipoRegistro = TiposRegistroAcesso.Saida
            Case 26
                registro.Confirmado = False
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Entrada
            Case 27
                registro.Confirmado = False
                registro.Negado = False
                registro.TipoRegistro = TiposRegistroAcesso.Saida
        End Select

        'Envia.
        ConfirmacaoRecebimentoRegistroAcesso(registro.Matricula, True)

        'Salva no arquivo.
        If registro_valido Then
            ' Saída comes from TipoRegistro. Negado and Confirmado come from the case above, the
            ' other flags are fixed, and the equipment code is the one stored by AbreConexao.
            oArquivo.InsereRegistro(registro.Matricula, registro.Data, registro.Hora, registro.TipoRegistro = TiposRegistroAcesso.Saida, CType(registro.EquipamentoCodigo, Integer), CType(registro.Funcao, Byte), False, registro.Negado, registro.Confirmado, TiposPerifericos.NaoInformado)
            ListaOff.Add(registro)
        End If

        'Indica ciclo completado.
        datahoracoletaoff = DateTime.Now

        registro = Nothing

    End Sub
    ''' <summary>
    ''' Adds each reply byte onto rtc as received, skipping index 8. Days, months and years are
    ''' reduced by one because MinValue already starts at day 1, month 1, year 1. Setting ok_simples
    ''' last lets SolicitaRTC copy a filled value.
    ''' </summary>
    Private Sub TrataRTC(ByVal buffer As Byte())
        rtc = rtc.AddSeconds(buffer(5))
        rtc = rtc.AddMinutes(buffer(6))
        rtc = rtc.AddHours(buffer(7))
        rtc = rtc.AddDays(buffer(9) - 1)
        rtc = rtc.AddMonths(buffer(10) - 1)
        rtc = rtc.AddYears(buffer(11) + 2000 - 1)
        ok_simples = True
    End Sub
    ''' <summary>
    ''' The card is four bytes shown as eight hexadecimal characters. It counts as reader 1 when
    ''' byte 9 is 1 and reader 2 for any other value. The configuration is parsed again for every
    ''' record, so an empty Config gives Entrada for both readers and Saida False.
    ''' </summary>
    Private Sub TrataRegistroOn(ByVal buffer As Byte())
        Dim cartao As New System.Text.StringBuilder
        Dim tipo_reg As Boolean
        Dim config As Configs
        cartao.Append(Hex2Digitos(buffer(5)))
        cartao.Append(Hex2Digitos(buffer(6)))
        cartao.Append(Hex2Digitos(buffer(7)))
        cartao.Append(Hex2Digitos(buffer(8)))

        'O sentido é definido na configuração
        config = StringToConfigs(EquipamentoComunicando.Config)
        If buffer(9) = 1 Then
            'Leitora 1
            tipo_reg = config.SentidoLeitora1 = Sentido.Saida
        Else
            'Leitora 2
            tipo_reg = config.SentidoLeitora2 = Sentido.Saida
        End If

        ' Handlers run on the receive thread, and no other packet is processed until they return.
        RaiseEvent RegistroOn(cartao.ToString, EquipamentoID, tipo_reg)
    End Sub
    ''' <summary>
    ''' Bits 0 and 1 are read directly and bits 2 to 7 inverted. Example: &amp;H05 gives in_3 True,
    ''' in_4 False, in_exp_1 False and in_exp_2 to in_exp_6 True.
    ''' </summary>
    Private Sub TrataInputs(ByVal b As Byte)
        in_3 = ((b And BIT0) = BIT0)
        in_4 = ((b And BIT1) = BIT1)
        in_exp_1 = Not (((b And BIT2) = BIT2))
        in_exp_2 = Not (((b And BIT3) = BIT3))
        in_exp_3 = Not (((b And BIT4) = BIT4))
        in_exp_4 = Not (((b And BIT5) = BIT5))
        in_exp_5 = Not (((b And BIT6) = BIT6))
        in_exp_6 = Not (((b And BIT7) = BIT7))
        ok_simples = True
    End Sub
    ''' <summary>
    ''' Sets ok_simples after storing the two group bytes, so SolicitaGrupos copies them.
    ''' </summary>
    Private Sub TrataGrupos(ByVal buffer As Byte())
        grupo_inter_travamento = buffer(5)
        grupo_incendio = buffer(6)
        ok_simples = True
    End Sub
    ''' <summary>
    ''' Waits in 100 ms steps until the flag is set or Timeout milliseconds pass. It returns
    ''' silently on timeout and leaves the caller to read the flag, so a reply can add up to about
    ''' 100 ms of delay.
    ''' </summary>
    Private Sub AguardaOK(ByVal Tipo As TipoOK)
        Dim end_time As DateTime = DateTime.Now.AddMilliseconds(Timeout)
        Do While DateTime.Now <= end_time
            Select Case Tipo
                Case TipoOK.Simples
                    If ok_simples Then Exit Sub
                Case TipoOK.Ordenado
                    If ok_ordenado Then Exit Sub
            End Select
            Threading.Thread.Sleep(100)
        Loop
    End Sub
    ''' <summary>
    ''' Formats a byte as two uppercase hexadecimal digits: 5 gives '05', &amp;HAB gives 'AB'. For
    ''' bytes written with decimal digits this reads them back, so &amp;H15 gives '15'.
    ''' </summary>
    Private Function Hex2Digitos(ByVal Numero As Byte) As String
        Dim valor As String
        valor = Convert.ToString(Numero, 16).ToUpper
        If valor.Length = 1 Then valor = "0" & valor
        Return valor
    End Function

#End Region


End Class
