' Drives access-control devices through the XPnetm and FXPBasic native calls, in an offline mode
' and an online mode. Offline operations share one pattern: Conecta opens the channel and records
' it in UltimoCanalAberto, the method exchanges files or messages on that channel, and Desconecta
' or a Finally block closes it. Online mode keeps six parallel lists indexed by the position
' AdicionaEquipamento gives each device. IniciarOnline assigns channels and starts a Pooling
' thread per device; that thread reconnects lost links, answers PING messages and raises access,
' turn and collection events. Device settings travel as a backslash-separated string, decoded by
' RetornaConfig and encoded by RetornaStringConfig.
Imports System.Threading
Imports System.Text
Partial Public Class TrixXTM
    Implements IEquipamentoOffline

  ''' <summary>
  ''' Payload of the Girou event, built by Pooling from a GIROU message. Matricula is the last
  ''' number seen in an access message on any device, not a value carried by the GIROU message
  ''' itself.
  ''' </summary>
  Public Structure stDadosGiro
    Public Matricula As String
    Public id_Equip As Integer
    Public Equipamento_codigo As String
    Public DataHora As Date
    Public Sentido As Char
  End Structure

  ''' <summary>
  ''' Payload of RegistroOnline, filled by Pooling from one access message. Pooling never sets
  ''' Sentido, Msg1 or Msg2, so handlers see their default values.
  ''' </summary>
  Public Structure stDadosAcesso
    Public Matricula As String
    Public DataHora As Date
    Public EhSaida As Boolean
    Public Equipamento_id As Integer
    Public Equipamento_codigo As String
    Public Sentido As Sentido
    Public Msg1 As String
    Public Msg2 As String
    Public Periferico As TiposPerifericos
  End Structure

  ''' <summary>
  ''' Decoded form of an equipment's Config string. RetornaConfig and RetornaStringConfig map each
  ''' member to a fixed position, so adding or reordering a member means changing both methods at
  ''' the same position.
  ''' </summary>
  Public Structure stuConfiguracoes
    Public MsgPadrao As String
    Public SenhaTecnica As String
    Public Teclado As Integer
    Public TipoLeitor2 As Integer
    Public Leitor2 As Integer
    Public Barras As Integer
    Public PadraoBarras As Integer
    Public Magnetico As Integer
    Public PadraoMagnetico As Integer
    Public Modo11 As Boolean
    Public Sensor1 As Integer
    Public Sensor2 As Integer
    Public Rele1 As Integer
    Public Rele2 As Integer
    Public Tempo1 As Double
    Public Tempo2 As Double
    Public ProgramaEnviado As Boolean
    Public PortaTCP As Integer
    Public VersaoFirmware As TipoVersaoFirmware
    Public ControleAcesso As TipoControleAcesso
    Public ConfigsPadraoCatraca As Boolean
    Public DesconectarHabilitaOffline As Boolean
    Public LeitorasNaoVerificamDigitais As Boolean
  End Structure

  ''' <summary>
  ''' Result codes returned by EnviarPrograma. The other operations in this class report through
  ''' stuRESPOSTA_OFFLINE instead.
  ''' </summary>
  Public Enum ResultadoComunicacao As Integer
    Ok
    ErroAbrirPortaComunicacao
    ErroEnviarPrograma
    ErroEstabelecerModoRemoto
    ErroEnviarConfiguracoes
    ErroDesativarModoRemoto
    ErroCriarArquivoConfiguracoes
    ErroConversaoArquivo
    ErroLimparMemoriaColetor
    ErroArquivoNaoEncontrado
    ErroFecharPortaComunicacao
  End Enum

  Public Enum TipoVersaoFirmware As Integer
    V1x
    V2x
  End Enum

  Public Enum TipoControleAcesso As Integer
    ControlarCadastrados
    LivreParaTodos
  End Enum

  ''' <summary>
  ''' Pooling raises this once per transition, not on every poll. FinalizarOnline raises it with
  ''' False for every registered device when it shuts everything down.
  ''' </summary>
  Public Event MudouEstado(ByVal Conectado As Boolean, ByVal EquipId As Integer)
  ''' <summary>
  ''' Raised on a new thread for each access message, so a slow handler never holds the device lock
  ''' that Pooling keeps during an iteration.
  ''' </summary>
  Public Event RegistroOnline(ByVal Dados As stDadosAcesso)
  Public Event Girou(ByVal Dados As stDadosGiro)

  ''' <summary>
  ''' Progress text for the caller, such as how many people, schedules or templates are being sent
  ''' or received.
  ''' </summary>
  Public Event Mensagem As IEquipamentoOffline.MensagemEventHandler Implements IEquipamentoOffline.Mensagem
  ''' <summary>
  ''' Used by EnviarRespostaOnline and Pooling to report failures that have no caller to return them
  ''' to.
  ''' </summary>
  Public Event SalvarLog(ByVal Tipo As TipoPacoteRegistro, ByVal Linha As String)
  ''' <summary>
  ''' Raised on a separate thread after a REGOFF message's punches were collected without error into
  ''' that device's _listaDadosOff list.
  ''' </summary>
  Public Event ColetouOff(ByVal equipamentoId As Integer)

  Public Structure Resposta_Equipamento
    Public Equipamento As Byte
    Public Liberacao As Sentido
    Public Tempo_MSG As Byte
    Public Msg_Linha1 As String
    Public Msg_Linha2 As String
  End Structure

  Public Enum Sentido
    Negado
    Entrada
    Saida
    Ambos
  End Enum

  ''' <summary>
  ''' Conversion mode passed to FXPBasicConvToText when the received punch file is turned into text.
  ''' </summary>
  Private Const TIPO_QUEBRA_LINHA As Integer = 0
  ''' <summary>
  ''' File numbers given to XPnetmTxFile and XPnetmRxFile select which device file a transfer
  ''' targets: 1 punches, 2 people, 3 schedules, 4 configuration, 5 periods, as the calls below pair
  ''' them.
  ''' </summary>
  Private Const NUMERO_ARQUIVO_BATIDAS As Integer = 1
  Private Const ARQUIVO_HORARIOS As Integer = 3
  Private Const ARQUIVO_FUNCIONARIOS As Integer = 2
  Private Const ARQUIVO_PERIODOS As Integer = 5
  Private Const ARQUIVO_CONFIGURACAO As Integer = 4
  ''' <summary>
  ''' Speed and buffer sizes used by every XPnetmOpen call, both in Conecta and in Pooling's
  ''' reconnect branch.
  ''' </summary>
  Private Const VEL_PORTA_COM As Integer = 9600
  Private Const RX_TX_BUFFER As Integer = 1024
  Private Const COM_AUTO_IDENT As Integer = 2
  Private Const NUMERO_TENTATIVAS_ERROS As Integer = 3
  ''' <summary>
  ''' Passed as the interval to XPnetmPollStart and also as the second argument of ComSetAddress.
  ''' </summary>
  Private Const INTERVALO_POOLING As Integer = 10

  ''' <summary>
  ''' Punches collected by RecebeRegistrosOffline when it opens its own connection. Collections
  ''' triggered online by REGOFF go to _listaDadosOff instead.
  ''' </summary>
  Private RegistrosOffline As New List(Of stuDADOSOFFLINE)
  ''' <summary>
  ''' Stop flag for every Pooling loop. IniciarOnline clears it and the parameterless
  ''' FinalizarOnline sets it.
  ''' </summary>
  Private fechar As Boolean = False
  ''' <summary>
  ''' Single field shared by all polling threads. The last access message on any device overwrites
  ''' it, and the next GIROU on any device reports that number.
  ''' </summary>
  Private matriculaAnterior As String
  ''' <summary>
  ''' Registered online devices. An index into this list is the key into the five _lista* lists
  ''' below. AdicionaEquipamento grows all six together and FinalizarOnline clears them together, so
  ''' they must keep the same length and order.
  ''' </summary>
  Private xEQUIPS_ONLINE As New List(Of Equipamentos.stuEQUIPAMENTO)

  ''' <summary>
  ''' Channel per device. It holds -1 until ThreadIniciarOnline assigns a real channel.
  ''' </summary>
  Private _listaCanaisOnline As New List(Of Integer)
  ''' <summary>
  ''' True while a device is being polled. Pooling skips all work for a device whose flag is False.
  ''' </summary>
  Private _listaEstadoPooling As New List(Of Boolean)
  Private _listaThreadPooling As New List(Of Thread)
  ''' <summary>
  ''' One lock object per device. It serialises channel use between that device's Pooling thread and
  ''' FinalizarOnline(id).
  ''' </summary>
  Private _listaLockOnline As New List(Of Object)

  ''' <summary>
  ''' Punches per device collected during online REGOFF handling. RetornaListaDadosOffline(id) reads
  ''' these lists and ApagaListaDadosOffline(id) clears them.
  ''' </summary>
  Private _listaDadosOff As New List(Of List(Of stuDADOSOFFLINE))

  Private minhaSessao As Sessao

  ''' <summary>
  ''' Channel from the latest Conecta, or the online channel when RecebeRegistrosOffline runs with
  ''' NaoConectar. Transfer methods read it right after connecting, so it is one slot shared by
  ''' every caller and thread.
  ''' </summary>
  Private UltimoCanalAberto As Integer = 0
  ''' <summary>
  ''' Window handle passed to XPnetmRemote, TxCmd, TxProg, TxFile, RxFile and TxClock. Calls that
  ''' leave remote mode pass 0 instead.
  ''' </summary>
  Private Hwnd As IntPtr

  ''' <summary>
  ''' Windows-1252 turns command byte arrays into the strings XPnetmTxMsg takes, and device replies
  ''' back into text.
  ''' </summary>
  Private ANSI As Encoding = Encoding.GetEncoding(1252)

  Public WriteOnly Property HandleForm() As IntPtr
    Set(ByVal value As IntPtr)
      Hwnd = value
    End Set
  End Property

  ''' <summary>
  ''' Fails at construction with FileNotFoundException if XPCOM32.DLL is not in CaminhoApp. A
  ''' missing library therefore surfaces here rather than at the first native call.
  ''' </summary>
  Public Sub New(ByVal DLLSessao As Sessao)
    minhaSessao = DLLSessao

    If Not System.IO.File.Exists(minhaSessao.CaminhoApp & "XPCOM32.DLL") Then
      Throw New IO.FileNotFoundException(minhaSessao.TraduzPalavra("Arquivo não encontrado"), minhaSessao.CaminhoApp & "XPCOM32.DLL")
    End If
  End Sub

  ''' <summary>
  ''' Fills every member with a default first, so a string with fewer than 18 backslash parts,
  ''' including an empty one, yields the defaults unchanged. With 18 or more parts, positions 0 and
  ''' 2 to 17 are converted implicitly, and positions 18 to 23 are read only when present.
  ''' ConfigsPadraoCatraca ends True in the all-default case, but a string of 18 to 21 parts sets it
  ''' False. Only position 21 can set it otherwise.
  ''' </summary>
  Public Shared Function RetornaConfig(ByVal Config As String) As stuConfiguracoes
    Dim vet() As String = Config.Split("\")

    RetornaConfig = New stuConfiguracoes
    RetornaConfig.Barras = 1
    RetornaConfig.Leitor2 = 0
    RetornaConfig.Magnetico = 0
    RetornaConfig.Modo11 = False
    RetornaConfig.MsgPadrao = ""
    RetornaConfig.PadraoBarras = 0
    RetornaConfig.PadraoMagnetico = 0
    RetornaConfig.SenhaTecnica = ""
    RetornaConfig.Sensor1 = 0
    RetornaConfig.Sensor2 = 0
    RetornaConfig.Teclado = 1
    RetornaConfig.TipoLeitor2 = 0
    RetornaConfig.Rele1 = 0
    RetornaConfig.Rele2 = 0
    RetornaConfig.Tempo1 = 0
    RetornaConfig.Tempo2 = 0
    RetornaConfig.ProgramaEnviado = False
    RetornaConfig.PortaTCP = 2101
    RetornaConfig.VersaoFirmware = TipoVersaoFirmware.V2x
    RetornaConfig.ControleAcesso = TipoControleAcesso.ControlarCadastrados
    RetornaConfig.ConfigsPadraoCatraca = True
    RetornaConfig.DesconectarHabilitaOffline = False
    RetornaConfig.LeitorasNaoVerificamDigitais = False

    ' Index 1 is never read back. RetornaStringConfig always writes "0" there.
    If vet.Length >= 18 Then
      RetornaConfig.Barras = vet(0)
      RetornaConfig.Leitor2 = vet(2)
      RetornaConfig.Magnetico = vet(3)
      RetornaConfig.Modo11 = vet(4)
      RetornaConfig.MsgPadrao = vet(5)
      RetornaConfig.PadraoBarras = vet(6)
      RetornaConfig.PadraoMagnetico = vet(7)
      RetornaConfig.SenhaTecnica = vet(8)
      RetornaConfig.Sensor1 = vet(9)
      RetornaConfig.Sensor2 = vet(10)
      RetornaConfig.Teclado = vet(11)
      RetornaConfig.TipoLeitor2 = vet(12)
      RetornaConfig.Rele1 = vet(13)
      RetornaConfig.Rele2 = vet(14)
      RetornaConfig.Tempo1 = vet(15)
      RetornaConfig.Tempo2 = vet(16)
      RetornaConfig.ProgramaEnviado = vet(17)

      ' An empty port field keeps the default 2101. An empty firmware field keeps V2x.
      If vet.Length > 18 AndAlso Not String.IsNullOrEmpty(vet(18)) Then
        RetornaConfig.PortaTCP = vet(18)
      End If

      If vet.Length > 19 AndAlso Not String.IsNullOrEmpty(vet(19)) Then
        RetornaConfig.VersaoFirmware = vet(19)
      End If
      If vet.Length > 20 Then
        RetornaConfig.ControleAcesso = vet(20)
      End If
      If vet.Length > 21 Then
        RetornaConfig.ConfigsPadraoCatraca = vet(21)
      Else
        RetornaConfig.ConfigsPadraoCatraca = False
      End If
      If vet.Length > 22 Then
        RetornaConfig.DesconectarHabilitaOffline = vet(22)
      End If
      If vet.Length > 23 Then
        RetornaConfig.LeitorasNaoVerificamDigitais = vet(23)
      End If
    End If

  End Function

  ''' <summary>
  ''' Writes the 24 fields in exactly the positions RetornaConfig reads. The Booleans at positions 4
  ''' and 17 go through CByte, so True becomes "255" and False "0", and both read back correctly.
  ''' Positions 21 to 23 use Boolean.ToString ("True"/"False"). Any integer field passed through
  ''' CByte must lie in 0..255, or CByte throws OverflowException.
  ''' </summary>
  Public Shared Function RetornaStringConfig(ByVal Equip As stuConfiguracoes) As String
    Dim vet(23) As String

    vet(0) = CByte(Equip.Barras).ToString
    vet(1) = "0"
    vet(2) = CByte(Equip.Leitor2).ToString
    vet(3) = CByte(Equip.Magnetico).ToString
    vet(4) = CByte(Equip.Modo11).ToString
    vet(5) = Equip.MsgPadrao
    vet(6) = CByte(Equip.PadraoBarras).ToString
    vet(7) = CByte(Equip.PadraoMagnetico).ToString
    ' Only the password is trimmed when stored. EnviaConfiguracoes pads it back to 16 characters
    ' when building the device file.
    vet(8) = Equip.SenhaTecnica.Trim
    vet(9) = CByte(Equip.Sensor1).ToString
    vet(10) = CByte(Equip.Sensor2).ToString
    vet(11) = CByte(Equip.Teclado).ToString
    vet(12) = CByte(Equip.TipoLeitor2).ToString
    vet(13) = Equip.Rele1.ToString
    vet(14) = Equip.Rele2.ToString
    vet(15) = Equip.Tempo1.ToString
    vet(16) = Equip.Tempo2.ToString
    vet(17) = CByte(Equip.ProgramaEnviado).ToString
    vet(18) = Equip.PortaTCP.ToString
    vet(19) = CInt(Equip.VersaoFirmware).ToString
    vet(20) = CInt(Equip.ControleAcesso).ToString
    vet(21) = Equip.ConfigsPadraoCatraca.ToString
    vet(22) = Equip.DesconectarHabilitaOffline.ToString
    vet(23) = Equip.LeitorasNaoVerificamDigitais.ToString
    Return String.Join("\", vet)
  End Function

  ''' <summary>
  ''' Uploads relogio.dat. It checks the file exists, then opens the channel without remote mode;
  ''' for V2x firmware it first sends the MR command through EnviaComando. After that, XPnetmRemote,
  ''' a NEW command and XPnetmTxProg run in that order. Desconecta runs after any successful open
  ''' and leaves remote mode.
  ''' </summary>
  Public Function EnviarPrograma(ByVal stuEquip As Equipamentos.stuEQUIPAMENTO) As ResultadoComunicacao
    Dim DadosEquip = RetornaConfig(stuEquip.Config)
    Dim Retorno = ResultadoComunicacao.Ok

    If Not System.IO.File.Exists(minhaSessao.CaminhoApp & "Trix\relogio.dat") Then
      Return ResultadoComunicacao.ErroArquivoNaoEncontrado
    End If


    Dim dadosRet = Conecta(stuEquip.ID, False)

    If dadosRet.ErroComunicacao Then
      Return ResultadoComunicacao.ErroAbrirPortaComunicacao
    End If

    If DadosEquip.VersaoFirmware = TipoVersaoFirmware.V2x Then
      EnviaComando(RetornaCanalComunicacao(stuEquip), CInt(stuEquip.Codigo), ModoRemoto())
    End If

    ' ElseIf chain: each step runs only if the previous call returned 0. The first failure picks
    ' the result code and skips the remaining steps.
    If XPnetmRemote(Hwnd, RetornaCanalComunicacao(stuEquip), CInt(stuEquip.Codigo), True) <> 0 Then
      Retorno = ResultadoComunicacao.ErroEstabelecerModoRemoto
    ElseIf XPnetmTxCmd(Hwnd, UltimoCanalAberto, CInt(stuEquip.Codigo), "NEW") <> 0 Then
      Retorno = ResultadoComunicacao.ErroLimparMemoriaColetor
    ElseIf XPnetmTxProg(Hwnd, UltimoCanalAberto, CInt(stuEquip.Codigo), minhaSessao.CaminhoApp & "Trix\relogio.dat") <> 0 Then
      Retorno = ResultadoComunicacao.ErroEnviarPrograma
    End If

    Desconecta(stuEquip)
    Return Retorno
  End Function

  ''' <summary>
  ''' Builds Config.ini as key/value text, converts it to Con_sai.xpb, and sends that as file 4 over
  ''' a remote-mode connection. The equipment record's Online and ControlarUrna flags are mixed in
  ''' with the decoded config.
  ''' </summary>
  Public Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
    Dim rec As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
    Dim config As stuConfiguracoes = RetornaConfig(DadosEquip.Config)
    Dim retorno As Integer

    If System.IO.File.Exists(minhaSessao.CaminhoApp & "Trix\Config.ini") Then
      System.IO.File.Delete(minhaSessao.CaminhoApp & "Trix\Config.ini")
    End If

    ' The file is deleted just above and then opened for append, so it always starts empty. Each
    ' line is a 16-character key followed by a 16-character right-aligned value, which is the
    ' 16-plus-16 two-field layout declared for the conversion below.
    Using TextList = New System.IO.StreamWriter(minhaSessao.CaminhoApp & "Trix\Config.ini", True)

    Dim Sensor1 As Integer = config.Sensor1
    Dim Sensor2 As Integer = config.Sensor2
    Dim STREADER1N As Integer
    ' Set to 1 when TipoLeitor2 is 2, or when it is 1 and Modo11 is off; otherwise 0. It is
    ' written as VERIFICACAO1N only for V1x firmware.
    If config.TipoLeitor2 = 1 And Not config.Modo11 Then
      STREADER1N = 1
    ElseIf config.TipoLeitor2 = 2 Then
      STREADER1N = 1
    Else
      STREADER1N = 0
    End If

    ' Times are sent multiplied by ten, so Tempo1 = 1.5 becomes 15. An offline device with 0 gets
    ' 30 instead, while an online device with 0 keeps 0.
    If Not DadosEquip.Online And (config.Tempo1 = 0) Then
      config.Tempo1 = 30
    Else
      config.Tempo1 = config.Tempo1 * 10
    End If
    If Not DadosEquip.Online And (config.Tempo2 = 0) Then
      config.Tempo2 = 30
    Else
      config.Tempo2 = config.Tempo2 * 10
    End If

    Dim padraoMagnetico As Integer = config.PadraoMagnetico

    ' For V1x firmware, sensor values above 2 shift up by one (3 becomes 4) and a magnetic pattern
    ' above 2 shifts up by 17 (3 becomes 20). The shifted values live only in these locals and
    ' reach only the file.
    If config.VersaoFirmware = TipoVersaoFirmware.V1x Then
      If Sensor1 > 2 Then
        Sensor1 += 1
      End If
      If Sensor2 > 2 Then
        Sensor2 += 1
      End If

      If padraoMagnetico > 2 Then
        padraoMagnetico += 17
      End If
    End If

    Dim senhaTecnica As String = config.SenhaTecnica
    ' A shorter password is left-padded to 16 characters, so "1234" becomes twelve spaces followed
    ' by 1234.
    If senhaTecnica.Length < 16 Then
      senhaTecnica = senhaTecnica.PadLeft(16, " ")
    End If

    ' CInt(True) is -1 in VB, so Abs gives 1 for an online device and 0 for an offline one. For
    ' V2x firmware, an online device with DesconectarHabilitaOffline set becomes 2 below.
    Dim tipoConexao As Integer = Math.Abs(CInt(DadosEquip.Online))
    ' The default message has its accents stripped and is right-padded to 16 characters after the
    ' 16-character key.
    TextList.WriteLine("MENSAGEM PADRAO " & Tira_Acentos(config.MsgPadrao.PadRight(16, " ")))
    If config.VersaoFirmware = TipoVersaoFirmware.V1x Then

      If config.Teclado = 0 Then
        TextList.WriteLine("HABILITARTECLADO" & Space(15) & "0")
      Else
        TextList.WriteLine("HABILITARTECLADO" & Space(15) & "1")
      End If

      TextList.WriteLine("LEITOR2         " & Space(15) & CType(config.TipoLeitor2, String))

      TextList.WriteLine("VERIFICACAO1N   " & Space(15) & CType(STREADER1N, String))
    Else
      TextList.WriteLine("ESTADOBIOMETRIA " & Space(15) & CType(config.Leitor2, String))

      TextList.WriteLine("CONTROLEACESSO  " & Space(15) & CType(config.ControleAcesso, String))

      If tipoConexao = 1 And config.DesconectarHabilitaOffline Then
        tipoConexao = 2
      End If

      ' Stays 0 unless LeitorasNaoVerificamDigitais is set.
      Dim bytVerifica As Byte

      If config.LeitorasNaoVerificamDigitais Then
        bytVerifica = 1
      End If

      TextList.WriteLine("VERIFICADIGITAIS" & Space(15) & CType(bytVerifica, String))

      ' Uses the same Abs(CInt(Boolean)) trick, so the value written is 0 or 1.
      TextList.WriteLine("CONTROLAURNA    " & Space(15) & CType(Math.Abs(CInt(DadosEquip.ControlarUrna)), String))
    End If
    TextList.WriteLine("ESTADOTECLADO   " & Space(15) & CType(config.Teclado, String))
    TextList.WriteLine("ESTADOBARRAS    " & Space(15) & CType(config.Barras, String))
    TextList.WriteLine("ESTADOMAGNETICO " & Space(15) & CType(config.Magnetico, String))
    TextList.WriteLine("ESTADORELE1     " & Space(15) & CType(config.Rele1, String))
    TextList.WriteLine("ESTADORELE2     " & Space(15) & CType(config.Rele2, String))
    ' Right-aligns the value in 16 characters, so a Tempo1 of 15 gives 14 spaces then 15. Values
    ' must fit 16 characters, because Space throws ArgumentException for a negative count.
    TextList.WriteLine("TEMPORELE1      " & Space(16 - CType(config.Tempo1, String).Length) & CType(config.Tempo1, String))
    TextList.WriteLine("TEMPORELE2      " & Space(16 - CType(config.Tempo2, String).Length) & CType(config.Tempo2, String))
    TextList.WriteLine("ESTADOSENSOR1   " & Space(15) & CType(Sensor1, String))
    TextList.WriteLine("ESTADOSENSOR2   " & Space(15) & CType(Sensor2, String))
    TextList.WriteLine("TIPOCOMUNICACAO " & Space(15) & CType(tipoConexao, String))
    TextList.WriteLine("PADRAOBARRAS    " & Space(16 - CType(config.PadraoBarras, String).Length) & CType(config.PadraoBarras, String))
    TextList.WriteLine("PADRAOMAGNETICO " & Space(16 - CType(padraoMagnetico, String).Length) & CType(padraoMagnetico, String))
    TextList.WriteLine("SENHATECNICA    " & Space(16 - Len(senhaTecnica)) & senhaTecnica)
    ' The equipment code is right-aligned in 16 characters with StrDup, which has the same
    ' 16-character limit.
    TextList.WriteLine("NUMEROEQUIP     " & StrDup(16 - DadosEquip.Codigo.Length, " "c) & DadosEquip.Codigo)
    End Using

    ' Declares two text fields of 16 characters each, matching every line written above. Field is
    ' sized for ten entries and cFields says how many are used. Every conversion in this class
    ' uses cType 4.
    Dim Format = New CONVFILEFORMAT()

    Format.cFields = 2
    ReDim Format.Field(9)
    Format.Field(0).cType = 4
    Format.Field(0).cLength = 16
    Format.Field(1).cType = 4
    Format.Field(1).cLength = 16

    'Ok nesse momento já sei que existe o arquivo, mas só por garantia verifica se ele existe, apesar de ser 100% q existe
    If Not System.IO.File.Exists(minhaSessao.CaminhoApp & "Trix\Config.ini") Then
      rec.ErroComunicacao = True
      rec.MensagemErro = "Arquivo não encontrado."

      Return rec
    End If

    ' Only a 0 result from the conversion leads on to connecting and sending Con_sai.xpb as file
    ' 4. Any other result returns an error without touching the device.
    retorno = FXPBasicConvFromText(minhaSessao.CaminhoApp & "Trix\Config.ini", minhaSessao.CaminhoApp & "Trix\Con_sai.xpb", Format)

    If retorno = 0 Then
      ' The connection enters remote mode, and XPnetmTxFile then uses the UltimoCanalAberto value
      ' that Conecta just set.
      Dim rConecta = Conecta(DadosEquip.ID, True)
      If rConecta.ErroComunicacao Then
        Return rConecta
      End If

      If XPnetmTxFile(Hwnd, UltimoCanalAberto, DadosEquip.Codigo, minhaSessao.CaminhoApp & "Trix\Con_sai.xpb", ARQUIVO_CONFIGURACAO) <> 0 Then
        rec.MensagemErro = "Erro ao enviar configurações."
        rec.ErroComunicacao = True
      End If
      Desconecta(DadosEquip)

      If rConecta.ErroComunicacao Then
        Return rConecta
      End If
    Else
      rec.MensagemErro = "Erro ao converter arquivo de configurações."
      rec.ErroComunicacao = True
    End If

    Return rec
  End Function

  ''' <summary>
  ''' Makes no device contact and always reports the operation as unsupported.
  ''' </summary>
  Public Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
    Dim rec As New stuRESPOSTA_OFFLINE

    rec.ErroComunicacao = True
    rec.MensagemErro = "Operação não suportada por este equipamento."

    Return rec
  End Function

  ''' <summary>
  ''' Connects in remote mode and sends the clock on that channel, then leaves remote mode and
  ''' closes. A connection failure returns before Desconecta.
  ''' </summary>
  Public Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
    Dim rec As New stuRESPOSTA_OFFLINE

    rec = Conecta(DadosEquip.ID, True)
    If rec.ErroComunicacao Then
      Return rec
    End If

    If XPnetmTxClock(Hwnd, UltimoCanalAberto, DadosEquip.Codigo) <> 0 Then
      rec.MensagemErro = "Erro ao enviar data e hora"
      rec.ErroComunicacao = True
    End If

    Desconecta(DadosEquip)

    Return rec
  End Function

  ''' <summary>
  ''' Builds three text files from the database, converts each to .xpb, and sends people, schedules
  ''' and periods as files 2, 3 and 5, in that order. Schedules point at periods by their 1-based
  ''' line in per_sai.txt, and people point at schedules by their 1-based line in hor_sai.txt. All
  ''' three files must therefore come from the same queries within one call. SomenteSemDigital keeps
  ''' only people flagged sem_digital, and IgnorarBloqueados drops anyone mapped to 998.
  ''' </summary>
  Public Function EnviarPessoasHorarios(ByRef stEQUIP As Equipamentos.stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean) As stuRESPOSTA_OFFLINE
    Dim res As New stuRESPOSTA_OFFLINE
    Dim i As Integer
    Dim caminhoArquivos As String
    Dim tabelaHorariosItens, tabelaHorarios, tabelaPessoas, tabelaFuncionarios As DataTable
    Dim _strBuilder As StringBuilder
    Dim horarioVez As String
    Dim bio, escVisit As Char
    Dim nome As String
    Dim numero As String
    Dim Format As CONVFILEFORMAT
    Dim db As New Consultas(minhaSessao)

    caminhoArquivos = minhaSessao.CaminhoApp & "Trix\"
    _strBuilder = New StringBuilder
    tabelaFuncionarios = New DataTable

    Dim nHorarios As Integer = 0
    Dim numeroPeriodos As Integer = 0

    tabelaFuncionarios.Columns.Add("numero", GetType(String))
    tabelaFuncionarios.Columns.Add("horario", GetType(String))
    tabelaFuncionarios.Columns.Add("biometria", GetType(Char))
    tabelaFuncionarios.Columns.Add("visitante", GetType(Char))
    tabelaFuncionarios.Columns.Add("nome", GetType(String))

    Try
      tabelaHorariosItens = db.RetornaTabela("select * from horarios_itens order by horario_id")
      ' For the four listed system types, schedule ids 1 and 2 are left out; otherwise only id 1
      ' is. An excluded id gets no line in hor_sai.txt, so a person assigned to it keeps the raw
      ' id in the mapping below.
      Dim ignorarPrimeiroHorario As Boolean = minhaSessao.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineClubeNet Or minhaSessao.TipoSistema = TiposSistema.ClubeNet Or minhaSessao.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineAcademiaNet Or minhaSessao.TipoSistema = TiposSistema.AcademiaNet
      If ignorarPrimeiroHorario Then
        tabelaHorarios = db.RetornaTabela("select id from horarios where id > 2 order by id")
      Else
        tabelaHorarios = db.RetornaTabela("select id from horarios where id <> 1 order by id")
      End If

      'apagando os arquivos caso já existam antes de criar um novo
      If System.IO.File.Exists(caminhoArquivos & "hor_sai.txt") Then
        System.IO.File.Delete(caminhoArquivos & "hor_sai.txt")
      End If
      If System.IO.File.Exists(caminhoArquivos & "fun_sai.txt") Then
        System.IO.File.Delete(caminhoArquivos & "fun_sai.txt")
      End If
      ' Writes one line per horarios_itens row in horario_id order: start, end, then seven 0/1
      ' flags for the day columns dom through sab. A missing start or end becomes 99:99. For
      ' example, 08:00 to 12:00 on the five middle days gives 08:0012:000111110, the 5+5+7 layout
      ' of the period conversion.
      Using arquivoPeriodos = New System.IO.StreamWriter(caminhoArquivos & "per_sai.txt", False, Encoding.ASCII)
        For Each pr As DataRow In tabelaHorariosItens.Rows
          _strBuilder.Length = 0

          If pr("inicio") IsNot DBNull.Value Then
            _strBuilder.Append(pr("inicio"))
          Else
            _strBuilder.Append("99:99")
          End If
          If pr("fim") IsNot DBNull.Value Then
            _strBuilder.Append(pr("fim"))
          Else
            _strBuilder.Append("99:99")
          End If
          If pr("dom") Then
            _strBuilder.Append("1")
          Else
            _strBuilder.Append("0")
          End If
          If pr("seg") Then
            _strBuilder.Append("1")
          Else
            _strBuilder.Append("0")
          End If
          If pr("ter") Then
            _strBuilder.Append("1")
          Else
            _strBuilder.Append("0")
          End If
          If pr("qua") Then
            _strBuilder.Append("1")
          Else
            _strBuilder.Append("0")
          End If
          If pr("qui") Then
            _strBuilder.Append("1")
          Else
            _strBuilder.Append("0")
          End If
          If pr("sex") Then
            _strBuilder.Append("1")
          Else
            _strBuilder.Append("0")
          End If
          If pr("sab") Then
            _strBuilder.Append("1")
          Else
            _strBuilder.Append("0")
          End If
          arquivoPeriodos.WriteLine(_strBuilder)
          numeroPeriodos += 1
        Next
      End Using

      Using arquivoHorarios = New System.IO.StreamWriter(caminhoArquivos & "hor_sai.txt", False, Encoding.ASCII)
        For Each hr As DataRow In tabelaHorarios.Rows
          _strBuilder.Length = 0

          For i = 0 To tabelaHorariosItens.Rows.Count - 1
            If CInt(tabelaHorariosItens.Rows(i)("horario_id")) = CInt(hr("id")) Then
              _strBuilder.Append((i + 1).ToString("000"))
            End If
          Next i

          'O arquivo que vai para a catraca tem este formato
          arquivoHorarios.WriteLine(_strBuilder.ToString().PadRight(78))
          ' Counts the lines written, for the progress message only.
          nHorarios += 1
        Next
      End Using

      'finalizando as tabelas abertas
      tabelaHorariosItens.Dispose()
    Catch e As Exception
      ' Any failure in this first stage returns before a connection is opened, so no Desconecta is
      ' needed here.
      res.ErroComunicacao = True
      res.MensagemErro = "Erro ao abrir tabela de horários"

      Return res
    End Try

    Try
      'Consulta que retorna pessoas e sua senha
      _strBuilder.Length = 0
      ' Selects the columns the loop below reads. The optional filters are appended before ORDER
      ' BY so they join the WHERE clause.
      _strBuilder.Append("SELECT n_identificador, sem_digital, horario_id, estado, nome, id, classificacao_id ")
      _strBuilder.Append("FROM pessoas ")
      _strBuilder.Append("WHERE n_identificador is not null")

      If SomenteSemDigital Then
        _strBuilder.Append(" AND sem_digital = ")
        _strBuilder.Append(db.BooleanSQL(True))
      End If

      If IgnorarBloqueados Then
        _strBuilder.Append(" AND estado <> ")
        ' Blocked people are excluded by the numeric value of TipoEstadoPessoa.Bloqueado.
        _strBuilder.Append(CInt(TipoEstadoPessoa.Bloqueado))
      End If

      ' Numeric ordering of n_identificador. The rows are re-sorted on the padded number before
      ' writing anyway.
      _strBuilder.Append(" ORDER BY cast(n_identificador as bigint)")

      Try
        tabelaPessoas = db.RetornaTabela(_strBuilder.ToString)
      Catch ex As Exception
        res.ErroComunicacao = True
        res.MensagemErro = "Erro ao abrir tabela de pessoas"

        GC.Collect()

        Return res
      End Try

      Dim horarioId As Integer

      For i = 0 To tabelaPessoas.Rows.Count - 1
        horarioId = 0
        ' Ativo keeps its own schedule, Livre becomes 999, and every other state becomes 998.
        Select Case CType(tabelaPessoas.Rows(i)("estado"), TipoEstadoPessoa)
          Case TipoEstadoPessoa.Ativo
            horarioId = CInt(tabelaPessoas.Rows(i)("horario_id"))
          Case TipoEstadoPessoa.Livre
            horarioId = 999
          Case Else
            horarioId = 998
        End Select

        ' Maps a database schedule id to its 1-based line in hor_sai.txt. With schedule ids 2, 5
        ' and 7, a horario_id of 5 becomes 2 and is written as 002. An id not found among them
        ' keeps its raw value.
        If horarioId < 998 Then
          For j As Integer = 0 To tabelaHorarios.Rows.Count - 1
            If CInt(tabelaHorarios.Rows(j)("id")) = horarioId Then
              horarioId = j + 1
              Exit For
            End If
          Next
        End If

        Dim ignorarFuncionario As Boolean
        ' With IgnorarBloqueados, any state other than Ativo or Livre is left out. Without it,
        ' those people are sent with schedule 998.
        If IgnorarBloqueados And horarioId = 998 Then
          'Se o período não for o 998, preciso enviar ele porque quando o funcionário possuir um período padrão de bloqueio na catraca, ela não deve pegar
          ignorarFuncionario = True
        Else
          ignorarFuncionario = False
        End If

        If Not ignorarFuncionario Then
          ' The number is left-padded with zeros to 16 characters, so 123 becomes
          ' 0000000000000123. Unlike special numbers below, longer values are not truncated here.
          numero = tabelaPessoas.Rows(i)("n_identificador").ToString.PadLeft(16, "0")
          horarioVez = horarioId.ToString("000")
          ' The flag is N for people marked sem_digital and S otherwise. The second flag is S only
          ' for classificacao_id 1.
          If CBool(tabelaPessoas.Rows(i)("sem_digital")) Then
            bio = "N"c
          Else
            bio = "S"c
          End If
          If CInt(tabelaPessoas.Rows(i)("classificacao_id")) = 1 Then
            escVisit = "S"c
          Else
            escVisit = "N"c
          End If

          ' The name is cut or right-padded to exactly 16 characters before accents are removed.
          If tabelaPessoas.Rows(i)("nome").ToString.Length > 16 Then
            nome = Tira_Acentos(tabelaPessoas.Rows(i)("nome").ToString.Substring(0, 16))
          Else
            nome = Tira_Acentos(tabelaPessoas.Rows(i)("nome").ToString.PadRight(16))
          End If

          tabelaFuncionarios.Rows.Add(numero, horarioVez, bio, escVisit, nome)

        End If
      Next

      ' Adds each numeros_especiais entry whose number does not match a row of the filtered query,
      ' compared as stored before padding. Each is added with schedule 999, flags N and S, and its
      ' own number as the name. The check runs against the filtered result, so a number filtered
      ' out above still gets a special entry. Quotes are doubled for the RowFilter expression.
      Using dt_numerosEspeciais As DataTable = db.RetornaTabela("select numero from numeros_especiais")
        For Each ne As DataRow In dt_numerosEspeciais.Rows
          tabelaPessoas.DefaultView.RowFilter = "n_identificador = '" & ne("numero").ToString.Replace("'", "''") & "'"

          If tabelaPessoas.DefaultView.Count = 0 Then
            numero = ne("numero").ToString
            If numero.Length > 16 Then
              numero = numero.Substring(0, 16)
            Else
              numero = numero.PadLeft(16, "0")
            End If

            horarioVez = "999"
            bio = "N"c
            escVisit = "S"c
            nome = numero

            tabelaFuncionarios.Rows.Add(numero, horarioVez, bio, escVisit, nome)
          End If
        Next
      End Using


      'Passando para o arquivo funcionarios
      Dim arquivoFuncionarios = New System.IO.StreamWriter(caminhoArquivos & "fun_sai.txt")
      ' Every numero is 16 characters, so for all-digit numbers this string sort matches numeric
      ' order.
      tabelaFuncionarios.DefaultView.Sort = "numero"

      For Each _rowview As DataRowView In tabelaFuncionarios.DefaultView()
        _strBuilder.Length = 0
        _strBuilder.Append(_rowview("numero").ToString)
        _strBuilder.Append(_rowview("horario").ToString)
        _strBuilder.Append(_rowview("biometria").ToString)
        _strBuilder.Append(_rowview("visitante").ToString)
        _strBuilder.Append(_rowview("nome").ToString)
        ' Each line is 16 number, 3 schedule, 1 flag, 1 flag and 16 name characters, 37 in total,
        ' matching the five fields declared below.
        arquivoFuncionarios.WriteLine(_strBuilder.ToString)
      Next
      arquivoFuncionarios.Close()

      If Not System.IO.File.Exists(caminhoArquivos & "fun_sai.txt") Then
        res.ErroComunicacao = True
        res.MensagemErro = "Arquivo não encontrado"

        Return res
      Else
        ' The field lengths 16, 3, 1, 1, 16 must mirror the line built above. Changing either side
        ' alone shifts every later field.
        Format = New CONVFILEFORMAT
        Format.cFields = 5
        ReDim Format.Field(9)
        Format.Field(0).cType = 4
        Format.Field(0).cLength = 16
        Format.Field(1).cType = 4
        Format.Field(1).cLength = 3
        Format.Field(2).cType = 4
        Format.Field(2).cLength = 1
        Format.Field(3).cType = 4
        Format.Field(3).cLength = 1
        Format.Field(4).cType = 4
        Format.Field(4).cLength = 16

        If FXPBasicConvFromText(caminhoArquivos & "fun_sai.txt", caminhoArquivos & "fun_sai.xpb", Format) <> 0 Then
          res.ErroComunicacao = True
          res.MensagemErro = "Falha ao converter arquivo de pessoas."

          Return res
        End If
      End If

      Format = New CONVFILEFORMAT
      Format.cFields = 1
      ReDim Format.Field(9)
      Format.Field(0).cType = 4
      Format.Field(0).cLength = 78

      If FXPBasicConvFromText(caminhoArquivos & "hor_sai.txt", caminhoArquivos & "hor_sai.xpb", Format) <> 0 Then
        res.ErroComunicacao = True
        res.MensagemErro = "Falha ao converter arquivo de horários."

        Return res
      End If

      Format = New CONVFILEFORMAT
      Format.cFields = 9
      ReDim Format.Field(9)
      Format.Field(0).cType = 4
      Format.Field(0).cLength = 5
      Format.Field(1).cType = 4
      Format.Field(1).cLength = 5
      Format.Field(2).cType = 4
      Format.Field(2).cLength = 1
      Format.Field(3).cType = 4
      Format.Field(3).cLength = 1
      Format.Field(4).cType = 4
      Format.Field(4).cLength = 1
      Format.Field(5).cType = 4
      Format.Field(5).cLength = 1
      Format.Field(6).cType = 4
      Format.Field(6).cLength = 1
      Format.Field(7).cType = 4
      Format.Field(7).cLength = 1
      Format.Field(8).cType = 4
      Format.Field(8).cLength = 1
      If FXPBasicConvFromText(caminhoArquivos & "per_sai.txt", caminhoArquivos & "per_sai.xpb", Format) <> 0 Then
        res.MensagemErro = "Erro ao converter períodos"
        res.ErroComunicacao = True

        Return res
      End If

      ' Connects only after all three conversions succeed, so a conversion failure never touches
      ' the device. The Finally still calls Desconecta on those early returns.
      res = Conecta(stEQUIP.ID, True)
      If res.ErroComunicacao Then
        Return res
      End If

      RaiseEvent Mensagem("Enviando " & tabelaFuncionarios.Rows.Count & " " & minhaSessao.TraduzPalavra("pessoas").ToLower)

      ' envia o arquivo funcionarios.xpb
      If XPnetmTxFile(Hwnd, UltimoCanalAberto, stEQUIP.Codigo, caminhoArquivos & "fun_sai.xpb", ARQUIVO_FUNCIONARIOS) <> 0 Then
        res.MensagemErro = "Erro ao enviar funcionários"
        res.ErroComunicacao = True
        Return res
      End If

      RaiseEvent Mensagem("Enviando " & nHorarios & " " & minhaSessao.TraduzPalavra("horários").ToLower)

      ' envia o arquivo horarios.xpb
      If XPnetmTxFile(Hwnd, UltimoCanalAberto, stEQUIP.Codigo, caminhoArquivos & "hor_sai.xpb", ARQUIVO_HORARIOS) <> 0 Then
        res.MensagemErro = "Erro ao enviar horários"
        res.ErroComunicacao = True
        Return res
      End If
      RaiseEvent Mensagem("Enviando " & numeroPeriodos & " " & minhaSessao.TraduzPalavra("períodos").ToLower)

      'envia o arquivo periodos.xpb
      If XPnetmTxFile(Hwnd, UltimoCanalAberto, stEQUIP.Codigo, caminhoArquivos & "per_sai.xpb", ARQUIVO_PERIODOS) <> 0 Then
        res.MensagemErro = "Erro ao enviar períodos"
        res.ErroComunicacao = True
        Return res
      End If

    Catch ex As Exception
      res.ErroComunicacao = True
      res.MensagemErro = "Houve um erro ao enviar lista. " & vbNewLine & ex.Message
      Return res
    Finally
      ' Runs on every exit from the second stage, including returns before Conecta. It leaves
      ' remote mode, which includes a 3.5 s pause, and closes the channel.
      Desconecta(stEQUIP)
    End Try

    Return res
  End Function

  ''' <summary>
  ''' Clears only the list filled by self-connected collections. The per-device online lists are
  ''' untouched.
  ''' </summary>
  Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
    RegistrosOffline.Clear()
  End Sub

  ''' <summary>
  ''' Clears the online collection list of one device. An unregistered id does nothing.
  ''' </summary>
  Public Sub ApagaListaDadosOffline(equipamentoId As Integer)
    Dim posicaoLista As Integer = -1
    For i As Integer = 0 To xEQUIPS_ONLINE.Count - 1
      Dim equipamento = xEQUIPS_ONLINE(i)
      If equipamento.ID = equipamentoId Then
        posicaoLista = i
        Exit For
      End If
    Next
    If posicaoLista > -1 Then
      _listaDadosOff(posicaoLista).Clear()
    End If
  End Sub

  ''' <summary>
  ''' Returns the live list, not a copy, so later collections and clears are visible through it.
  ''' </summary>
  Public Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
    Return RegistrosOffline
  End Function


  ''' <summary>
  ''' Returns the live per-device list, or a new empty list for an unregistered id, so callers never
  ''' receive Nothing.
  ''' </summary>
  Public Function RetornaListaDadosOffline(equipamentoId As Integer) As List(Of stuDADOSOFFLINE)
    Dim lista As List(Of stuDADOSOFFLINE) = Nothing
    Dim posicaoLista As Integer = -1
    For i As Integer = 0 To xEQUIPS_ONLINE.Count - 1
      Dim equipamento = xEQUIPS_ONLINE(i)
      If equipamento.ID = equipamentoId Then
        posicaoLista = i
        Exit For
      End If
    Next
    If posicaoLista > -1 Then
      lista = _listaDadosOff(posicaoLista)
    End If
    If lista Is Nothing Then
      lista = New List(Of stuDADOSOFFLINE)
    End If
    Return lista
  End Function

  ''' <summary>
  ''' Normally opens its own channel in remote mode. With NaoConectar, the path Pooling uses on
  ''' REGOFF, it reuses the device's online channel, enters remote mode with MR, and files punches
  ''' into that device's _listaDadosOff list instead of RegistrosOffline. Either way it receives
  ''' file 1, converts it to batidas.txt, and clears the device's punches before parsing the text.
  ''' Each punch is also written through ArquivoDeBatidas.
  ''' </summary>
  Public Function RecebeRegistrosOffline(DadosEquip As Equipamentos.stuEQUIPAMENTO, Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
    Dim resp As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
    Dim auD As New ArquivoDeBatidas(minhaSessao)

    Dim reg As stuDADOSOFFLINE
    Dim batida As String
    Dim totRegistros As Integer
    Dim canalIndex As Int32 = -1
    Dim Dados As stuConfiguracoes = RetornaConfig(DadosEquip.Config)

    If NaoConectar = False Then
      resp = Conecta(DadosEquip.ID, True)
      If resp.ErroComunicacao Then
        Return resp
      End If
    Else
      ' obtém o canal do equipamento online
      For i As Int32 = 0 To xEQUIPS_ONLINE.Count - 1
        If xEQUIPS_ONLINE.Item(i).ID = DadosEquip.ID Then
          canalIndex = i
          Exit For
        End If
      Next
      If canalIndex = -1 Then
        resp.ErroComunicacao = True
        resp.MensagemErro = minhaSessao.TraduzPalavra("Equipamento") & " " & minhaSessao.TraduzPalavra("não encontrado")
        Return resp
      End If

      ' Overwrites UltimoCanalAberto with the online channel so the calls below address that
      ' device.
      UltimoCanalAberto = _listaCanaisOnline(canalIndex)
      If EnviaComando(UltimoCanalAberto, DadosEquip.Codigo, ModoRemoto) = False Then
        resp.MensagemErro = "Falha ao conectar com o equipamento."
        resp.ErroComunicacao = True
        GoTo SaidaFunc
      End If
    End If

    ' The file is received and converted to text before anything is erased. A failure at either
    ' step falls through to SaidaFunc with the device memory intact.
    If XPnetmRxFile(Hwnd, UltimoCanalAberto, CInt(DadosEquip.Codigo), minhaSessao.CaminhoApp & "\Trix\batidas.xpb", NUMERO_ARQUIVO_BATIDAS) <> 0 Then
      resp.MensagemErro = "Erro ao receber arquivo de batidas"
      resp.ErroComunicacao = True
    ElseIf FXPBasicConvToText(minhaSessao.CaminhoApp & "\Trix\batidas.xpb", minhaSessao.CaminhoApp & "\Trix\batidas.txt", TIPO_QUEBRA_LINHA) <> 0 Then
      resp.MensagemErro = "Erro ao converter arquivo de batidas"
      resp.ErroComunicacao = True
    Else
      If Dados.VersaoFirmware = TipoVersaoFirmware.V1x Then
        ' For V1x firmware, erases and recreates file 1 with fields of 8, 8, 16 and 1 characters,
        ' as the command text declares.
        If XPnetmTxCmd(Hwnd, UltimoCanalAberto, CInt(DadosEquip.Codigo), "CLOSE 1: KILL 1: OPEN 1, DT$=8, HR$=8, NI$=16, TA$=1") <> 0 Then
          resp.MensagemErro = "Erro ao apagar batidas existentes da memória do equipamento"
          resp.ErroComunicacao = True
          GoTo SaidaFunc
        End If
      End If
      ' Remote mode is left first. For V2x firmware the AR command follows only after a 500 ms
      ' pause.
      XPnetmRemote(0, UltimoCanalAberto, CInt(DadosEquip.Codigo), False)

      If Dados.VersaoFirmware = TipoVersaoFirmware.V2x Then
        System.Threading.Thread.Sleep(500)
        If EnviaComando(UltimoCanalAberto, DadosEquip.Codigo, ApagaRegistros) = False Then
          resp.MensagemErro = "Erro ao apagar batidas existentes da memória do equipamento"
          resp.ErroComunicacao = True
          GoTo SaidaFunc
        End If
      End If

      ' In self-connected mode the channel closes here, before parsing, without another remote
      ' exit. Failure paths close at SaidaFunc instead.
      If NaoConectar = False Then Desconecta(DadosEquip, False)

      totRegistros = 0

      Using TextList = New System.IO.StreamReader(minhaSessao.CaminhoApp & "Trix\batidas.txt")
        Do While TextList.EndOfStream = False
          batida = TextList.ReadLine()

          ' Lines of 31 characters or fewer are skipped. Characters 0-7 hold the date, 8-12 the
          ' time, 16-31 the number, and the last character is E or S for entry or exit; anything
          ' else counts as a plain record. An unparsable date becomes Date.MinValue.
          If batida.Length > 31 Then
            totRegistros += 1

            ' reg is a structure, so each Add below stores its own copy and reusing the variable
            ' across lines carries nothing over.
            reg.Confirmado = True

            If Not Date.TryParse(batida.Substring(0, 8), reg.Data) Then
              reg.Data = Date.MinValue
            End If

            reg.Hora = batida.Substring(8, 5)
            reg.EquipamentoCodigo = DadosEquip.Codigo
            reg.EquipamentoID = DadosEquip.ID
            reg.Negado = False
            reg.Funcao = 255
            reg.Matricula = batida.Substring(16, 16)

            Select Case batida.Substring(batida.Length - 1, 1).ToUpper
              Case "E"
                reg.TipoRegistro = TiposRegistroAcesso.Entrada
              Case "S"
                reg.TipoRegistro = TiposRegistroAcesso.Saida
              Case Else
                reg.TipoRegistro = TiposRegistroAcesso.Registro
            End Select

            ' Every record is stored with function 255, not denied, confirmed, and peripheral
            ' Teclado. The equipment code is converted to Integer for the file.
            auD.InsereRegistro(reg.Matricula, reg.Data, reg.Hora, reg.TipoRegistro = TiposRegistroAcesso.Saida, CType(DadosEquip.Codigo, Integer), 255, False, reg.Negado, reg.Confirmado, TiposPerifericos.Teclado)
            If NaoConectar Then
              _listaDadosOff(canalIndex).Add(reg)
            Else
              RegistrosOffline.Add(reg)
            End If
          End If
        Loop
      End Using

      auD.SalvarArquivo()

      RaiseEvent Mensagem(totRegistros.ToString & " " & minhaSessao.TraduzPalavra("registros").ToLower & " " & minhaSessao.TraduzPalavra("recebidos").ToLower)

      ' Success returns here, skipping SaidaFunc, whose close was already done above.
      Return resp
    End If

' Reached by the GoTo failures and by a failed receive or conversion. The channel is closed with
' remote exit only in self-connected mode.
SaidaFunc:
    If NaoConectar = False Then Desconecta(DadosEquip)

    Return resp
  End Function

  ''' <summary>
  ''' Ignores a device already registered with the same ID. Otherwise it appends one placeholder to
  ''' each parallel list: not polling, channel -1, no thread, a new lock and an empty punch list.
  ''' </summary>
  Public Sub AdicionaEquipamento(equipamento As Equipamentos.stuEQUIPAMENTO)
    For i As Integer = 0 To xEQUIPS_ONLINE.Count - 1
      If xEQUIPS_ONLINE.Item(i).ID = equipamento.ID Then
        Return
      End If
    Next

    xEQUIPS_ONLINE.Add(equipamento)

    _listaEstadoPooling.Add(False)
    _listaCanaisOnline.Add(-1)
    _listaThreadPooling.Add(Nothing)
    _listaLockOnline.Add(New Object)
    _listaDadosOff.Add(New List(Of stuDADOSOFFLINE))
  End Sub

  Public Function TotalEquipsOnline() As Integer
    Return xEQUIPS_ONLINE.Count
  End Function

  ''' <summary>
  ''' Runs the setup on a new thread so the caller is not blocked while channels are assigned and
  ''' polling threads started.
  ''' </summary>
  Public Sub IniciarOnline()
    fechar = False
    Dim t As New Thread(AddressOf ThreadIniciarOnline)
    t.Start()
  End Sub

  ''' <summary>
  ''' Setting fechar lets each Pooling loop end. Each live thread gets 3 s to finish before Abort,
  ''' whose ThreadAbortException Pooling absorbs. Then every channel is stopped and closed, each
  ''' device is reported offline, all six lists are cleared together, and the method waits 1 s.
  ''' </summary>
  Public Sub FinalizarOnline()
    fechar = True

    Dim pilhaVazia As Boolean
    For Each t As Thread In _listaThreadPooling
      ' True for a thread that exists and is still running. Those are the only ones joined or
      ' aborted.
      pilhaVazia = t IsNot Nothing AndAlso t.IsAlive

      If pilhaVazia Then
        If Not t.Join(3000) Then
          t.Abort()
        End If
      End If
    Next

    For i As Integer = 0 To _listaCanaisOnline.Count - 1
      XPnetmPollStop(_listaCanaisOnline(i))
      XPnetmClose(_listaCanaisOnline(i))

      'gera o evento de mudou o estado para offline
      RaiseEvent MudouEstado(False, xEQUIPS_ONLINE(i).ID)
    Next
    xEQUIPS_ONLINE.Clear()
    _listaCanaisOnline.Clear()
    _listaEstadoPooling.Clear()
    _listaThreadPooling.Clear()
    _listaLockOnline.Clear()
    _listaDadosOff.Clear()

    Thread.Sleep(1000)
  End Sub

  ''' <summary>
  ''' Stops one device under its lock: it clears the polling flag, then stops and closes the
  ''' channel. The device stays registered with its channel and thread, and its Pooling thread keeps
  ''' looping without work until fechar is set. An unregistered id returns at once.
  ''' </summary>
  Public Sub FinalizarOnline(equipamentoId As Integer)
    Dim posicao As Integer = -1

    For i As Integer = 0 To xEQUIPS_ONLINE.Count - 1
      Dim equipamento = xEQUIPS_ONLINE(i)

      If equipamento.ID = equipamentoId Then
        posicao = i
        Exit For
      End If
    Next

    If posicao = -1 Then
      Return
    End If

    SyncLock _listaLockOnline.Item(posicao)
      _listaEstadoPooling.Item(posicao) = False

      XPnetmPollStop(_listaCanaisOnline(posicao))
      XPnetmClose(_listaCanaisOnline(posicao))

      Thread.Sleep(1000)
    End SyncLock
  End Sub

  ''' <summary>
  ''' Builds the reply packet for one device and sends it on that device's online channel. Send
  ''' failures are only logged through SalvarLog.
  ''' </summary>
  Public Sub EnviarRespostaOnline(ByVal ESData As stuRESPOSTA_ONLINE, ByVal NumeroEquipamento As Byte)
    Dim _strBuilder As New StringBuilder
    Dim codigoRetorno As Int32

    ' Any message not exactly 32 characters is padded with spaces and then cut to 32, so "OK"
    ' becomes OK followed by 30 spaces.
    If ESData.Mensagem.Length <> 32 Then
      ESData.Mensagem &= StrDup(32, " ")
      ESData.Mensagem = ESData.Mensagem.Substring(0, 32)
    End If

    If ESData.TempoMensagem = 0 Then
      ESData.TempoMensagem = 3
    End If

    ' The packet is one direction digit (0 denied, 1 entry, 2 exit, 3 both), two digits of message
    ' time, the 32-character text and two digits of device number. For an entry with time 3 on
    ' device 1, that is 103, the text, then 01: 37 characters.
    Select Case ESData.Liberacao
      Case Sentido.Negado
        _strBuilder.Append("0")
      Case Sentido.Entrada
        _strBuilder.Append("1")
      Case Sentido.Saida
        _strBuilder.Append("2")
      Case Sentido.Ambos
        _strBuilder.Append("3")
    End Select
    _strBuilder.Append(ESData.TempoMensagem.ToString("00"))
    _strBuilder.Append(ESData.Mensagem)
    _strBuilder.Append(NumeroEquipamento.ToString("00"))

    ' Matches on the numeric value of Codigo and sends on the first match only. When no device
    ' matches, nothing is sent and nothing is logged.
    For i As Int32 = 0 To xEQUIPS_ONLINE.Count - 1
      If NumeroEquipamento = CInt(xEQUIPS_ONLINE.Item(i).Codigo) Then
        codigoRetorno = XPnetmTxMsg(_listaCanaisOnline(i), NumeroEquipamento, _strBuilder.ToString, _strBuilder.Length)
        If codigoRetorno <> 0 Then
          RaiseEvent SalvarLog(TipoPacoteRegistro.Evento, "Erro ao enviar. Equipamento: " & NumeroEquipamento.ToString & ". Código de retorno: " & codigoRetorno.ToString & ".")
        End If
        Exit For
      End If
    Next
  End Sub

  ''' <summary>
  ''' Connects without remote mode and sends a 0x02 byte followed by R and V. The reply, minus its
  ''' first two bytes, becomes the version text. A timeout or a reply containing PING is reported as
  ''' outdated firmware.
  ''' </summary>
  Public Function ReceberVersaoFirmware(DadosEquipamento As Equipamentos.stuEQUIPAMENTO, ByRef Versao As String) As stuRESPOSTA_OFFLINE
    Dim resp As New stuRESPOSTA_OFFLINE
    Dim canal As Integer
    Dim cmd As String
    Dim equip As Integer
    Dim bytesResposta As Byte()

    bytesResposta = Nothing

    Try
      'o parâmetro Device da biblioteca da Trix tem que ser o número da porta TCP ou COM do equipamento menos 1
      equip = DadosEquipamento.Codigo
      canal = RetornaCanalComunicacao(DadosEquipamento)
      cmd = ANSI.GetString(New Byte() {2, Asc("R"c), Asc("V"c)})

      resp = Conecta(DadosEquipamento.ID)

      If resp.ErroComunicacao Then
        Return resp
      End If

      ' Polling starts and the device is registered with XPnetmPollTerm before the request. Every
      ' message exchange in this class uses this same order.
      XPnetmPollStart(canal, INTERVALO_POOLING)
      XPnetmPollTerm(canal, equip, 3)

      XPnetmTxMsg(canal, equip, cmd, cmd.Length)
      resp = RecebeResposta(canal, equip, bytesResposta)

      If resp.ErroComunicacao Then
        resp.MensagemErro = minhaSessao.TraduzPalavra("O firmware do seu equipamento está desatualizado. Atualize-o para a versão mais recente.")
        Return resp
      End If

      ' Callers parse this text with New Version. Text that is not a version string throws there
      ' and ends in their catch.
      Versao = ANSI.GetString(bytesResposta)

      'Se a catraca não possui versao, ela dá um Ping caso algum comando seja enviado a ela. Isso ocorre na versão 1.0.8.3.
      If Versao.Contains("PING") Then
        resp.ErroComunicacao = True
        resp.MensagemErro = minhaSessao.TraduzPalavra("O firmware do seu equipamento está desatualizado. Atualize-o para a versão mais recente.")
        Return resp
      End If
    Catch ex As Exception
      GravaErro(minhaSessao, ex)
      resp.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro durante a comunicação") & ": " & ex.Message
      resp.ErroComunicacao = True
    Finally
      ' Always stops polling and closes the channel without a remote exit, because Conecta was
      ' called without entering remote mode.
      Try
        XPnetmPollStop(canal)
        Desconecta(DadosEquipamento, False)
      Catch ex As Exception
        GravaErro(minhaSessao, ex)
      End Try
    End Try

    Return resp
  End Function

  ''' <summary>
  ''' Assigns channels and starts polling threads for every registered device not already polling. A
  ''' failure is only logged, and later devices in the list are then left unstarted.
  ''' </summary>
  Private Sub ThreadIniciarOnline()
    Try
      Dim canal As Integer
      Dim equipamento As Equipamentos.stuEQUIPAMENTO
      Dim novoCanal As Integer = 0
      For i As Integer = 0 To xEQUIPS_ONLINE.Count - 1
        If _listaEstadoPooling.Item(i) Then
          Continue For
        End If
        equipamento = xEQUIPS_ONLINE.Item(i)
        ' Serial devices use COM minus one. TCP devices get 383, 382, 381 and so on, in
        ' registration order among those assigned in this pass. A channel already assigned is
        ' kept.
        If _listaCanaisOnline.Item(i) = -1 Then
          canal = RetornaCanalComunicacao(equipamento)
          If equipamento.TipoComunicacao = TipoComunicacao.TcpIP Then
            canal = canal - novoCanal
            novoCanal += 1
          End If
          _listaCanaisOnline.Item(i) = canal
        End If
        ' The flag is set before the thread exists, so the new thread's first iteration already
        ' finds the device enabled.
        _listaEstadoPooling.Item(i) = True
        If _listaThreadPooling.Item(i) Is Nothing Then
          Dim index = i 'assim outra variável c/ valor constante é passada pro método
          ' Each closure captures its own copy of i, so every thread polls the device at the index
          ' it was created for.
          _listaThreadPooling.Item(i) = New Thread(Sub() Pooling(index))
        End If
      Next
      ' Starts every thread that is not running, including those created in earlier passes.
      For Each pilha As Thread In _listaThreadPooling
        If pilha.IsAlive = False Then
          pilha.Start()
        End If
      Next
    Catch ex As Exception
      GravaErro(minhaSessao, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Looks up the equipment, opens its channel, and optionally enters remote mode: with MR for V2x
  ''' firmware, with XPnetmRemote otherwise. TCP connections first set IP and port on the fixed
  ''' channel 383. Serial connections use COM minus one.
  ''' </summary>
  Private Function Conecta(ByVal EquipamentoID As Integer, Optional ByVal EntrarModoRemoto As Boolean = False) As stuRESPOSTA_OFFLINE
    Dim resp As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
    Dim equip As Equipamentos.stuEQUIPAMENTO = New Equipamentos.stuEQUIPAMENTO
    Dim E As Equipamentos = New Equipamentos(minhaSessao)
    Dim porta_COM As Integer = RetornaPortaComunicacao(EquipamentoID)
    Dim canal, CommType As Integer
    E.LocalizarEquipamento(EquipamentoID, equip)

    Dim dadosEquipamento As stuConfiguracoes = RetornaConfig(equip.Config)


    If equip.TipoComunicacao = TipoComunicacao.TcpIP Then
      CommType = 3
      canal = 383
      If ComSetAddress(canal, INTERVALO_POOLING, equip.IP, porta_COM) <> 0 Then
        resp.ErroComunicacao = True
        resp.MensagemErro = "Erro ao configurar modo IP"
        Return resp
      End If
    Else
      CommType = 2
      canal = porta_COM
    End If

    ' UltimoCanalAberto is set before the open, so it holds this channel even when the open fails.
    UltimoCanalAberto = canal

    ' The channel is closed before reopening, so a channel left open by an earlier operation does
    ' not make XPnetmOpen fail.
    XPnetmClose(canal)

    If XPnetmOpen(canal, VEL_PORTA_COM, RX_TX_BUFFER, RX_TX_BUFFER, CommType, 3) <> 0 Then
      resp.ErroComunicacao = True
      resp.MensagemErro = "Erro ao abrir porta de comunicação"
      Return resp
    End If

    If EntrarModoRemoto Then
      If dadosEquipamento.VersaoFirmware = TipoVersaoFirmware.V2x Then
        If EnviaComando(canal, equip.Codigo, ModoRemoto) = False Then
          resp.MensagemErro = "Falha ao conectar com o equipamento."
          resp.ErroComunicacao = True
          GoTo SaidaErro
        End If
      Else
        If XPnetmRemote(Hwnd, canal, CInt(equip.Codigo), True) <> 0 Then
          resp.MensagemErro = "Falha ao conectar com o equipamento."
          resp.ErroComunicacao = True
          GoTo SaidaErro
        End If
      End If
    End If

    Return resp

' Closes only the channel this call opened, after a failed remote-mode step.
SaidaErro:
    XPnetmClose(canal)

    Return resp
  End Function

  ''' <summary>
  ''' Closes the channel from RetornaCanalComunicacao: 383 for TCP, COM minus one for serial. With
  ''' tirarRemoto it first leaves remote mode and waits 3.5 s.
  ''' </summary>
  Private Sub Desconecta(ByVal e As Equipamentos.stuEQUIPAMENTO, Optional ByVal tirarRemoto As Boolean = True)
    If tirarRemoto Then
      XPnetmRemote(0, RetornaCanalComunicacao(e), CInt(e.Codigo), False)
      Thread.Sleep(3500)
    End If

    XPnetmClose(RetornaCanalComunicacao(e))
  End Sub

  ''' <summary>
  ''' Loop for one device until fechar is set. Each iteration checks the link, reconnects at most
  ''' every 5 s while it is down, then reads one message. The message becomes a turn, a PING reply,
  ''' a punch collection or an access event. Every iteration runs under the device's lock.
  ''' </summary>
  Private Sub Pooling(ByVal indiceEquipamento As Integer)
    Dim msg As String
    Dim vet() As String
    Dim phones As Boolean = False
    Dim dados(256) As Byte
    Dim ultimoOff As DateTime
    Dim tempo As TimeSpan
    ' Reply sent to a PING: a 0x04 byte followed by PONG.
    Dim ping As String = Chr(4) & "PONG"

    Try
      Do While Not fechar
       Try
        ' The lock is held for the whole iteration, including the 20 ms sleep, so
        ' FinalizarOnline(id) waits for the current iteration to finish.
        SyncLock _listaLockOnline.Item(indiceEquipamento)
          ' Leaving the SyncLock through Continue releases the lock before the next iteration.
          If Not _listaEstadoPooling.Item(indiceEquipamento) Then
            Continue Do
          End If
          ' A nonzero result means the link is down. MudouEstado(False) fires only on the first
          ' failed check after an online state.
          If XPnetmWaitCom(_listaCanaisOnline.Item(indiceEquipamento)) <> 0 Then
            If phones Then
              phones = False
              ultimoOff = Now
              'Dispara PHONES para Offline
              RaiseEvent MudouEstado(False, xEQUIPS_ONLINE.Item(indiceEquipamento).ID)
            End If

            ' ultimoOff starts at Date.MinValue, so the very first failure reconnects at once.
            ' After that, attempts come at least 5 s apart, because ultimoOff resets both when the
            ' link drops and at each attempt.
            tempo = Now - ultimoOff
            If tempo.TotalSeconds > 5 Then
              ultimoOff = Now

              XPnetmPollStop(_listaCanaisOnline.Item(indiceEquipamento))
              XPnetmClose(_listaCanaisOnline.Item(indiceEquipamento))

              Dim tipoConexao As Integer
              If xEQUIPS_ONLINE.Item(indiceEquipamento).TipoComunicacao = TipoComunicacao.TcpIP Then
                ' The TCP address is reset on the device's own channel, which may be 382 or lower,
                ' with the port read from the database.
                ComSetAddress(_listaCanaisOnline.Item(indiceEquipamento), INTERVALO_POOLING, xEQUIPS_ONLINE.Item(indiceEquipamento).IP, RetornaPortaComunicacao(xEQUIPS_ONLINE.Item(indiceEquipamento).ID))

                tipoConexao = 3
              Else
                tipoConexao = 2
              End If

              If XPnetmOpen(_listaCanaisOnline.Item(indiceEquipamento), VEL_PORTA_COM, RX_TX_BUFFER, RX_TX_BUFFER, tipoConexao, 3) = 0 Then
                XPnetmPollStart(_listaCanaisOnline.Item(indiceEquipamento), INTERVALO_POOLING)
              End If

              ' Registers the terminals to poll: one device for TCP, or every registered device
              ' sharing this serial channel.
              If xEQUIPS_ONLINE.Item(indiceEquipamento).TipoComunicacao = TipoComunicacao.TcpIP Then
                XPnetmPollTerm(_listaCanaisOnline.Item(indiceEquipamento), CInt(xEQUIPS_ONLINE.Item(indiceEquipamento).Codigo), 3)
              Else
                For Each eq In xEQUIPS_ONLINE
                  If RetornaCanalComunicacao(eq) = _listaCanaisOnline.Item(indiceEquipamento) Then
                    XPnetmPollTerm(_listaCanaisOnline.Item(indiceEquipamento), CInt(eq.Codigo), 3)
                  End If
                Next
              End If

              Thread.Sleep(100)

              ' Skips message reading until the next check finds the link up.
              Continue Do
            End If
          Else
            If phones = False Then
              phones = True
              'dispara PHONES para ONLINE
              RaiseEvent MudouEstado(True, xEQUIPS_ONLINE.Item(indiceEquipamento).ID)
            End If
          End If

          ' Messages are read into a zeroed 257-byte buffer, and NUL characters are removed before
          ' parsing.
          If XPnetmRxMsgBytes(_listaCanaisOnline.Item(indiceEquipamento)) > 0 Then
            Array.Clear(dados, 0, dados.Length)
            XPnetmRxMsg(_listaCanaisOnline.Item(indiceEquipamento), dados)

            msg = System.Text.Encoding.ASCII.GetString(dados)
            Dim aux As String = String.Empty

            For Each ch As Char In msg
              If Not ch.Equals(CChar(Chr(0))) Then
                aux = aux + ch
              End If
            Next
            msg = aux

            ' Only messages containing $ are parsed. Fields are split on ; with field 0 holding
            ' the device code.
            If Not msg.Equals("") And msg.Contains("$") Then
              vet = msg.Split(";")

              For Each eq As Equipamentos.stuEQUIPAMENTO In xEQUIPS_ONLINE
                ' Compared as numbers, so codes "01" and "1" match. Every registered device with
                ' that code handles the message.
                If CInt(eq.Codigo) = CInt(vet(0)) Then
                  ' A turn uses field 2 as the direction character and takes its number from
                  ' matriculaAnterior.
                  If vet(1).Equals("GIROU") Then
                    Dim dadosGiro As New stDadosGiro
                    dadosGiro.id_Equip = eq.ID
                    dadosGiro.Equipamento_codigo = eq.Codigo
                    dadosGiro.Matricula = matriculaAnterior
                    dadosGiro.DataHora = Now
                    dadosGiro.Sentido = Convert.ToChar(vet(2))
                    Dim t As New Thread(Sub() GeraEventoGiro(dadosGiro))
                    t.Start()
                  Else
                    If vet(1).Equals("PING") Then
                      XPnetmTxMsg(_listaCanaisOnline.Item(indiceEquipamento), eq.Codigo, ping, ping.Length)
                    ElseIf vet(1).Equals("REGOFF") Then
                      Dim reOffline = RecebeRegistrosOffline(eq, True)

                      XPnetmPollStop(_listaCanaisOnline.Item(indiceEquipamento))
                      XPnetmClose(_listaCanaisOnline.Item(indiceEquipamento))

                      If reOffline.ErroComunicacao Then
                        RaiseEvent SalvarLog(TipoPacoteRegistro.Evento, minhaSessao.TraduzPalavra("Erro:") & " " & reOffline.MensagemErro)
                      Else
                        Dim idColetado As Integer = eq.ID
                        Dim t3 As New Thread(Sub() RaiseEvent ColetouOff(idColetado))
                        t3.Start()
                      End If
                    Else
                      ' Any other field 1 is a person's number. Field 4 equal to S marks an exit.
                      Dim dadosAcesso As New stDadosAcesso

                      dadosAcesso.DataHora = Now
                      dadosAcesso.EhSaida = vet(4).Equals("S")

                      Select Case Convert.ToByte(vet(5))
                        Case 0
                          dadosAcesso.Periferico = TiposPerifericos.Teclado
                        Case 1
                          dadosAcesso.Periferico = TiposPerifericos.Barras
                        Case 2
                          dadosAcesso.Periferico = TiposPerifericos.Proximidade
                        Case 3
                          dadosAcesso.Periferico = TiposPerifericos.Biometria
                        Case 4
                          dadosAcesso.Periferico = TiposPerifericos.Proximidade
                        Case Else
                          dadosAcesso.Periferico = TiposPerifericos.Todos
                      End Select

                      dadosAcesso.Equipamento_codigo = eq.Codigo
                      dadosAcesso.Equipamento_id = eq.ID
                      dadosAcesso.Matricula = vet(1)
                      ' Remembered for the next GIROU on any device.
                      matriculaAnterior = vet(1)

                      Dim t2 As New Thread(Sub() GeraEventoOnline(dadosAcesso))
                      t2.Start()
                    End If
                  End If
                End If
              Next
            End If
          End If

          Thread.Sleep(20)
        End SyncLock
       Catch ex As ThreadAbortException
        Throw
       Catch ex As Exception
        GravaErro(minhaSessao, ex)
       End Try
      Loop
    Catch ex As ThreadAbortException
    Catch ex As Exception
      GravaErro(minhaSessao, ex)
    End Try
  End Sub

  Private Sub GeraEventoGiro(ByVal dados As stDadosGiro)
    RaiseEvent Girou(dados)
  End Sub

  Private Sub GeraEventoOnline(ByVal dados As stDadosAcesso)
    RaiseEvent RegistroOnline(dados)
  End Sub

  ''' <summary>
  ''' TCP devices map to 383; serial devices map to COM minus one, so COM3 gives 2.
  ''' ThreadIniciarOnline derives online TCP channels from this value by subtracting a counter.
  ''' </summary>
  Private Function RetornaCanalComunicacao(Equip As Equipamentos.stuEQUIPAMENTO) As Integer
    If Equip.TipoComunicacao = TipoComunicacao.TcpIP Then
      Return 383
    Else
      Return Equip.PortaCOM - 1
    End If
  End Function

  ''' <summary>
  ''' For TCP, returns PortaTCP from the config column read straight from equipamentos, 2101 by
  ''' default. For serial, returns COM minus one. An id with no row makes Rows(0) throw.
  ''' </summary>
  Private Function RetornaPortaComunicacao(ByVal EquipamentoID As Integer) As Integer
    Dim db As Consultas = New Consultas(minhaSessao)
    Dim E As Equipamentos = New Equipamentos(minhaSessao)
    Dim equip As Equipamentos.stuEQUIPAMENTO = New Equipamentos.stuEQUIPAMENTO
    Dim config As String
    Dim dadosBanco As New DataTable

    dadosBanco = db.RetornaTabela("select config from equipamentos where id = " & EquipamentoID)
    config = dadosBanco.Rows(0).Item(0).ToString

    E.LocalizarEquipamento(EquipamentoID, equip)

    If equip.TipoComunicacao = TipoComunicacao.TcpIP Then
      Dim DadosEquip As stuConfiguracoes = New stuConfiguracoes
      DadosEquip = RetornaConfig(config)
      Return DadosEquip.PortaTCP
    Else
      Return equip.PortaCOM - 1
    End If
  End Function

  ''' <summary>
  ''' The two commands sent through EnviaComando: a 0x02 byte followed by MR or AR.
  ''' </summary>
  Private Function ModoRemoto() As String
    Return Chr(2) & "MR"
  End Function
  Private Function ApagaRegistros() As String
    Return Chr(2) & "AR"
  End Function

  ''' <summary>
  ''' Sends one command, starts polling, and waits for a reply whose characters 3 and 4 read OK. It
  ''' then pauses 500 ms and returns True. A send failure returns False before polling starts; every
  ''' other path stops polling at EndFunc.
  ''' </summary>
  Private Function EnviaComando(ByVal canal As Integer, ByVal equip As Integer, ByVal cmd As String) As Boolean
    Dim msg As Byte()
    Dim msgS As String
    Dim retorno As Boolean = False
    Dim tempo As Integer

    msg = New Byte(100) {}

    If XPnetmTxMsg(canal, equip, cmd, cmd.Length) <> 0 Then
      Return False
    End If

    XPnetmPollStart(canal, INTERVALO_POOLING)
    XPnetmPollTerm(canal, equip, 3)

    tempo = 0
    ' Waits in 50 ms steps. The counter must pass 10000, so the wait gives up after 201 sleeps,
    ' about 10 s.
    Do While XPnetmRxMsgBytes(canal) <= 0
      Thread.Sleep(50)
      tempo += 50

      If tempo > 10000 Then
        GoTo EndFunc
      End If
    Loop

    If XPnetmRxMsg(canal, msg) <> 0 Then
      GoTo EndFunc
    Else
      msgS = System.Text.Encoding.ASCII.GetString(msg)
      msgS = msgS.Substring(3, 2)
      If Not msgS.Equals("OK") Then
        GoTo EndFunc
      End If

      Thread.Sleep(500)
      retorno = True
    End If

EndFunc:
    XPnetmPollStop(canal)

    Return retorno
  End Function

  ''' <summary>
  ''' After checking for firmware 2.1.0 or later, asks with L and T for the stored templates. The
  ''' first reply is a count; each following reply is one person number, added as a placeholder row.
  ''' The rows are then sorted and rebuilt, giving each template a finger letter and a code.
  ''' </summary>
  Public Function RecebeListaDigitais(DadosEquip As Equipamentos.stuEQUIPAMENTO, Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
    Dim canal As Integer
    Dim cmd As String
    Dim equip As Integer
    Dim bytesResposta As Byte()

    Dim resp = New stuRESPOSTA_OFFLINE
    Dim qtdePessoas As UInteger
    Dim idPessoaDigital As String
    Dim idAuxiliar As String = ""
    Dim digitalIndex As Integer

    bytesResposta = Nothing
    Dim firmware As String = Nothing

    Try
      resp = ReceberVersaoFirmware(DadosEquip, firmware)
      If resp.ErroComunicacao Then
        Return resp
      End If

      ' The version gate is shared by the fingerprint transfers, while ApagarDigitaisTodas skips
      ' it. Text that New Version cannot parse throws and is reported by the catch below.
      If New Version(firmware) < New Version("2.1.0") Then
        resp.ErroComunicacao = True
        resp.MensagemErro = minhaSessao.TraduzPalavra("O firmware do seu equipamento está desatualizado. Atualize-o para a versão mais recente.")

        Return resp
      End If

      'o parâmetro Device da biblioteca da Trix tem que ser o número da porta TCP ou COM do equipamento menos 1
      equip = DadosEquip.Codigo
      canal = RetornaCanalComunicacao(DadosEquip)

      cmd = ANSI.GetString(New Byte() {2, Asc("L"c), Asc("T"c)})

      resp = Conecta(DadosEquip.ID)

      If resp.ErroComunicacao Then
        Return resp
      End If

      XPnetmPollStart(canal, INTERVALO_POOLING)
      XPnetmPollTerm(canal, equip, 3)
      XPnetmTxMsg(canal, equip, cmd, cmd.Length)

      resp = RecebeResposta(canal, equip, bytesResposta)

      If resp.ErroComunicacao Then
        Return resp
      End If

      ' The count arrives big-endian, and one reply per template follows it.
      qtdePessoas = BytesToInteger(bytesResposta)

      For i As Int64 = 0 To qtdePessoas - 1
        resp = RecebeResposta(canal, equip, bytesResposta)
        If resp.ErroComunicacao Then
          Return resp
        Else
          idPessoaDigital = BytesToInteger(bytesResposta).ToString

          Lista.IncluirLinha(idPessoaDigital, "", False, False, "", 5)
        End If
      Next

      ' Rebuilds the rows in n_identificador order and numbers each person's templates from 0.
      ' Numbers 7, 5, 7 become 5 A 5-0, 7 A 7-0 and 7 B 7-1, the number-index form ApagarDigitais
      ' splits back apart.
      Lista.DefaultView.Sort = "n_identificador asc"

      Using dt = Lista.DefaultView.ToTable()
        Lista.Rows.Clear()

        For Each row As DataRow In dt.Rows
          idPessoaDigital = row("n_identificador").ToString()

          If idPessoaDigital <> idAuxiliar Then
            idAuxiliar = idPessoaDigital
            digitalIndex = 0
          End If

          Lista.IncluirLinha(idPessoaDigital, CStr(Chr(digitalIndex + 65)), False, False, idPessoaDigital & "-" & digitalIndex.ToString, 5)
          digitalIndex += 1
        Next
      End Using

    Catch ex As Exception
      GravaErro(minhaSessao, ex)
      resp.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro durante a comunicação") & ": " & ex.Message
      resp.ErroComunicacao = True
    Finally
      Try
        XPnetmPollStop(canal)
        Desconecta(DadosEquip, False)
      Catch ex As Exception
        GravaErro(minhaSessao, ex)
      End Try
    End Try

    Return resp
  End Function

  ''' <summary>
  ''' For each row, sends R and T with the 4-byte number and finger index. It expects an OK reply,
  ''' then joins the next four replies into one template. The template replaces the stored one that
  ''' has the same template_codigo. Any failure returns at once, keeping the templates already
  ''' saved.
  ''' </summary>
  Public Function RecebeDigitais(DadosEquip As Equipamentos.stuEQUIPAMENTO, Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
    Dim canal As Integer
    Dim cmd As String
    Dim equip As Integer
    Dim bytesResposta As Byte()
    Dim bufferTemplate As New List(Of Byte)
    Dim idPessoaDigital As UInteger
    Dim row As DataRow
    Dim indexDedo As Byte
    Dim r As stuRESPOSTA_OFFLINE
    Dim sff As New PessoasDigitais(minhaSessao)
    Dim pessoaDigital As PessoasDigitais.stuDIGITAL

    r = New stuRESPOSTA_OFFLINE
    bytesResposta = Nothing

    Dim templateBuffer As New List(Of Byte) 'é preciso usar uma lista por causa do addrange, que recebe um ilist, e o listarray só recebe icollection
    Dim firmware As String = Nothing

    Try
      r = ReceberVersaoFirmware(DadosEquip, firmware)
      If r.ErroComunicacao Then
        Return r
      End If

      If New Version(firmware) < New Version("2.1.0") Then
        r.ErroComunicacao = True
        r.MensagemErro = minhaSessao.TraduzPalavra("O firmware do seu equipamento está desatualizado. Atualize-o para a versão mais recente.")

        Return r
      End If

      'o parâmetro Device da biblioteca da Trix tem que ser o número da porta TCP ou COM do equipamento menos 1
      equip = DadosEquip.Codigo
      canal = RetornaCanalComunicacao(DadosEquip)

      r = Conecta(DadosEquip.ID)

      If r.ErroComunicacao Then
        Return r
      End If

      XPnetmPollStart(canal, INTERVALO_POOLING)
      XPnetmPollTerm(canal, equip, 3)

      For i As Integer = 0 To Lista.Rows.Count - 1
        RaiseEvent Mensagem(minhaSessao.TraduzPalavra("Recebendo") & " " & (i + 1).ToString & " " & minhaSessao.TraduzPalavra("de") & " " & Lista.Rows.Count.ToString)

        row = Lista.Rows(i)

        ' The finger letter becomes an index counted from A, so B gives 1.
        indexDedo = CByte(Asc(row("dedo").ToString) - 65)

        ' Only overflow gets its own message here. A non-numeric number throws
        ' InvalidCastException, which the outer catch reports.
        Try
          idPessoaDigital = CUInt(row("n_identificador").ToString)
        Catch ex As OverflowException
          r.ErroComunicacao = True
          r.MensagemErro = minhaSessao.TraduzPalavra("O") & " " & minhaSessao.TraduzPalavra("número").ToLower & " '" &
                           row("n_identificador").ToString & "' " & minhaSessao.TraduzPalavra("é inválido")

          Return r
        End Try

        bufferTemplate.Clear()
        bufferTemplate.Add(2)
        bufferTemplate.Add(Asc("R"c))
        bufferTemplate.Add(Asc("T"c))
        bufferTemplate.AddRange(IntegerToBytes(idPessoaDigital))
        bufferTemplate.Add(indexDedo)

        cmd = ANSI.GetString(bufferTemplate.ToArray)

        XPnetmTxMsg(canal, equip, cmd, cmd.Length)
        r = RecebeResposta(canal, equip, bytesResposta)

        If r.ErroComunicacao Then
          Return r
        End If

        ' The reply's first byte is skipped, so a three-byte reply whose last two bytes are O and
        ' K passes.
        If Not ANSI.GetString(bytesResposta).Substring(1).Equals("OK") Then
          r.ErroComunicacao = True
          r.MensagemErro = minhaSessao.TraduzPalavra("Houve uma falha ao receber digitais")

          Return r
        End If

        templateBuffer.Clear()

        r = RecebeResposta(canal, equip, bytesResposta)
        If r.ErroComunicacao Then
          Return r
        End If

        templateBuffer.AddRange(bytesResposta)

        r = RecebeResposta(canal, equip, bytesResposta)
        If r.ErroComunicacao Then
          Return r
        End If
        templateBuffer.AddRange(bytesResposta)

        r = RecebeResposta(canal, equip, bytesResposta)
        If r.ErroComunicacao Then
          Return r
        End If
        templateBuffer.AddRange(bytesResposta)

        r = RecebeResposta(canal, equip, bytesResposta)
        If r.ErroComunicacao Then
          Return r
        End If
        templateBuffer.AddRange(bytesResposta)

        ' The stored template is deleted before the new one is inserted, so the whole template is
        ' replaced rather than merged.
        sff.ExcluirDigital(row("template_codigo").ToString)

        pessoaDigital = New PessoasDigitais.stuDIGITAL

        If row("pessoa_id") IsNot DBNull.Value Then
          pessoaDigital.PessoaID = CInt(row("pessoa_id"))
        End If

        pessoaDigital.MatriculaDigital = row("n_identificador").ToString
        pessoaDigital.TemplateCodigo = row("template_codigo").ToString
        pessoaDigital.Master = CBool(row("master"))
        pessoaDigital.Panico = CBool(row("panico"))
        pessoaDigital.TipoBiometria = CShort(row("tipo_biometria"))
        pessoaDigital.Dedo = CType(indexDedo, TiposDeDedos)
        pessoaDigital.Template = templateBuffer.ToArray

        sff.IncluirDigital(pessoaDigital)

      Next

    Catch ex As Exception
      GravaErro(minhaSessao, ex)
      r.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro durante a comunicação") & ": " & ex.Message
      r.ErroComunicacao = True
    Finally
      Try
        XPnetmPollStop(canal)
        Desconecta(DadosEquip, False)
      Catch ex As Exception
        GravaErro(minhaSessao, ex)
      End Try
    End Try

    Return r
  End Function

  ''' <summary>
  ''' For each row, loads the template from pessoas_digitais and sends it with E and T. When the
  ''' number differs from the previous row's, it first sends A and U with finger byte 255 and
  ''' expects OK. Only consecutive rows with the same number share one such command.
  ''' </summary>
  Public Function EnviaDigitais(DadosEquip As Equipamentos.stuEQUIPAMENTO, Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
    Dim canal As Integer
    Dim cmd As String
    Dim equip As Integer
    Dim r As stuRESPOSTA_OFFLINE
    Dim bufferLista As New List(Of Byte)
    Dim bytesResposta As Byte()
    Dim row As DataRow
    Dim idPessoaDigital As UInteger
    Dim template As Byte()
    Dim db As New Consultas(minhaSessao)
    Dim dt As DataTable

    Dim nPessoaAnterior As UInteger = 0

    r = New stuRESPOSTA_OFFLINE
    bytesResposta = Nothing
    Dim firmware As String = Nothing

    Try
      r = ReceberVersaoFirmware(DadosEquip, firmware)
      If r.ErroComunicacao Then
        Return r
      End If

      If New Version(firmware) < New Version("2.1.0") Then
        r.ErroComunicacao = True
        r.MensagemErro = minhaSessao.TraduzPalavra("O firmware do seu equipamento está desatualizado. Atualize-o para a versão mais recente.")

        Return r
      End If

      'o parâmetro Device da biblioteca da Trix tem que ser o número da porta TCP ou COM do equipamento menos 1
      equip = DadosEquip.Codigo
      canal = RetornaCanalComunicacao(DadosEquip)

      r = Conecta(DadosEquip.ID)

      If r.ErroComunicacao Then
        Return r
      End If

      XPnetmPollStart(canal, INTERVALO_POOLING)
      XPnetmPollTerm(canal, equip, 3)

      For i As Integer = 0 To Lista.Rows.Count - 1
        RaiseEvent Mensagem(minhaSessao.TraduzPalavra("Enviando") & " " & (i + 1).ToString & " " & minhaSessao.TraduzPalavra("de") & " " & Lista.Rows.Count.ToString)

        row = Lista.Rows(i)

        Try
          idPessoaDigital = CUInt(row("n_identificador").ToString)
        Catch ex As OverflowException
          r.ErroComunicacao = True
          r.MensagemErro = minhaSessao.TraduzPalavra("O") & " " & minhaSessao.TraduzPalavra("número").ToLower & " '" &
                           row("n_identificador").ToString & "' " & minhaSessao.TraduzPalavra("é inválido")

          Return r
        End Try


        ' Rows(0) requires a stored template for the code. A missing one throws and is reported by
        ' the outer catch.
        dt = db.RetornaTabela("select template from pessoas_digitais where template_codigo = '" & row("template_codigo").ToString.Replace("'", "''") & "'")

        Try
          template = DirectCast(dt.Rows(0)("template"), Byte())
        Finally
          If dt IsNot Nothing Then
            dt.Dispose()
          End If
        End Try

        If nPessoaAnterior <> idPessoaDigital Then
          nPessoaAnterior = idPessoaDigital

          bufferLista.Clear()
          bufferLista.Add(2)
          bufferLista.Add(Asc("A"c))
          bufferLista.Add(Asc("U"c))
          bufferLista.AddRange(IntegerToBytes(idPessoaDigital))
          bufferLista.Add(255)

          cmd = ANSI.GetString(bufferLista.ToArray)
          XPnetmTxMsg(canal, equip, cmd, cmd.Length)

          r = RecebeResposta(canal, equip, bytesResposta)
          If r.ErroComunicacao Then
            Return r
          End If

          If Not ANSI.GetString(bytesResposta).Substring(1).Equals("OK") Then
            r.ErroComunicacao = True
            r.MensagemErro = minhaSessao.TraduzPalavra("Houve uma falha ao apagar digitais")

            Return r
          End If
        End If

        ' The header and four chunks of 100, 100, 100 and 84 bytes cover template indices 0 to
        ' 383. A shorter template throws while being sliced.
        bufferLista.Clear()
        bufferLista.Add(2)
        bufferLista.Add(Asc("E"c))
        bufferLista.Add(Asc("T"c))
        bufferLista.AddRange(IntegerToBytes(idPessoaDigital))

        cmd = ANSI.GetString(bufferLista.ToArray)
        XPnetmTxMsg(canal, equip, cmd, cmd.Length)

        bufferLista.Clear()
        For j As Integer = 0 To 99
          bufferLista.Add(template(j))
        Next

        cmd = ANSI.GetString(bufferLista.ToArray)
        XPnetmTxMsg(canal, equip, cmd, cmd.Length)

        bufferLista.Clear()
        For j As Integer = 100 To 199
          bufferLista.Add(template(j))
        Next

        cmd = ANSI.GetString(bufferLista.ToArray)
        XPnetmTxMsg(canal, equip, cmd, cmd.Length)

        bufferLista.Clear()
        For j As Integer = 200 To 299
          bufferLista.Add(template(j))
        Next

        cmd = ANSI.GetString(bufferLista.ToArray)
        XPnetmTxMsg(canal, equip, cmd, cmd.Length)

        bufferLista.Clear()
        For j As Integer = 300 To 383
          bufferLista.Add(template(j))
        Next

        cmd = ANSI.GetString(bufferLista.ToArray)
        XPnetmTxMsg(canal, equip, cmd, cmd.Length)

        ' A single reply covers the header and all four chunks.
        r = RecebeResposta(canal, equip, bytesResposta)

        If r.ErroComunicacao Then
          Return r
        End If

        If Not ANSI.GetString(bytesResposta).Substring(1).Equals("OK") Then
          r.ErroComunicacao = True
          r.MensagemErro = minhaSessao.TraduzPalavra("Houve uma falha ao enviar digitais")

          Return r
        End If
      Next

    Catch ex As Exception
      GravaErro(minhaSessao, ex)
      r.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro durante a comunicação") & ": " & ex.Message
      r.ErroComunicacao = True
    Finally
      Try
        XPnetmPollStop(canal)
        Desconecta(DadosEquip, False)
      Catch ex As Exception
        GravaErro(minhaSessao, ex)
      End Try
    End Try
    Return r
  End Function

  ''' <summary>
  ''' Each entry has the form number-finger, as RecebeListaDigitais builds them. 123-1 sends A and U
  ''' with number 123 and finger 1, then expects an OK reply.
  ''' </summary>
  Public Function ApagarDigitais(DadosEquip As Equipamentos.stuEQUIPAMENTO, ArrayDigitais() As String) As stuRESPOSTA_OFFLINE
    Dim canal As Integer
    Dim cmd As String
    Dim equip As Integer
    Dim r As stuRESPOSTA_OFFLINE
    Dim bufferLista As New List(Of Byte)
    Dim bytesResposta As Byte()
    Dim digital As String()
    Dim idPessoaDigital As UInteger
    Dim dedoIndex As Byte
    Dim firmware As String = Nothing

    r = New stuRESPOSTA_OFFLINE
    bytesResposta = Nothing

    Try
      r = ReceberVersaoFirmware(DadosEquip, firmware)
      If r.ErroComunicacao Then
        Return r
      End If

      If New Version(firmware) < New Version("2.1.0") Then
        r.ErroComunicacao = True
        r.MensagemErro = minhaSessao.TraduzPalavra("O firmware do seu equipamento está desatualizado. Atualize-o para a versão mais recente.")

        Return r
      End If

      'o parâmetro Device da biblioteca da Trix tem que ser o número da porta TCP ou COM do equipamento menos 1
      equip = DadosEquip.Codigo
      canal = RetornaCanalComunicacao(DadosEquip)

      r = Conecta(DadosEquip.ID)

      If r.ErroComunicacao Then
        Return r
      End If

      XPnetmPollStart(canal, INTERVALO_POOLING)
      XPnetmPollTerm(canal, equip, 3)

      For Each itm In ArrayDigitais
        ' Entries without a dash are skipped silently.
        If Not itm.Contains("-") Then
          Continue For
        End If
        bufferLista.Clear()
        bufferLista.Add(2)
        bufferLista.Add(Asc("A"c))
        bufferLista.Add(Asc("U"c))

        digital = itm.Split("-")

        Try
          idPessoaDigital = CUInt(digital(0))
        Catch ex As OverflowException
          r.ErroComunicacao = True
          r.MensagemErro = minhaSessao.TraduzPalavra("O") & " " & minhaSessao.TraduzPalavra("número").ToLower & " '" &
                           digital(0) & "' " & minhaSessao.TraduzPalavra("é inválido")

          Return r
        End Try

        dedoIndex = CByte(digital(1))

        bufferLista.AddRange(IntegerToBytes(idPessoaDigital))
        bufferLista.Add(dedoIndex)

        cmd = ANSI.GetString(bufferLista.ToArray)

        XPnetmTxMsg(canal, equip, cmd, cmd.Length)
        r = RecebeResposta(canal, equip, bytesResposta)

        If r.ErroComunicacao Then
          Return r
        End If

        If Not ANSI.GetString(bytesResposta).Substring(1).Equals("OK") Then
          r.ErroComunicacao = True
          r.MensagemErro = minhaSessao.TraduzPalavra("Houve uma falha ao apagar digitais")

          Return r
        End If
      Next

    Catch ex As Exception
      GravaErro(minhaSessao, ex)
      r.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro durante a comunicação") & ": " & ex.Message
      r.ErroComunicacao = True
    Finally
      Try
        XPnetmPollStop(canal)
        Desconecta(DadosEquip, False)
      Catch ex As Exception
        GravaErro(minhaSessao, ex)
      End Try
    End Try
    Return r
  End Function

  ''' <summary>
  ''' Sends A and T once to erase every template, with no firmware check first.
  ''' </summary>
  Public Function ApagarDigitaisTodas(DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
    Dim canal As Integer
    Dim cmd As String
    Dim equip As Integer
    Dim r As New stuRESPOSTA_OFFLINE
    Dim bytesResposta As Byte() = Nothing

    Try
      'o parâmetro Device da biblioteca da Trix tem que ser o número da porta TCP ou COM do equipamento menos 1
      equip = DadosEquip.Codigo
      canal = RetornaCanalComunicacao(DadosEquip)

      r = Conecta(DadosEquip.ID)

      If r.ErroComunicacao Then
        Return r
      End If

      XPnetmPollStart(canal, INTERVALO_POOLING)
      XPnetmPollTerm(canal, equip, 3)

      cmd = ANSI.GetString(New Byte() {2, Asc("A"c), Asc("T"c)})

      XPnetmTxMsg(canal, equip, cmd, cmd.Length)
      r = RecebeResposta(canal, equip, bytesResposta)

      If r.ErroComunicacao Then
        Return r
      End If

      If Not ANSI.GetString(bytesResposta).Substring(1).Equals("OK") Then
        r.ErroComunicacao = True
        r.MensagemErro = minhaSessao.TraduzPalavra("Houve uma falha ao apagar digitais")

        Return r
      End If

    Catch ex As Exception
      GravaErro(minhaSessao, ex)
      r.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro durante a comunicação") & ": " & ex.Message
      r.ErroComunicacao = True
    Finally
      Try
        XPnetmPollStop(canal)
        Desconecta(DadosEquip, False)
      Catch ex As Exception
        GravaErro(minhaSessao, ex)
      End Try
    End Try
    Return r
  End Function

  ''' <summary>
  ''' Waits up to about 10 s for a reply and reads it into a 257-byte buffer. It then returns the
  ''' bytes after the first two: a 6-byte reply yields buffer(2) to buffer(5).
  ''' </summary>
  Private Function RecebeResposta(ByVal canal As Integer, ByVal nEquip As Integer, ByRef resp As Byte()) As stuRESPOSTA_OFFLINE
    Dim buffer As Byte()
    Dim result As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
    Dim tempo As Integer

    buffer = New Byte(256) {}

    tempo = 0
    Do While XPnetmRxMsgBytes(canal) <= 0
      Thread.Sleep(50)
      tempo += 50

      If tempo > 10000 Then
        result.ErroComunicacao = True
        result.MensagemErro = "Não foi possível receber dados do equipamento"
        Return result
      End If
    Loop

    ' The size is taken before XPnetmRxMsg reads the message, and it decides how many bytes are
    ' copied.
    Dim tamRespostaRecebido = XPnetmRxMsgBytes(canal)
    If XPnetmRxMsg(canal, buffer) <> 0 Then
      result.ErroComunicacao = True
      result.MensagemErro = "Não foi possível receber dados do equipamento"
      Return result
    End If

    ReDim resp(tamRespostaRecebido - 1 - 2)

    For i As Integer = 2 To tamRespostaRecebido - 1
      resp(i - 2) = buffer(i)
    Next

    Return result
  End Function

  ''' <summary>
  ''' Reads the bytes big-endian, so {0, 0, 1, 2} gives 1*256 + 2 = 258. An empty array gives 0.
  ''' </summary>
  Private Function BytesToInteger(bytes As Byte()) As UInteger
    Dim i As UInteger = 0
    Dim tamanho As Integer = bytes.Length

    For j As Integer = 0 To tamanho - 1
      i += bytes(j) * CUInt(Math.Pow(256, (tamanho - 1) - j))
    Next

    Return i
  End Function


  ''' <summary>
  ''' Splits the value into four big-endian bytes, so 258 gives {0, 0, 1, 2}, the inverse of
  ''' BytesToInteger. \ binds tighter than Mod, so each line divides first and then takes the
  ''' remainder.
  ''' </summary>
  Private Function IntegerToBytes(ByVal n As UInteger) As Byte()
    Dim val(3) As Byte

    val(0) = n \ 256 \ 256 \ 256 Mod 256
    val(1) = n \ 256 \ 256 Mod 256
    val(2) = n \ 256 Mod 256
    val(3) = n Mod 256

    Return val
  End Function

  ''' <summary>
  ''' Calls the one-argument overload with Nothing.
  ''' </summary>
  Public Function CapturaScannerSuprema() As ScannersDigitais.TemplateScanner
    Return CapturaScannerSuprema(Nothing)
  End Function
End Class
