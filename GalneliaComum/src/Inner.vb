' Declares the native entry points of EasyInner.dll, plus one from NImgConv.dll, that the Inner
' class uses to drive its devices. It also holds the Byte return codes those calls report, the
' fields that hold online-communication state, and the events through which results leave the
' class. Most device calls take the device number as the Integer Inner argument and return a Byte
' status that is compared with the RET_ constants. Many setters take no device number at all and
' sit beside Enviar declarations that take only that number. Because Inner is partial, the fields
' and Declares here are shared with every other part of the class.
Imports Galnelia.Comum.Equipamentos
Imports Galnelia.Comum.Globalizacao.Traducao

Partial Public Class Inner
    Implements IEquipamentoOffline

    ''' <summary>
    ''' Public, so code outside the class can read or set it directly; as a Boolean it starts False
    ''' for each new Inner instance.
    ''' </summary>
    Public ComunicandoOffineDuranteOnline As Boolean
    ''' <summary>
    ''' Starts as Nothing for each instance and stays so until some code assigns it, so any member
    ''' access on it before then throws NullReferenceException.
    ''' </summary>
    Private mSessao As Sessao

#Region " Variaveis para comunicação OFFLINE "

#End Region

#Region " Variaveis para comunicação ONLINE "

    ' Constantes do programa
    Private Const TIME_OUT As Integer = 20

    ' Variaveis utilizadas durante a comunicacao com os equipamentos
    Dim total_horarios, total_pessoas As Integer

    ' Variaveis de acordo com o equipamento
    Const LIMITE_HORARIOS As Integer = 100

    ' Variaveis usadas na comunicacao ONLINE
    Private variaveis_on() As VariaveisOnline
    ''' <summary>
    ''' Both this array and variaveis_on are declared without a size, so each stays Nothing until it
    ''' is sized with ReDim or New. Indexing either one before that throws, and its length comes
    ''' only from that allocation.
    ''' </summary>
    Private lstESTADOS() As EstadoOnline

#End Region

    ' Derivação de versão da DLL
    Const VERSAO_DLL As Integer = 20

    ' Número de tentativas
    Dim nTENTATIVAS As Integer

    ' Constantes de retorno das funçoes das DLLs
    Private Const RET_COMANDO_OK As Byte = 0
    ''' <summary>
    ''' The native functions below return these values as a Byte, and named constants keep the
    ''' comparisons readable. The values run 0 to 6, then 8 and 9; no constant equals 7, so a
    ''' returned 7 matches none of these names and falls through any Select Case built only from
    ''' them.
    ''' </summary>
    Private Const RET_COMANDO_ERRO As Byte = 1
    Private Const RET_PORTA_NAOABERTA As Byte = 2
    Private Const RET_PORTA_JAABERTA As Byte = 3
    ''' <summary>
    ''' These codes arrive as ordinary return values. They differ from the DllNotFoundException that
    ''' .NET throws at the first call if EasyInner.dll itself cannot be loaded.
    ''' </summary>
    Private Const RET_DLL_INNER2K_NAO_ENCONTRADA As Byte = 4
    Private Const RET_DLL_INNERTCP_NAO_ENCONTRADA As Byte = 5
    Private Const RET_DLL_INNERTCP2_NAO_ENCONTRADA As Byte = 6
    Private Const RET_ERRO_GPF As Byte = 8
    Private Const RET_TIPO_CONEXAO_INVALIDA As Byte = 9

#Region " Metodos Publicos do Inner DLL "

    ''' <summary>
    ''' A Declare without Ansi, Unicode or Auto uses ANSI marshaling, so every String parameter in
    ''' these declarations reaches the native side as an ANSI, null-terminated string. The library
    ''' is located and bound the first time any of these functions is called, not when the class
    ''' loads.
    ''' </summary>
    Private Declare Function DefinirTipoConexao Lib "EasyInner.dll" (ByVal Tipo As Byte) As Byte

    ''' <summary>
    ''' The port is an Integer and the result is a status Byte. FecharPortaComunicacao just below is
    ''' a Sub, so closing reports no result and its outcome cannot be checked from here.
    ''' </summary>
    Private Declare Function AbrirPortaComunicacao Lib "EasyInner.dll" (ByVal Porta As Integer) As Byte
    Private Declare Sub FecharPortaComunicacao Lib "EasyInner.dll" ()

    ''' <summary>
    ''' Takes only the pattern byte and no device number, so it cannot address a particular device
    ''' by itself.
    ''' </summary>
    Private Declare Function DefinirPadraoCartao Lib "EasyInner.dll" (ByVal Padrao As Byte) As Byte
    ''' <summary>
    ''' Every declaration from here to LevantarParaOnLine has the same shape: only the Integer
    ''' device number goes in and a status Byte comes out, so they differ only in the entry point
    ''' they bind to.
    ''' </summary>
    Private Declare Function AcionarRele1 Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function AcionarRele2 Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function EnviarComandoAcessoNegado Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ManterRele1Acionado Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ManterRele2Acionado Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function DesabilitarRele1 Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function DesabilitarRele2 Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function AcionarBipCurto Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function AcionarBipLongo Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function Ping Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function PingOnLine Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ResetarModoOnLine Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte

    Private Declare Function LigarBackLite Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function DesligarBackLite Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function LigarBipIntermitente Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function DesligarBipIntermitente Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function LiberarCatracaEntrada Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function LiberarCatracaSaida Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function LiberarCatracaEntradaInvertida Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function LiberarCatracaSaidaInvertida Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function LiberarCatracaDoisSentidos Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function DevolverCartao Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function EngolirCartao Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function LevantarParaOnLine Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' These seven reader setters and the two ConfigurarInner calls take no arguments, and the
    ''' setters below them take no device number either. Whatever they set can therefore only reach
    ''' a device through a later call that does take one, such as EnviarConfiguracoes.
    ''' </summary>
    Private Declare Function ConfigurarLeitorProximidadeHIDAbaTrack2 Lib "EasyInner.dll" () As Byte
    Private Declare Function ConfigurarLeitorProximidadeMotorolaAbaTrack2 Lib "EasyInner.dll" () As Byte
    Private Declare Function ConfigurarLeitorProximidadeWiegand Lib "EasyInner.dll" () As Byte
    Private Declare Function ConfigurarLeitorProximidadeSmartCard Lib "EasyInner.dll" () As Byte
    Private Declare Function ConfigurarLeitorProximidadeAcura Lib "EasyInner.dll" () As Byte
    Private Declare Function ConfigurarLeitorProximidadeWiegandFacilityCode Lib "EasyInner.dll" () As Byte
    Private Declare Function ConfigurarLeitorProximidadeSmartCardAcura Lib "EasyInner.dll" () As Byte
    Private Declare Function ConfigurarInnerOffLine Lib "EasyInner.dll" () As Byte
    Private Declare Function ConfigurarInnerOnLine Lib "EasyInner.dll" () As Byte
    ''' <summary>
    ''' The two Byte flags are passed positionally with the same type, so swapping Habilita and
    ''' Ecoar would compile without complaint.
    ''' </summary>
    Private Declare Function HabilitarTeclado Lib "EasyInner.dll" (ByVal Habilita As Byte, ByVal Ecoar As Byte) As Byte
    ''' <summary>
    ''' Tempo is a Byte, so any duration must fit 0–255. A caller that converts an Integer such as
    ''' 300 with CByte gets an OverflowException before the native call is ever made.
    ''' </summary>
    Private Declare Function ConfigurarAcionamento1 Lib "EasyInner.dll" (ByVal Funcao As Byte, ByVal Tempo As Byte) As Byte
    Private Declare Function ConfigurarAcionamento2 Lib "EasyInner.dll" (ByVal Funcao As Byte, ByVal Tempo As Byte) As Byte
    Private Declare Function ConfigurarTipoLeitor Lib "EasyInner.dll" (ByVal Tipo As Byte) As Byte
    Private Declare Function ConfigurarLeitor1 Lib "EasyInner.dll" (ByVal Operacao As Byte) As Byte
    Private Declare Function ConfigurarLeitor2 Lib "EasyInner.dll" (ByVal Operacao As Byte) As Byte
    ''' <summary>
    ''' Unlike the neighbouring setters, this one takes an Integer, so the company code is not
    ''' limited to the 0–255 range of a Byte.
    ''' </summary>
    Private Declare Function DefinirCodigoEmpresa Lib "EasyInner.dll" (ByVal Codigo As Integer) As Byte
    Private Declare Function DefinirNivelAcesso Lib "EasyInner.dll" (ByVal Nivel As Byte) As Byte
    Private Declare Function UtilizarSenhaAcesso Lib "EasyInner.dll" (ByVal Utiliza As Byte) As Byte
    Private Declare Function DefinirTipoListaAcesso Lib "EasyInner.dll" (ByVal Tipo As Byte) As Byte
    Private Declare Function DefinirQuantidadeDigitosCartao Lib "EasyInner.dll" (ByVal Quantidade As Byte) As Byte
    Private Declare Function AvisarQuandoMemoriaCheia Lib "EasyInner.dll" (ByVal Avisa As Byte) As Byte
    Private Declare Function DefinirPorcentagemRevista Lib "EasyInner.dll" (ByVal Porcentagem As Byte) As Byte
    Private Declare Function RegistrarAcessoNegado Lib "EasyInner.dll" (ByVal TipoRegistro As Byte) As Byte
    Private Declare Function CartaoMasterLiberaAcesso Lib "EasyInner.dll" (ByVal Libera As Byte) As Byte
    Private Declare Function DefinirLogicaRele Lib "EasyInner.dll" (ByVal Logica As Byte) As Byte
    Private Declare Function DesabilitarBloqueioCatracaMicroSwitch Lib "EasyInner.dll" (ByVal Desabilita As Byte) As Byte
    Private Declare Function DefinirFuncaoDefaultLeitoresProximidade Lib "EasyInner.dll" (ByVal Funcao As Byte) As Byte
    ''' <summary>
    ''' The only setter in this block that takes a String; the card number is sent as ANSI text.
    ''' </summary>
    Private Declare Function DefinirNumeroCartaoMaster Lib "EasyInner.dll" (ByVal Master As String) As Byte
    Private Declare Function DefinirFormasPictogramasMillenium Lib "EasyInner.dll" (ByVal Forma As Byte) As Byte
    Private Declare Function DesabilitarBipCatraca Lib "EasyInner.dll" (ByVal Desabilita As Byte) As Byte
    ''' <summary>
    ''' Three positional Bytes for sensor, event and time. Each must fit 0–255, and mixing up their
    ''' order is not caught by the compiler.
    ''' </summary>
    Private Declare Function DefinirEventoSensor Lib "EasyInner.dll" (ByVal Sensor As Byte, ByVal Evento As Byte, ByVal Tempo As Byte) As Byte
    Private Declare Function PermitirCadastroInnerBioVerid Lib "EasyInner.dll" (ByVal Permite As Byte) As Byte
    Private Declare Function ReceberDataHoraDadosOnLine Lib "EasyInner.dll" (ByVal Recebe As Byte) As Byte
    Private Declare Function InserirQuantidadeDigitoVariavel Lib "EasyInner.dll" (ByVal Digito As Byte) As Byte
    ''' <summary>
    ''' Two flags for enabling the second reader and showing a message, both Bytes passed by value.
    ''' </summary>
    Private Declare Function ConfigurarWiegandDoisLeitores Lib "EasyInner.dll" (ByVal Habilita As Byte, ByVal ExibirMensagem As Byte) As Byte
    Private Declare Function DefinirFuncaoDefaultSensorBiometria Lib "EasyInner.dll" (ByVal Funcao As Byte) As Byte

    ' Metodos de obtencao de informacoes armazenadas no INNER
    Private Declare Function EnviarConfiguracoes Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' Ano is a Byte like the other five parts, so a four-digit year exceeds its 0–255 range and
    ''' has to be reduced before it is passed.
    ''' </summary>
    Private Declare Function EnviarRelogio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Dia As Byte, ByVal Mes As Byte, ByVal Ano As Byte, ByVal Hora As Byte, ByVal Minuto As Byte, ByVal Segundo As Byte) As Byte
    ''' <summary>
    ''' The six date and time parts come back through ByRef arguments, which the DLL writes into the
    ''' caller's variables. Ano has the same 0–255 limit, so a full year has to be rebuilt from it
    ''' by the caller.
    ''' </summary>
    Private Declare Function ReceberRelogio Lib "EasyInner.dll" (ByVal Inner As Integer, ByRef Dia As Byte, ByRef Mes As Byte, ByRef Ano As Byte, ByRef Hora As Byte, ByRef Minuto As Byte, ByRef Segundo As Byte) As Byte
    ''' <summary>
    ''' Ten Byte parameters after the device number, five for the start and five for the end, all of
    ''' the same type. Passing them out of order compiles and runs silently.
    ''' </summary>
    Private Declare Function EnviarHorarioVerao Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal DiaInicio As Byte, ByVal MesInicio As Byte, ByVal AnoInicio As Byte, ByVal HoraInicio As Byte,
                                                                     ByVal MinutoInicio As Byte, ByVal DiaFim As Byte, ByVal MesFim As Byte, ByVal AnoFim As Byte,
                                                                     ByVal HoraFim As Byte, ByVal MinutoFim As Byte) As Byte

    ''' <summary>
    ''' Access schedules use three declarations: ApagarHorariosAcesso takes the device,
    ''' InserirHorarioAcesso takes only schedule data, and EnviarHorariosAcesso takes the device
    ''' again.
    ''' </summary>
    Private Declare Function ApagarHorariosAcesso Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' Horario is a Byte, so schedule numbers must fit 0–255; LIMITE_HORARIOS at 100 stays within
    ''' that range.
    ''' </summary>
    Private Declare Function InserirHorarioAcesso Lib "EasyInner.dll" (ByVal Horario As Byte, ByVal DiaSemana As Byte, ByVal FaixaDia As Byte, ByVal Hora As Byte, ByVal Minuto As Byte) As Byte
    Private Declare Function EnviarHorariosAcesso Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ApagarListaAcesso Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' Takes a card number as ANSI text and a schedule Byte but no device number, so it pairs with
    ''' EnviarListaAcesso, which takes only the device.
    ''' </summary>
    Private Declare Function InserirUsuarioListaAcesso Lib "EasyInner.dll" (ByVal Cartao As String, ByVal Horario As Byte) As Byte

    Private Declare Function EnviarListaAcesso Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' The online message calls take a device number, and the message is ANSI text. The temporary
    ''' variant adds a Tempo Byte limited to 0–255.
    ''' </summary>
    Private Declare Function EnviarMensagemPadraoOnLine Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal ExibirData As Byte, ByVal Mensagem As String) As Byte
    Private Declare Function EnviarMensagemTemporariaOnLine Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal ExibirData As Byte, ByVal Mensagem As String, ByVal Tempo As Byte) As Byte
    ''' <summary>
    ''' These offline message setters take no device number. EnviarMensagensOffLine and
    ''' ApagarMensagensOffLine below are the related calls that do take one.
    ''' </summary>
    Private Declare Function DefinirMensagemEntradaOffLine Lib "EasyInner.dll" (ByVal ExibirData As Byte, ByVal Mensagem As String) As Byte
    Private Declare Function DefinirMensagemSaidaOffLine Lib "EasyInner.dll" (ByVal ExibirData As Byte, ByVal Mensagem As String) As Byte
    Private Declare Function DefinirMensagemPadraoOffLine Lib "EasyInner.dll" (ByVal ExibirData As Byte, ByVal Mensagem As String) As Byte
    Private Declare Function DefinirMensagemFuncaoOffLine Lib "EasyInner.dll" (ByVal Mensagem As String, ByVal Funcao As Byte, ByVal Habilitada As Byte) As Byte
    ''' <summary>
    ''' Unlike the other offline message declarations around it, this one takes a device number
    ''' directly.
    ''' </summary>
    Private Declare Function HabilitarScoreMensagemOffLine Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Tipo As Byte, ByVal Habilitar As Byte) As Byte

    Private Declare Function EnviarMensagensOffLine Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ApagarMensagensOffLine Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ApagarHorariosSirene Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' Nine positional Bytes: hour, minute, then one flag per weekday, with Sunday and holidays
    ''' sharing a single flag. All of them share one type, so a misplaced day compiles unnoticed.
    ''' </summary>
    Private Declare Function InserirHorarioSirene Lib "EasyInner.dll" (ByVal Hora As Byte, ByVal Minuto As Byte, ByVal Segunda As Byte, ByVal Terca As Byte, ByVal Quarta As Byte, ByVal Quinta As Byte, ByVal Sexta As Byte, ByVal Sabado As Byte, ByVal DomingoFeriado As Byte) As Byte
    Private Declare Function EnviarHorariosSirene Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' Cartao is a StringBuilder, which the native side writes into, so its capacity must be large
    ''' enough before the call. The date parts return ByRef, and this signature has Minuto but no
    ''' Segundo.
    ''' </summary>
    Private Declare Function ColetarBilhete Lib "EasyInner.dll" (ByVal Inner As Integer, ByRef Tipo As Byte, ByRef Dia As Byte, ByRef Mes As Byte, ByRef Ano As Byte, ByRef Hora As Byte, _
                                                                 ByRef Minuto As Byte, ByVal Cartao As System.Text.StringBuilder) As Byte

    ''' <summary>
    ''' Five Byte settings for digits, echo, entry form, time and cursor position are sent together
    ''' with the device number in a single call.
    ''' </summary>
    Private Declare Function EnviarFormasEntradasOnLine Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal QtdeDigitosTeclado As Byte, ByVal EcoTeclado As Byte, ByVal FormaEntrada As Byte, ByVal TempoTeclado As Byte, ByVal PosicaoCursorTeclado As Byte) As Byte
    ''' <summary>
    ''' Origem, Complemento and the date down to Segundo come back ByRef, and the card arrives in a
    ''' StringBuilder whose capacity the caller must set beforehand.
    ''' </summary>
    Private Declare Function ReceberDadosOnLine Lib "EasyInner.dll" (ByVal Inner As Integer, ByRef Origem As Byte, ByRef Complemento As Byte, ByVal Cartao As System.Text.StringBuilder, ByRef Dia As Byte, ByRef Mes As Byte, ByRef Ano As Byte, ByRef Hora As Byte, ByRef Minuto As Byte, ByRef Segundo As Byte) As Byte
    ''' <summary>
    ''' Three sensor statuses return through ByRef Bytes in a single call.
    ''' </summary>
    Private Declare Function LerSensoresInner Lib "EasyInner.dll" (ByVal Inner As Integer, ByRef StatusSensor1 As Byte, ByRef StatusSensor2 As Byte, ByRef StatusSensor3 As Byte) As Byte
    ''' <summary>
    ''' This and EnviarMensagemImpressoraFF have identical signatures and differ only in their entry
    ''' point name.
    ''' </summary>
    Private Declare Function EnviarMensagemImpressora00 Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Mensagem As String) As Byte
    Private Declare Function EnviarMensagemImpressoraFF Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Mensagem As String) As Byte

    ' Modo OnLine/Offline
    Private Declare Function HabilitarMudancaOnLineOffLine Lib "EasyInner.dll" (ByVal Habilita As Byte, ByVal Tempo As Byte) As Byte
    ''' <summary>
    ''' The biometric variant below replaces the Catraca flag with separate Verificacao and
    ''' identificacao flags; neither version takes a device number.
    ''' </summary>
    Private Declare Function DefinirEntradasMudancaOffLine Lib "EasyInner.dll" (ByVal Teclado As Byte, ByVal Leitor1 As Byte, ByVal Leitor2 As Byte,
                                                                                ByVal Catraca As Byte) As Byte
    Private Declare Function DefinirEntradasMudancaOffLineComBiometria Lib "EasyInner.dll" (ByVal Teclado As Byte, ByVal Leitor1 As Byte,
                                                                                            ByVal Leitor2 As Byte, ByVal Verificacao As Byte,
                                                                                            ByVal identificacao As Byte) As Byte

    ''' <summary>
    ''' The online and offline default message setters share one signature, ExibirData then ANSI
    ''' text, so calling the wrong one still compiles.
    ''' </summary>
    Private Declare Function DefinirMensagemPadraoMudancaOffLine Lib "EasyInner.dll" (ByVal ExibirData As Byte, ByVal Mensagem As String) As Byte
    Private Declare Function DefinirMensagemPadraoMudancaOnLine Lib "EasyInner.dll" (ByVal ExibirData As Byte, ByVal Mensagem As String) As Byte
    Private Declare Function DefinirEntradasMudancaOnLine Lib "EasyInner.dll" (ByVal Entrada As Byte) As Byte
    Private Declare Function DefinirConfiguracaoTecladoOnLine Lib "EasyInner.dll" (ByVal Digitos As Byte, ByVal EcoDisplay As Byte, ByVal Tempo As Byte, ByVal PosicaoCursor As Byte) As Byte
    ''' <summary>
    ''' Takes only the device number, matching the pattern of setters without a device followed by a
    ''' single Enviar call.
    ''' </summary>
    Private Declare Function EnviarConfiguracoesMudancaAutomaticaOnLineOffLine Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte

    ' Scores
    Private Declare Function HabilitarScoreFuncoes Lib "EasyInner.dll" (ByVal Funcao As Byte, ByVal Score As Byte) As Byte
    ''' <summary>
    ''' Six positional Bytes follow the function number. EnviarConfiguracoesFuncoes below is the
    ''' member of this group that takes a device.
    ''' </summary>
    Private Declare Function DefinirConfiguracoesFuncoes Lib "EasyInner.dll" (ByVal Funcao As Byte, ByVal Catraca As Byte, ByVal Rele1 As Byte, ByVal Rele2 As Byte, ByVal Lista As Byte, ByVal Biometria As Byte) As Byte
    Private Declare Function EnviarConfiguracoesFuncoes Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte

    ' Biometria
    Private Declare Function SolicitarModeloBio Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' Modelo comes back as a ByRef Integer rather than a Byte. The OnLine Byte is passed by value
    ''' alongside the device number.
    ''' </summary>
    Private Declare Function ReceberModeloBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte, ByRef Modelo As Integer) As Byte
    Private Declare Function SolicitarVersaoBio Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' The two version parts return as separate ByRef Integers, high and low.
    ''' </summary>
    Private Declare Function ReceberVersaoBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte, ByRef VersaoAlta As Integer, ByRef VersaoBaixa As Integer) As Byte
    Private Declare Function SolicitarQuantidadeUsuariosBio Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ReceberQuantidadeUsuariosBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte, ByRef Quantidade As Integer) As Byte
    ''' <summary>
    ''' A Sub, so starting the list collection reports no status.
    ''' </summary>
    Private Declare Sub InicializarColetaListaUsuariosBio Lib "EasyInner.dll" ()
    Private Declare Function SolicitarListaUsuariosBio Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ReceberPacoteListaUsuariosBio Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' The user text is written into a StringBuilder, whose capacity the caller must set before the
    ''' call.
    ''' </summary>
    Private Declare Function ReceberUsuarioLista Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Usuario As System.Text.StringBuilder) As Byte
    ''' <summary>
    ''' TemProximoUsuario and TemProximoPacote take no device number and return an Integer rather
    ''' than a Byte status.
    ''' </summary>
    Private Declare Function TemProximoUsuario Lib "EasyInner.dll" () As Integer
    Private Declare Function TemProximoPacote Lib "EasyInner.dll" () As Integer
    ''' <summary>
    ''' A Sub taking an Integer; it reports no result.
    ''' </summary>
    Private Declare Sub SetarBioLight Lib "EasyInner.dll" (ByVal Light As Integer)

    Private Declare Function SolicitarUsuarioCadastradoBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Usuario As String) As Byte
    ''' <summary>
    ''' The Byte array is marshaled as a pointer to its elements, so it must already be allocated
    ''' before the call. Because Byte is blittable, the array is pinned and native writes show up in
    ''' the caller's array.
    ''' </summary>
    Private Declare Function ReceberUsuarioCadastradoBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte, ByVal Template As Byte()) As Byte
    ''' <summary>
    ''' Deletion also comes as a pair: this call takes the user text, and UsuarioFoiExcluido takes
    ''' the device with an OnLine Byte.
    ''' </summary>
    Private Declare Function SolicitarExclusaoUsuario Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Usuario As String) As Byte
    Private Declare Function UsuarioFoiExcluido Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte) As Byte

    ''' <summary>
    ''' From here to ResultadoComparacaoDigitalLeitor, each action call is declared beside a
    ''' Resultado or FoiEnviado call taking the device and an OnLine Byte.
    ''' </summary>
    Private Declare Function InserirUsuarioLeitorBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Tipo As Byte, ByVal Usuario As String) As Byte
    Private Declare Function ResultadoInsercaoUsuarioLeitorBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte) As Byte
    Private Declare Function FazerVerificacaoBiometricaBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Usuario As String) As Byte
    Private Declare Function ResultadoVerificacaoBiometrica Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte) As Byte
    Private Declare Function FazerIdentificacaoBiometricaBio Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ResultadoIdentificacaoBiometrica Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte, ByVal Usuario As String) As Byte
    Private Declare Function SolicitarTemplateLeitor Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ReceberTemplateLeitor Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte, ByVal Template As String) As Byte
    Private Declare Function ConfigurarBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal HabilitaIdentificacao As Byte, ByVal HabilitaVerificacao As Byte) As Byte
    Private Declare Function ResultadoConfiguracaoBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte) As Byte
    ''' <summary>
    ''' The template goes out as a Byte array passed by pointer, the same marshaling as
    ''' ReceberUsuarioCadastradoBio.
    ''' </summary>
    Private Declare Function EnviarUsuarioBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Template As Byte()) As Byte
    Private Declare Function UsuarioFoiEnviado Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte) As Byte
    ''' <summary>
    ''' Here the template is ANSI text rather than a Byte array, unlike EnviarUsuarioBio above.
    ''' </summary>
    Private Declare Function CompararDigitalLeitor Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Template As String) As Byte
    Private Declare Function ResultadoComparacaoDigitalLeitor Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte) As Byte

    ''' <summary>
    ''' Takes a card but no device; EnviarListaUsuariosSemDigitalBio below takes only the device.
    ''' </summary>
    Private Declare Function IncluirUsuarioSemDigitalBio Lib "EasyInner.dll" (ByVal Cartao As String) As Byte
    Private Declare Function EnviarListaUsuariosSemDigitalBio Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte

    ' Metodos do INNER Bio Verid
    Private Declare Function EnviarStringInicializacaoModem Lib "EasyInner.dll" (ByVal Str As String) As Integer
    ''' <summary>
    ''' The modem calls return Integer rather than Byte, so their results are not of the same type
    ''' as the RET_ constants.
    ''' </summary>
    Private Declare Function LerByteModem Lib "EasyInner.dll" () As Integer
    ''' <summary>
    ''' Port, initialisation string, Tom flag, telephone and device number are all passed by value
    ''' in that order.
    ''' </summary>
    Private Declare Function ConectarModem Lib "EasyInner.dll" (ByVal Porta As Integer, ByVal Str As String, ByVal Tom As Integer, ByVal Telefone As String, ByVal Inner As Integer) As Integer
    ''' <summary>
    ''' Linha and the three version Bytes return ByRef, while Variacao returns as a ByRef Integer.
    ''' </summary>
    Private Declare Function ReceberVersaoFirmware Lib "EasyInner.dll" (ByVal Inner As Integer, ByRef Linha As Byte, ByRef Variacao As Integer, ByRef VersaoAlta As Byte, ByRef VersaoBaixa As Byte,
                                                                        ByRef VersaoSufixo As Byte) As Byte
    Private Declare Function SetarInnerOld Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Old As Integer)
    ''' <summary>
    ''' These five ConfigurarAjustes and filter calls each take the device number. EnviarAjustesBio
    ''' and ResultadoEnvioAjustesBio follow them as a separate send-and-result pair.
    ''' </summary>
    Private Declare Function ConfigurarAjustesSensibilidadeBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Ganho As Byte, ByVal Brilho As Byte, ByVal Contraste As Byte) As Byte
    Private Declare Function ConfigurarAjustesQualidadeBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Registro As Byte, ByVal Verificacao As Byte) As Byte
    Private Declare Function ConfigurarAjustesSegurancaBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Identificacao As Byte, ByVal Verificacao As Byte) As Byte
    Private Declare Function ConfigurarCapturaAdaptativaBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Capturar As Byte, ByVal Total As Byte, ByVal Tempo As Byte) As Byte
    Private Declare Function ConfigurarFiltroBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Habilitar As Byte) As Byte
    Private Declare Function EnviarAjustesBio Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ResultadoEnvioAjustesBio Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal OnLine As Byte) As Byte
    ''' <summary>
    ''' The Verid Resultado calls take only the device number, without the OnLine Byte that the Bio
    ''' Resultado calls above require.
    ''' </summary>
    Private Declare Function IncluirUsuarioVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Template As String) As Byte
    Private Declare Function ResultadoInclusaoUsuarioVerid Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function CompararTemplateVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Template As String) As Byte
    Private Declare Function ResultadoComparacaoTemplateVerid Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function CriarUsuarioLeitorVerid Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ResultadoInclusaoUsuarioLeitorVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Template As String) As Byte
    Private Declare Function SolicitarTotalUsuariosVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Modo As Byte) As Byte
    ''' <summary>
    ''' The total returns as a ByRef Integer, not a Byte, so it is not capped at 255.
    ''' </summary>
    Private Declare Function ReceberTotalUsuariosVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByRef Total As Integer) As Byte
    Private Declare Function LocalizarPrimeiroUsuarioVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Modo As Byte) As Byte
    Private Declare Function LocalizarProximoUsuarioVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Modo As Byte) As Byte
    ''' <summary>
    ''' The Digitos Byte and the card text are passed by value together with a Modo Byte.
    ''' </summary>
    Private Declare Function LocalizarUsuarioVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Modo As Byte, ByVal Digitos As Byte, ByVal Cartao As String) As Byte
    Private Declare Function ReceberUsuarioVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Modo As Byte, ByRef Digitos As Byte, ByVal Template As String, ByVal Cartao As String) As Byte
    Private Declare Function ApagarUsuarioVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Cartao As String) As Byte
    Private Declare Function ResultadoExclusaoUsuarioVerid Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function ApagarTodosUsuariosVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal SenhaAdm As String) As Byte
    Private Declare Function ResultadoExclusaoTodosUsuariosVerid Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    Private Declare Function CompararPINVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Cartao As String) As Byte
    Private Declare Function ResultadoComparacaoPINVerid Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte
    ''' <summary>
    ''' Three Byte flags for sending, receiving and broadcast, followed by the
    ''' ResultadoConfiguracaoRedeVerid pair below.
    ''' </summary>
    Private Declare Function ConfigurarRedeVerid Lib "EasyInner.dll" (ByVal Inner As Integer, ByVal Envia As Byte, ByVal Recebe As Byte, ByVal BroadCast As Byte) As Byte
    Private Declare Function ResultadoConfiguracaoRedeVerid Lib "EasyInner.dll" (ByVal Inner As Integer) As Byte

    ''' <summary>
    ''' Binds to NImgConv.dll rather than EasyInner.dll, so that library is located only on the
    ''' first call to this function. Both buffers are passed as pointers to pre-allocated arrays,
    ''' the output length returns through nJpgBufLen, and the UInteger result is not one of the RET_
    ''' codes.
    ''' </summary>
    Private Declare Function NBioAPI_ImgConvRawToJpgBuf Lib "NImgConv.dll" (ByVal lpRawBuffer() As Byte, ByVal nWidth As UInteger, ByVal nHeight As UInteger, ByVal nQuality As Integer, ByVal lpJpgBuffer() As Byte, ByRef nJpgBufLen As Integer) As UInteger

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Implements the interface event, so handlers attached through an IEquipamentoOffline
    ''' reference are raised by the same RaiseEvent.
    ''' </summary>
    Public Event Mensagem As IEquipamentoOffline.MensagemEventHandler Implements IEquipamentoOffline.Mensagem
    ''' <summary>
    ''' RaiseEvent with no attached handler does nothing, so raising these events needs no prior
    ''' check for subscribers.
    ''' </summary>
    Public Event ReceberRegistrosOff As ReceberRegistrosOffEventHandler

    ' Mudou estado (Online)
    Public Event MudouEstado As MudouEstadoEventHandler
    ''' <summary>
    ''' A plain event like its neighbours, typed by its own delegate, so its handler signature is
    ''' fixed by SalvarLogEventHandler.
    ''' </summary>
    Public Event SalvarLog As SalvarLogEventHandler

    ' Recebeu dados Online
    Public Event RegistroOnline As RegistroOnlineEventHandler

#End Region

End Class
