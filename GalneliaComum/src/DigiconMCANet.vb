' Drives an access-control terminal over TCP. Each public operation loads the terminal's settings
' from the stored backslash-separated configuration string, opens a socket through Conectar,
' exchanges one or more framed packets through EnviaRecebePacote and closes the socket again.
' Every packet starts with a 10-byte header: four constant bytes, the equipment code, the command
' byte, a big-endian payload length and a one-byte additive checksum, followed by the payload. An
' optional thread running FazPooling keeps a connection open, answers the terminal's polls, turns
' unsolicited punch and turnstile packets into events and, after a quiet period, pulls the stored
' offline punches. The socket, stream, current equipment and parsed configuration are fields that
' all these methods read and replace, and the polling loop and EnviaRespostaOnline take turns on
' the stream through lockSTREAM.
Imports Galnelia.DBA
Imports Galnelia.Traducao
Imports vhc
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO
Imports Griaule.Biometrics
Imports System.Text
Imports System.Windows.Forms

Partial Public Class DigiconMCANet
    Implements IEquipamentoOffline

#Region "COMANDOS"
    ''' <summary>
    ''' Stored as a backslash-separated string by RetornaString and read back by
    ''' RetornaConfigEquipamento. A new field needs both, after index 35.
    ''' </summary>
    Public Structure McaNetConfig
        'Configuração de Rede
        Public SenhaTecnica As String
        ''' <summary>
        ''' SenhaTecnica through PortaCom are fields 0 to 22 of the stored string.
        ''' RetornaConfigEquipamento reads them unconditionally, so a non-empty stored string with
        ''' fewer than 23 fields makes it throw.
        ''' </summary>
        Public TipoComunicacao As DigiconMCANet.McaNetTipoCom
        Public TipoCanalComunicacao As DigiconMCANet.McaNetTipoCanal
        Public UtilizaLista As Boolean
        Public CfgTeclado As DigiconMCANet.McaNetTipoEntradaDados
        Public CfgBarras As DigiconMCANet.McaNetTipoEntradaDados
        Public CfgProximidade As DigiconMCANet.McaNetTipoEntradaDados
        Public CfgMifare As DigiconMCANet.McaNetTipoEntradaDados
        Public CfgBiometria As DigiconMCANet.McaNetTipoEntradaDados
        ''' <summary>
        ''' Kept as a plain byte with no enum. EnviaConfiguracoes sends it unchanged, and
        ''' RecebeConfiguracoes stores whatever byte the terminal reports.
        ''' </summary>
        Public TipoProximidade As Byte
        Public TipoBiometria As Byte
        Public Acionamento1Config As DigiconMCANet.McaNetTipoAcionamentos
        Public Acionamento2Config As DigiconMCANet.McaNetTipoAcionamentos
        Public ReleConfig As DigiconMCANet.McaNetTipoAcionamentos
        ''' <summary>
        ''' In the configuration payload each Tempo byte travels right after its matching Config
        ''' byte, not in the order these fields are declared.
        ''' </summary>
        Public Acionamento1Tempo As Byte
        Public Acionamento2Tempo As Byte
        Public ReleTempo As Byte
        Public Sensor1Config As DigiconMCANet.McaNetTipoSensor
        Public Sensor2Config As DigiconMCANet.McaNetTipoSensor
        Public TcpIPUsaDHCP As Boolean
        Public TcpIPSubRede As String
        Public TcpIPGateway As String
        ''' <summary>
        ''' Used only as the TCP port for Conectar, with 3000 when the stored string is empty.
        ''' RecebeConfiguracoes keeps it, because it never reads a port from the reply.
        ''' </summary>
        Public PortaCom As Short
        'Configuração de rele e sensors
        Public EstadoAcionamento1 As DigiconMCANet.McaNetEstadoRele
        ''' <summary>
        ''' Fields 23 to 27 of the stored string. Each is read only when the string reaches its
        ''' index, so shorter strings keep the NormalmenteAberto and Acionado defaults.
        ''' </summary>
        Public EstadoAcionamento2 As DigiconMCANet.McaNetEstadoRele
        Public EstadoRele As DigiconMCANet.McaNetEstadoRele
        Public EstadoSensor1 As DigiconMCANet.McaNetEstadoGerarEventoSensor
        Public EstadoSensor2 As DigiconMCANet.McaNetEstadoGerarEventoSensor
        ' Standard messages: each style is the list position in the configuration window, each
        ' text the two display lines of 16 characters.
        Public TipoMsgPadrao As Byte
        ''' <summary>
        ''' Fields 28 to 35 are read only when all eight are present. The texts pass through
        ''' TextoDisplay, which cuts or pads them to 32 characters.
        ''' </summary>
        Public MsgPadrao As String
        Public TipoMsgEntrada As Byte
        Public MsgEntrada As String
        Public TempoMsgEntrada As Byte
        Public TipoMsgSaida As Byte
        Public MsgSaida As String
        Public TempoMsgSaida As Byte
    End Structure

    ''' <summary>
    ''' The byte value goes straight into byte 7 of the configuration payload.
    ''' </summary>
    Public Enum McaNetTipoCom As Byte
        Offline = 0
        Online = 1
        OnOff = 2
    End Enum

    ''' <summary>
    ''' Sent as byte 9 of the configuration payload.
    ''' </summary>
    Public Enum McaNetTipoCanal As Byte
        TcpIPServer = 0
        Usb = 1
    End Enum

    ''' <summary>
    ''' One value per input device fills bytes 11 to 15 of the configuration payload, in the order
    ''' of the Cfg fields.
    ''' </summary>
    Public Enum McaNetTipoEntradaDados As Byte
        Desativado = 0
        PerguntaES = 1
        Entrada = 2
        Saida = 3
    End Enum

    ''' <summary>
    ''' Configuration bytes for the two actuators and the relay, sent at payload bytes 18, 20 and
    ''' 22.
    ''' </summary>
    Public Enum McaNetTipoAcionamentos As Byte
        Desativado = 0
        Agenda = 1
        Acionado = 2
        Entrada = 3
        Saida = 4
        Ambos = 5
    End Enum

    ''' <summary>
    ''' Sensor configuration bytes, sent at payload bytes 24 and 25.
    ''' </summary>
    Public Enum McaNetTipoSensor As Byte
        Desativado = 0
        CatracaEntrada = 1
        CatracaSaida = 2
        AcionaAcionamento1 = 3
        AcionaAcionamento2 = 4
        AcionaRele = 5
    End Enum

    ''' <summary>
    ''' Idle states of the two actuators and the relay, sent at payload bytes 26 to 28.
    ''' </summary>
    Public Enum McaNetEstadoRele As Byte
        NormalmenteAberto = 0
        NormalmenteFechado = 1
    End Enum

    ''' <summary>
    ''' Sensor states, sent at payload bytes 29 and 30.
    ''' </summary>
    Public Enum McaNetEstadoGerarEventoSensor As Byte
        Acionado = 0
        Desligado = 1
    End Enum

    ''' <summary>
    ''' Built by FazPooling from an unsolicited online-punch packet and passed to the RegistroOnline
    ''' event on a thread of its own.
    ''' </summary>
    Public Structure McaNetRegistro
        Public EquipamentoID As Integer
        Public NIdentificador As String
        Public DataHora As Date
        Public EhSaida As Boolean
        ''' <summary>
        ''' Cast directly from the last payload byte, so a byte outside 0 to 4 is kept as an unnamed
        ''' value.
        ''' </summary>
        Public Periferico As DigiconMCANet.McaNetTipoPeriferico
    End Structure

    ''' <summary>
    ''' Peripheral byte of a punch. RecebePacoteRegistros maps it to the program-wide peripheral
    ''' types.
    ''' </summary>
    Public Enum McaNetTipoPeriferico As Byte
        Teclado = 0
        CodBarras = 1
        Proximidade = 2
        Mifare = 3
        Biometria = 4
    End Enum

    ''' <summary>
    ''' Error codes carried in byte 7 of an acknowledgement header. RetornaMSGErro turns each
    ''' non-zero code into a translated message.
    ''' </summary>
    Public Enum McaNetRespostas As Byte
        OK = 0
        FalhaLeituraCabecalho = 1
        FalhaChecagemConstante = 2
        QuebraComunicacao = 3
        TamanhoRecebidoDiferente = 4
        ComandoInvalido = 5
        ErroDeCheckSum = 6
        NumeroErrado = 7
        BiometriaDesativada = 8
        ErroBiometria = 9
        ArquivoInvalido = 10
        TamRegExcedido = 11
    End Enum

    ''' <summary>
    ''' Values are the command bytes on the wire. Codes 0 to 12 are answered with an acknowledgement
    ''' only. Codes from 170 are requested and answered with data under the same code, and 171, 172
    ''' and 175 arrive unrequested in the polling loop.
    ''' </summary>
    Public Enum McaNetComandos As Byte
        'COMANDOS
        EnviarConfiguracoes = 0
        ResponderOnline = 1
        EnviarDataHora = 2
        ApagarUltimoPacote = 3
        RecuperarRegistros = 4
        EnviarPooling = 5
        EnviarDigital = 6
        ApagarDigital = 7
        ApagarTodasDigitais = 8
        EnviarFirmware = 9
        EnviarPessoas = 10
        EnviarHorarios = 11
        EnviarMensagens = 12
        ' RESPOSTAS
        ReceberConfiguracoes = 170
        RegistroOnline = 171
        GiroCatraca = 172
        ReceberQuantidadeRegs = 173
        ReceberPacoteRegs = 174
        RecebeuPooling = 175
        ReceberListaMatriculasDigital = 176
        ReceberDigital = 177
        ReceberVersaoFirmware = 178
        ReceberInformacoesBiometria = 179
        ReceberMensagens = 180
    End Enum

    ''' <summary>
    ''' Type byte that comes first in the biometrics information reply read by
    ''' ReceberInformacoesBiometria.
    ''' </summary>
    Public Enum TipoBiometria As Byte
        Desativado = 0
        Sagem = 1
    End Enum
#End Region

#Region "CONFIGURACOES"
    ''' <summary>
    ''' Seconds that Conectar waits for the socket to connect. Multiplied by 1000, it also gives the
    ''' stream read and write timeouts in milliseconds.
    ''' </summary>
    Dim myTIMEOUT As Double = 3
    Dim myPOOL_TIME As Double = 0.5
    '
    Dim myCLIENT As TcpClient
    Dim mySTREAM As NetworkStream
    ''' <summary>
    ''' Held by FazPooling for each whole loop pass and by EnviaRespostaOnline, so the two never
    ''' exchange packets on the stream at the same time.
    ''' </summary>
    Dim lockSTREAM As New Object
    ''' <summary>
    ''' Set True only by the SocketAccepted callback and back to False by Desconectar. Conectar
    ''' polls it to learn whether the connection succeeded.
    ''' </summary>
    Dim IsConnected As Boolean
    '
    Dim ultimo_estado_conectado As Boolean
    ''' <summary>
    ''' Collects every punch parsed by RecebePacoteRegistros until ApagaListaDadosOffline clears it
    ''' or RecebeColetaOffEmOn swaps in a new list.
    ''' </summary>
    Dim lstDADOS_OFF As New List(Of stuDADOSOFFLINE)

#End Region

#Region "CLASSES LIVRES"
    Dim minhaSESSAO As Sessao
#End Region

#Region "PUBLICOS"
    ''' <summary>
    ''' The equipment being served. Every public operation overwrites it with its argument, and the
    ''' packet header takes its Codigo.
    ''' </summary>
    Dim stuEQUIP As Equipamentos.stuEQUIPAMENTO
    ''' <summary>
    ''' Parsed from stuEQUIP.Config at the start of each Conectar, so changes made to it last only
    ''' until the next connection.
    ''' </summary>
    Dim stuMCANETCFG As McaNetConfig
    ''' <summary>
    ''' Polling thread started by LigaOnline. Desconectar joins it unless called with
    ''' NaoFinalizarOnline.
    ''' </summary>
    Dim thrONLINE As Thread
    '
    Dim fechar As Boolean

#End Region

#Region "EVENTOS"
    ''' <summary>
    ''' Raised from a thread started for each punch, so handlers do not hold up the polling loop.
    ''' </summary>
    Public Event RegistroOnline(ByVal Registro As McaNetRegistro)
    ''' <summary>
    ''' Raised on a thread of its own. EhSaida is True when the first payload byte of the turnstile
    ''' packet is 1.
    ''' </summary>
    Public Event SensorGiroCatraca(ByVal EquipamentoID As Integer, ByVal EhSaida As Boolean)
    ''' <summary>
    ''' Raised by the polling thread, inside lockSTREAM, whenever its connected flag changes.
    ''' </summary>
    Public Event MudouEstadoOnline(ByVal Conectado As Boolean, ByVal EquipamentoID As Integer)
    ''' <summary>
    ''' Raised by the polling thread for any exception in a loop pass; the loop then carries on with
    ''' the next pass.
    ''' </summary>
    Public Event GerouException(ByVal ex As Exception)
    Public Event Mensagem(ByVal Texto As String) Implements IEquipamentoOffline.Mensagem
    Public Event LogComunicacao(ByVal Texto As String)
    ''' <summary>
    ''' Raised by RecebeColetaOffEmOn with the punches just collected. That list is cleared as soon
    ''' as the handlers return.
    ''' </summary>
    Public Event ReceberRegistrosOff(ByVal RegistrosOff As List(Of stuDADOSOFFLINE))
#End Region

#Region "METODOS PUBLICOS"
    ''' <summary>
    ''' Keeps the session used for translations, database queries and error logging. No connection
    ''' is opened here.
    ''' </summary>
    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#Region "CONFIGURACOES"
    ReadOnly Property EquipamentoID As Integer
        Get
            Return stuEQUIP.ID
        End Get
    End Property

    ''' <summary>
    ''' With the default argument it sets fechar and waits for the polling thread to finish.
    ''' FazPooling therefore passes True, because a join on its own thread would never return, and
    ''' Conectar passes True as well. Every connect-send-disconnect operation ends with the default
    ''' call, so running one while the online loop is active also ends that loop.
    ''' </summary>
    Private Sub Desconectar(Optional ByVal NaoFinalizarOnline As Boolean = False)
        IsConnected = False
        If NaoFinalizarOnline = False Then
            fechar = True
            If Not thrONLINE Is Nothing Then
                ' Blocks until FazPooling notices fechar, which can take one loop pass plus any
                ' exchange or download then in progress.
                thrONLINE.Join()
            End If
        End If
        '
        ultimo_estado_conectado = False
        '
        'FINALIZA CONEXAO
        '
        If Not mySTREAM Is Nothing Then
            mySTREAM.Close()
            mySTREAM.Dispose()
        End If
        If Not myCLIENT Is Nothing Then
            myCLIENT.Close()
        End If
        ' FazPooling tests these references to decide when to reconnect, and EnviaRecebePacote
        ' tests them to report that the terminal is not connected.
        mySTREAM = Nothing
        myCLIENT = Nothing
        '
        'ZERA O THREAD PARA PERMITIR QUE POSSA SER INICIADO NOVAMENTE
        '
        If NaoFinalizarOnline = False Then
            fechar = True
            thrONLINE = Nothing
        Else
            Threading.Thread.Sleep(200)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when SocketAccepted reports success within myTIMEOUT seconds. It reloads
    ''' stuMCANETCFG from stuEQUIP.Config, so callers set stuEQUIP first, and it closes any earlier
    ''' socket without stopping the polling thread.
    ''' </summary>
    Private Function Conectar() As Boolean
        Dim DataInicio As Date
        Dim Diferenca As TimeSpan
        '
        Conectar = False
        stuMCANETCFG = RetornaConfigEquipamento(stuEQUIP.Config)
        '
        If Not myCLIENT Is Nothing Then
            Desconectar(True)
        End If
        '
        myCLIENT = New TcpClient()
        '
        Try
            ' Connects asynchronously to the equipment IP on PortaCom. The result arrives in
            ' SocketAccepted on another thread, and this method only watches IsConnected.
            myCLIENT.BeginConnect(stuEQUIP.IP, stuMCANETCFG.PortaCom, AddressOf SocketAccepted, Nothing)
            DataInicio = Now
            ' Polls every 50 ms. A refused connection is not signalled to this loop, so a failure
            ' always costs the full 3 seconds.
            Do While IsConnected = False
                System.Threading.Thread.Sleep(50)
                Diferenca = DateTime.Now.Subtract(DataInicio)
                If Diferenca.TotalSeconds >= myTIMEOUT Then
                    Exit Do
                End If
            Loop
            '
            If IsConnected = True Then
                Conectar = True
                ultimo_estado_conectado = True
            End If
            '
            mySTREAM = myCLIENT.GetStream
            ' 3 seconds gives 3000 ms for each blocking read or write on the stream.
            mySTREAM.ReadTimeout = (myTIMEOUT * 1000)
            mySTREAM.WriteTimeout = mySTREAM.ReadTimeout
        Catch ex As Exception
            Conectar = False
        End Try
    End Function

    ''' <summary>
    ''' An empty or Nothing string returns the defaults set below, with port 3000 and the keyboard
    ''' asking for the direction. A non-empty string needs at least 23 fields and numeric text
    ''' wherever a byte or Boolean is expected, or the index access and conversions throw to the
    ''' caller.
    ''' </summary>
    Public Function RetornaConfigEquipamento(ByVal Config As String) As McaNetConfig
        Dim V() As String

        RetornaConfigEquipamento = New McaNetConfig
        RetornaConfigEquipamento.PortaCom = 3000
        RetornaConfigEquipamento.SenhaTecnica = ""
        RetornaConfigEquipamento.TipoCanalComunicacao = McaNetTipoCanal.TcpIPServer
        RetornaConfigEquipamento.TipoComunicacao = McaNetTipoCom.Offline
        RetornaConfigEquipamento.CfgTeclado = McaNetTipoEntradaDados.PerguntaES
        RetornaConfigEquipamento.CfgBarras = McaNetTipoEntradaDados.Desativado
        RetornaConfigEquipamento.CfgProximidade = McaNetTipoEntradaDados.Desativado
        RetornaConfigEquipamento.CfgMifare = McaNetTipoEntradaDados.Desativado
        RetornaConfigEquipamento.CfgBiometria = McaNetTipoEntradaDados.Desativado
        RetornaConfigEquipamento.Acionamento1Config = McaNetTipoAcionamentos.Desativado
        RetornaConfigEquipamento.Acionamento2Config = McaNetTipoAcionamentos.Desativado
        RetornaConfigEquipamento.ReleConfig = McaNetTipoAcionamentos.Desativado
        RetornaConfigEquipamento.Sensor1Config = McaNetTipoSensor.Desativado
        RetornaConfigEquipamento.Sensor2Config = McaNetTipoSensor.Desativado
        RetornaConfigEquipamento.EstadoAcionamento1 = McaNetEstadoRele.NormalmenteAberto
        RetornaConfigEquipamento.EstadoAcionamento2 = McaNetEstadoRele.NormalmenteAberto
        RetornaConfigEquipamento.EstadoRele = McaNetEstadoRele.NormalmenteAberto
        RetornaConfigEquipamento.EstadoSensor1 = McaNetEstadoGerarEventoSensor.Acionado
        RetornaConfigEquipamento.EstadoSensor2 = McaNetEstadoGerarEventoSensor.Acionado
        RetornaConfigEquipamento.TipoMsgPadrao = 1
        RetornaConfigEquipamento.MsgPadrao = ""
        RetornaConfigEquipamento.TipoMsgEntrada = 1
        RetornaConfigEquipamento.MsgEntrada = ""
        RetornaConfigEquipamento.TipoMsgSaida = 1
        RetornaConfigEquipamento.MsgSaida = ""
        '
        If IsNothing(Config) OrElse (Config.Length = 0) Then
            Exit Function
        End If
        '
        V = Config.Split("\")
        RetornaConfigEquipamento.SenhaTecnica = V(0)
        RetornaConfigEquipamento.TipoComunicacao = CByte(V(1))
        RetornaConfigEquipamento.TipoCanalComunicacao = CByte(V(2))
        RetornaConfigEquipamento.UtilizaLista = CBool(V(3))
        RetornaConfigEquipamento.CfgTeclado = CByte(V(4))
        RetornaConfigEquipamento.CfgBarras = CByte(V(5))
        RetornaConfigEquipamento.CfgProximidade = CByte(V(6))
        RetornaConfigEquipamento.CfgMifare = CByte(V(7))
        RetornaConfigEquipamento.CfgBiometria = CByte(V(8))
        RetornaConfigEquipamento.TipoProximidade = CByte(V(9))
        RetornaConfigEquipamento.TipoBiometria = CByte(V(10))
        RetornaConfigEquipamento.Acionamento1Config = CByte(V(11))
        RetornaConfigEquipamento.Acionamento2Config = CByte(V(12))
        RetornaConfigEquipamento.ReleConfig = CByte(V(13))
        RetornaConfigEquipamento.Acionamento1Tempo = CByte(V(14))
        RetornaConfigEquipamento.Acionamento2Tempo = CByte(V(15))
        RetornaConfigEquipamento.ReleTempo = CByte(V(16))
        RetornaConfigEquipamento.Sensor1Config = CByte(V(17))
        RetornaConfigEquipamento.Sensor2Config = CByte(V(18))
        RetornaConfigEquipamento.TcpIPUsaDHCP = CBool(V(19))
        RetornaConfigEquipamento.TcpIPSubRede = V(20)
        RetornaConfigEquipamento.TcpIPGateway = V(21)
        RetornaConfigEquipamento.PortaCom = CShort(V(22))
        'Estado dos equipamentos
        If V.Length > 23 Then
            RetornaConfigEquipamento.EstadoAcionamento1 = CByte(V(23))
        End If
        If V.Length > 24 Then
            RetornaConfigEquipamento.EstadoAcionamento2 = CByte(V(24))
        End If
        If V.Length > 25 Then
            RetornaConfigEquipamento.EstadoRele = CByte(V(25))
        End If
        If V.Length > 26 Then
            RetornaConfigEquipamento.EstadoSensor1 = CByte(V(26))
        End If
        If V.Length > 27 Then
            RetornaConfigEquipamento.EstadoSensor2 = CByte(V(27))
        End If
        ' The message fields are all-or-nothing: a string of 30 fields ignores fields 28 and 29.
        If V.Length > 35 Then
            RetornaConfigEquipamento.TipoMsgPadrao = CByte(V(28))
            RetornaConfigEquipamento.MsgPadrao = V(29)
            RetornaConfigEquipamento.TipoMsgEntrada = CByte(V(30))
            RetornaConfigEquipamento.MsgEntrada = V(31)
            RetornaConfigEquipamento.TempoMsgEntrada = CByte(V(32))
            RetornaConfigEquipamento.TipoMsgSaida = CByte(V(33))
            RetornaConfigEquipamento.MsgSaida = V(34)
            RetornaConfigEquipamento.TempoMsgSaida = CByte(V(35))
        End If
    End Function

    ''' <summary>
    ''' Writes all 36 fields in the order RetornaConfigEquipamento reads them, so the two must
    ''' change together.
    ''' </summary>
    Public Function RetornaString(ByVal stuCONFIG As McaNetConfig) As String
        ' Fields are converted implicitly: enums as their byte number and Booleans as True or
        ' False, which CBool reads back. A backslash inside SenhaTecnica, the network texts or the
        ' messages would split into an extra field and shift every later index when the string is
        ' read back.
        Dim V(35) As String
        '
        V(0) = stuCONFIG.SenhaTecnica
        V(1) = CByte(stuCONFIG.TipoComunicacao)
        V(2) = CByte(stuCONFIG.TipoCanalComunicacao)
        V(3) = stuCONFIG.UtilizaLista
        V(4) = CByte(stuCONFIG.CfgTeclado)
        V(5) = CByte(stuCONFIG.CfgBarras)
        V(6) = CByte(stuCONFIG.CfgProximidade)
        V(7) = CByte(stuCONFIG.CfgMifare)
        V(8) = CByte(stuCONFIG.CfgBiometria)
        V(9) = stuCONFIG.TipoProximidade
        V(10) = stuCONFIG.TipoBiometria
        V(11) = CByte(stuCONFIG.Acionamento1Config)
        V(12) = CByte(stuCONFIG.Acionamento2Config)
        V(13) = CByte(stuCONFIG.ReleConfig)
        V(14) = stuCONFIG.Acionamento1Tempo
        V(15) = stuCONFIG.Acionamento2Tempo
        V(16) = stuCONFIG.ReleTempo
        V(17) = CByte(stuCONFIG.Sensor1Config)
        V(18) = CByte(stuCONFIG.Sensor2Config)
        V(19) = stuCONFIG.TcpIPUsaDHCP
        V(20) = stuCONFIG.TcpIPSubRede
        V(21) = stuCONFIG.TcpIPGateway
        V(22) = stuCONFIG.PortaCom
        V(23) = CByte(stuCONFIG.EstadoAcionamento1)
        V(24) = CByte(stuCONFIG.EstadoAcionamento2)
        V(25) = CByte(stuCONFIG.EstadoRele)
        V(26) = CByte(stuCONFIG.EstadoSensor1)
        V(27) = CByte(stuCONFIG.EstadoSensor2)
        V(28) = stuCONFIG.TipoMsgPadrao
        V(29) = stuCONFIG.MsgPadrao
        V(30) = stuCONFIG.TipoMsgEntrada
        V(31) = stuCONFIG.MsgEntrada
        V(32) = stuCONFIG.TempoMsgEntrada
        V(33) = stuCONFIG.TipoMsgSaida
        V(34) = stuCONFIG.MsgSaida
        V(35) = stuCONFIG.TempoMsgSaida
        '
        Return Join(V, "\")
    End Function
#End Region

#Region "COMUNICACOES"
    ''' <summary>
    ''' Sends all settings with command 0 and checks only the acknowledgement. The 31-byte payload
    ''' holds: bytes 0-1, the equipment code high and low; 2-6, the password characters; 7, the
    ''' communication type; 8, the turnstile flag from the equipment record; 9, the channel; 10, the
    ''' list flag; 11-15, the input modes; 16-17, the proximity and biometric types; 18-23, the
    ''' actuator and relay config/time pairs; 24-25, the sensors; 26-30, the idle states.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        Dim DADOS(30) As Byte
        Dim RESP As New stuRESPOSTA_OFFLINE

        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If

        ' Forces the password to exactly five characters, cutting longer ones and left-padding
        ' shorter ones with zeros, so '12' becomes '00012'. This edits the shared stuMCANETCFG,
        ' but the next Conectar reloads it from the stored string.
        If stuMCANETCFG.SenhaTecnica.Length >= 5 Then
            stuMCANETCFG.SenhaTecnica = stuMCANETCFG.SenhaTecnica.Substring(0, 5)
        Else
            stuMCANETCFG.SenhaTecnica = stuMCANETCFG.SenhaTecnica.PadLeft(5, "0")
        End If
        '
        Try
            Dim i As Integer
            Dim CODIGO As Integer = stuEQUIP.Codigo
            '
            DADOS(0) = Int(CODIGO / 256)
            DADOS(1) = CODIGO Mod 256
            For i = 0 To 4
                DADOS(2 + i) = Asc(stuMCANETCFG.SenhaTecnica.Chars(i))
            Next
            DADOS(7) = CByte(stuMCANETCFG.TipoComunicacao)
            ' Bytes 8 and 10 stay 0 unless their flag is set, because a new byte array starts
            ' zeroed.
            If stuEQUIP.Catraca = True Then
                DADOS(8) = 1
            End If
            DADOS(9) = CByte(stuMCANETCFG.TipoCanalComunicacao)
            If stuMCANETCFG.UtilizaLista = True Then
                DADOS(10) = 1
            End If
            DADOS(11) = CByte(stuMCANETCFG.CfgTeclado)
            DADOS(12) = CByte(stuMCANETCFG.CfgBarras)
            DADOS(13) = CByte(stuMCANETCFG.CfgProximidade)
            DADOS(14) = CByte(stuMCANETCFG.CfgMifare)
            DADOS(15) = CByte(stuMCANETCFG.CfgBiometria)
            DADOS(16) = CByte(stuMCANETCFG.TipoProximidade)
            DADOS(17) = CByte(stuMCANETCFG.TipoBiometria)
            DADOS(18) = CByte(stuMCANETCFG.Acionamento1Config)
            DADOS(19) = CByte(stuMCANETCFG.Acionamento1Tempo)
            DADOS(20) = CByte(stuMCANETCFG.Acionamento2Config)
            DADOS(21) = CByte(stuMCANETCFG.Acionamento2Tempo)
            DADOS(22) = CByte(stuMCANETCFG.ReleConfig)
            DADOS(23) = CByte(stuMCANETCFG.ReleTempo)
            DADOS(24) = CByte(stuMCANETCFG.Sensor1Config)
            DADOS(25) = CByte(stuMCANETCFG.Sensor2Config)
            'Estado dos equipamentos
            DADOS(26) = CByte(stuMCANETCFG.EstadoAcionamento1)
            DADOS(27) = CByte(stuMCANETCFG.EstadoAcionamento2)
            DADOS(28) = CByte(stuMCANETCFG.EstadoRele)
            DADOS(29) = CByte(stuMCANETCFG.EstadoSensor1)
            DADOS(30) = CByte(stuMCANETCFG.EstadoSensor2)
            '
            Call EnviaRecebePacote(McaNetComandos.EnviarConfiguracoes, DADOS, RESP)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " na comunicação: " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function


    ''' <summary>
    ''' Reads the settings with command 170, in the payload layout EnviaConfiguracoes sends, and
    ''' writes them into DadosEquip.Config. Bytes 0-1 and the turnstile byte 8 are ignored. Fields
    ''' the method never reads from the reply (DHCP, network texts, port, messages) keep the values
    ''' Conectar loaded from the stored string. DadosEquip.Config changes only when everything
    ''' succeeds.
    ''' </summary>
    Public Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Dim DADOS() As Byte
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            DADOS = EnviaRecebePacote(McaNetComandos.ReceberConfiguracoes, Nothing, RESP)
            ' The socket is closed right after the exchange, so none of the returns or parsing
            ' below can leave it open.
            Call Desconectar()
            '
            If RESP.ErroComunicacao = True Then Return RESP
            ' 26 bytes cover everything up to the second sensor. The five state bytes are read
            ' only when the reply reaches 31 bytes, as tested below.
            If DADOS.Length < 26 Then
                RESP.ErroComunicacao = True
                RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
                Return RESP
            End If
            '
            'TRANSFORMA EM VARIAVEIS
            '
            stuMCANETCFG.SenhaTecnica = ""
            For i As Integer = 0 To 4
                ' Each byte becomes one character through Chr, the reverse of the Asc used when
                ' sending.
                stuMCANETCFG.SenhaTecnica &= Chr(DADOS(2 + i))
            Next
            stuMCANETCFG.TipoComunicacao = CType(DADOS(7), McaNetTipoCom)
            stuMCANETCFG.TipoCanalComunicacao = CType(DADOS(9), McaNetTipoCanal)
            stuMCANETCFG.UtilizaLista = (DADOS(10) = 1)
            stuMCANETCFG.CfgTeclado = CType(DADOS(11), McaNetTipoEntradaDados)
            stuMCANETCFG.CfgBarras = CType(DADOS(12), McaNetTipoEntradaDados)
            stuMCANETCFG.CfgProximidade = CType(DADOS(13), McaNetTipoEntradaDados)
            stuMCANETCFG.CfgMifare = CType(DADOS(14), McaNetTipoEntradaDados)
            stuMCANETCFG.CfgBiometria = CType(DADOS(15), McaNetTipoEntradaDados)
            stuMCANETCFG.TipoProximidade = DADOS(16)
            stuMCANETCFG.TipoBiometria = DADOS(17)
            stuMCANETCFG.Acionamento1Config = CType(DADOS(18), McaNetTipoAcionamentos)
            stuMCANETCFG.Acionamento1Tempo = DADOS(19)
            stuMCANETCFG.Acionamento2Config = CType(DADOS(20), McaNetTipoAcionamentos)
            stuMCANETCFG.Acionamento2Tempo = DADOS(21)
            stuMCANETCFG.ReleConfig = CType(DADOS(22), McaNetTipoAcionamentos)
            stuMCANETCFG.ReleTempo = DADOS(23)
            stuMCANETCFG.Sensor1Config = CType(DADOS(24), McaNetTipoSensor)
            stuMCANETCFG.Sensor2Config = CType(DADOS(25), McaNetTipoSensor)
            If DADOS.Length > 30 Then
                stuMCANETCFG.EstadoAcionamento1 = CType(DADOS(26), McaNetEstadoRele)
                stuMCANETCFG.EstadoAcionamento2 = CType(DADOS(27), McaNetEstadoRele)
                stuMCANETCFG.EstadoRele = CType(DADOS(28), McaNetEstadoRele)
                stuMCANETCFG.EstadoSensor1 = CType(DADOS(29), McaNetEstadoGerarEventoSensor)
                stuMCANETCFG.EstadoSensor2 = CType(DADOS(30), McaNetEstadoGerarEventoSensor)
            End If
            '
            DadosEquip.Config = RetornaString(stuMCANETCFG)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'RETORNO
        '
        Return RESP
    End Function


    ''' <summary>
    ''' Sends the PC's local clock as 7 bytes with command 2: day, month, year minus 2000, hour,
    ''' minute, second and weekday.
    ''' </summary>
    Public Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
        Dim DADOS(6) As Byte
        Dim RESP As New stuRESPOSTA_OFFLINE

        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            DADOS(0) = Now.Day()
            DADOS(1) = Now.Month()
            ' Years outside 2000 to 2100 are sent as 0. Inside that range, year 2000+n sends n, so
            ' 2100 sends 100.
            If Now.Year >= 2000 And Now.Year <= 2100 Then
                DADOS(2) = Now.Year - 2000
            Else
                DADOS(2) = 0
            End If
            DADOS(3) = Now.Hour()
            DADOS(4) = Now.Minute()
            DADOS(5) = Now.Second()
            ' DayOfWeek counts from Sunday = 0 to Saturday = 6, the same day numbers
            ' RetornaDtHorarios uses for schedules.
            DADOS(6) = CByte(Now.DayOfWeek)
            '
            Call EnviaRecebePacote(McaNetComandos.EnviarDataHora, DADOS, RESP)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function


    ''' <summary>
    ''' Starts online mode. FazPooling opens its own connection on a new thread, so the caller does
    ''' not call Conectar. fechar is cleared before the thread starts, because a set flag would end
    ''' its first pass.
    ''' </summary>
    Public Sub LigaOnline(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO)
        stuEQUIP = DadosEquip
        Me.fechar = False
        thrONLINE = New Thread(AddressOf FazPooling)
        thrONLINE.Start()
    End Sub

    ''' <summary>
    ''' Stops the polling thread and closes the socket. It returns only after FazPooling has left
    ''' its loop.
    ''' </summary>
    Public Sub FinalizaOnline()
        Call Desconectar()
    End Sub

    ''' <summary>
    ''' Answers the terminal during online mode over the connection the polling thread owns. The
    ''' 34-byte payload is the direction byte, the display time and 32 display characters.
    ''' ResponderOnline gets no reply, so the result reports only a send failure or a missing
    ''' connection.
    ''' </summary>
    Public Function EnviaRespostaOnline(ByVal Sentido As TiposRespostaOnline, ByVal Mensagem As String, ByVal Tempo As Byte) As stuRESPOSTA_OFFLINE
        Dim DADOS(33) As Byte
        Dim RESP As New stuRESPOSTA_OFFLINE

        '
        If Mensagem.Length >= 32 Then
            Mensagem = Mensagem.Substring(0, 32)
        Else
            Mensagem = Mensagem.PadRight(32)
        End If
        DADOS(0) = CByte(Sentido)
        DADOS(1) = Tempo
        For i As Integer = 0 To 31
            DADOS(i + 2) = Asc(Mensagem.Chars(i))
        Next
        '
        SyncLock lockSTREAM
            Call EnviaRecebePacote(McaNetComandos.ResponderOnline, DADOS, RESP)
        End SyncLock
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Downloads stored punches packet by packet. It asks for the count (173), reads one packet
    ''' (174), deletes it on the terminal (3) and asks again, until the count is 0. A packet is
    ''' deleted only after it was read and parsed, so a failure leaves it on the terminal. With
    ''' NaoConectar the current connection is used and left open; this is how FazPooling calls it
    ''' from its own thread without being joined.
    ''' </summary>
    Public Function RecebeRegistrosOffline( _
                ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                Optional ByVal NaoConectar As Boolean = False) _
                        As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
        Dim RESP As New stuRESPOSTA_OFFLINE
        Dim ARQ As New ArquivoDeBatidas(minhaSESSAO)
        Dim QTDREGS_TOTAL As Integer
        Dim QTDREGS As Integer
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If NaoConectar = False Then
            If Conectar() = False Then
                RESP.ErroComunicacao = True
                RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
                Return RESP
            End If
        End If
        '
        Try
            '
            'QUANTIDADE DE REGISTROS OFFLINE
            '
            RESP = Me.RecebeQuantidadeRegistrosOffline(QTDREGS)
            ' Any failure jumps past the loop to SalvarArquivo, so punches already parsed are
            ' saved even when the download stops early.
            If RESP.ErroComunicacao = True Then Exit Try
            QTDREGS_TOTAL = QTDREGS
            '
            'INFORMA QUANTIDADE RESTANTE
            '
            RaiseEvent Mensagem(QTDREGS_TOTAL.ToString & " " & minhaSESSAO.TraduzPalavra("registros").ToLower & " " & minhaSESSAO.TraduzPalavra("para receber"))
            '
            'LOOP DOS PACOTES
            '
            Do While QTDREGS <> 0
                '
                'RECEBE
                '
                RESP = RecebePacoteRegistros(ARQ)
                If RESP.ErroComunicacao = True Then Exit Try
                '
                'APAGA ULTIMO PACOTE RECEBIDO
                '
                EnviaRecebePacote(McaNetComandos.ApagarUltimoPacote, Nothing, RESP)
                If RESP.ErroComunicacao = True Then Exit Try
                '
                'QUANTIDADE DE REGISTROS OFFLINE
                '
                RESP = Me.RecebeQuantidadeRegistrosOffline(QTDREGS)
                ' Example: a first count of 250 and a new count of 150 make the progress message
                ' report 100 received.
                If RESP.ErroComunicacao = True Then Exit Try
                '
                'INFORMA QUANTIDADE RECEBIDA
                '
                RaiseEvent Mensagem("    " & (QTDREGS_TOTAL - QTDREGS).ToString & " " & minhaSESSAO.TraduzPalavra("registros").ToLower & " " & minhaSESSAO.TraduzPalavra("recebidos").ToLower)
                '
            Loop
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        ARQ.SalvarArquivo()
        '
        'DESCONECTAR
        '
        If NaoConectar = False Then
            Desconectar()
        End If
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Empties the shared punch list that RecebePacoteRegistros fills; the list object itself is
    ''' kept.
    ''' </summary>
    Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        lstDADOS_OFF.Clear()
    End Sub

    ''' <summary>
    ''' Returns the live list object, not a copy, so later downloads keep adding to what the caller
    ''' holds until it is cleared or swapped.
    ''' </summary>
    Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
        Return lstDADOS_OFF
    End Function

    ''' <summary>
    ''' Sends command 4 with no payload and checks only the acknowledgement.
    ''' </summary>
    Public Function RecuperarRegistros(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Call EnviaRecebePacote(McaNetComandos.RecuperarRegistros, Nothing, RESP)
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function


    ''' <summary>
    ''' Pages through the fingerprint identifiers stored on the terminal with command 176, sending
    ''' the number of entries already read as a 2-byte offset. Each reply starts with the count in
    ''' this page, followed by 10 bytes per entry: a 4-byte big-endian identifier, then day, month,
    ''' year minus 2000, hour, minute and second. Each entry is added to Lista as a row for this
    ''' terminal's biometric type.
    ''' </summary>
    Public Function RecebeListaDigitais( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                ByRef Lista As DataTableListaDigitais _
                 ) As stuRESPOSTA_OFFLINE
        Dim DADOS() As Byte
        Dim DADOS2() As Byte = New Byte(1) {}
        Dim RESP As New stuRESPOSTA_OFFLINE
        Dim CODIGO As Integer
        Dim DATA As DateTime
        Dim i As Byte
        Dim QTDREGS As Short = 0
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            ' The loop ends on an empty page, a short reply or a communication error. Entries
            ' added before an error stay in Lista.
            Do
                ShortToBytes(QTDREGS, DADOS2(0), DADOS2(1))
                DADOS = EnviaRecebePacote(McaNetComandos.ReceberListaMatriculasDigital, DADOS2, RESP)
                '
                'SE DEU ERRO
                '
                If RESP.ErroComunicacao = True Then Exit Do
                '
                'PEGA QUQNTIDADE
                '
                If DADOS.Length < 1 Then
                    RESP.ErroComunicacao = True
                    RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
                    Exit Do
                End If
                i = DADOS(0)
                '
                'SE NÃO POSSUI MAIS NENHUM
                '
                If i = 0 Then Exit Do
                ' Example: a count of 3 needs at least 31 bytes here.
                If DADOS.Length < CInt(i) * 10 + 1 Then
                    RESP.ErroComunicacao = True
                    RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
                    Exit Do
                End If
                '
                'LE OS CÓDIGOS 
                '
                For k As Integer = 0 To (i - 1)
                    'TRANSFORMA PARA INT + DATA
                    '
                    CODIGO = BytesToInt(DADOS(k * 10 + 1), DADOS(k * 10 + 2), DADOS(k * 10 + 3), DADOS(k * 10 + 4))
                    ' Entry k starts at byte k*10+1. For k = 1 the identifier is bytes 11-14, the
                    ' day is 15, the month 16, the year 17 and the time 18-20. An impossible date
                    ' throws and ends the whole download through the Catch.
                    DATA = New DateTime(DADOS(k * 10 + 7) + 2000, DADOS(k * 10 + 6), DADOS(k * 10 + 5), DADOS(k * 10 + 8), DADOS(k * 10 + 9), DADOS(k * 10 + 10))
                    Call Lista.IncluirLinha(CODIGO.ToString(), "", False, False, CODIGO.ToString(), ScannersDigitais.TiposBiometrias.DigiconSagem, DATA)
                Next
                ' The offset grows by the page size, so pages of 100 and 37 entries make the next
                ' request start from 137.
                QTDREGS += CType(i, Short)
            Loop
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Sends command 8 with no payload; the acknowledgement's error byte decides the result.
    ''' </summary>
    Public Function ApagarDigitaisTodas( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO
                 ) As stuRESPOSTA_OFFLINE
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            EnviaRecebePacote(McaNetComandos.ApagarTodasDigitais, Nothing, RESP)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Deletes fingerprints one identifier at a time with command 7 and a 4-byte big-endian
    ''' payload, so 1000 is sent as 0, 0, 3, 232. It stops at the first non-numeric or
    ''' larger-than-99999999 entry, or at the first failed acknowledgement. Deletions already
    ''' acknowledged stay done.
    ''' </summary>
    Public Function ApagarDigitais( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                ByRef ArrayDigitais() As String
                 ) As stuRESPOSTA_OFFLINE
        Dim RESP As New stuRESPOSTA_OFFLINE
        Dim DADOS(3) As Byte
        Dim Cod As Integer
        Dim Str As String
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            '
            'LOOP ENVIANDO DIGITAIS
            '
            For Each Str In ArrayDigitais
                If Integer.TryParse(Str, Cod) = True AndAlso Cod <= 99999999 Then
                    Call IntToBytes(Cod, DADOS(0), DADOS(1), DADOS(2), DADOS(3))
                    EnviaRecebePacote(McaNetComandos.ApagarDigital, DADOS, RESP)
                    '
                    'SE DEU ERRO NO ENVIO DA DIGITAL, SAIR
                    '
                    If RESP.ErroComunicacao = True Then Exit For
                Else
                    RESP.ErroComunicacao = True
                    RESP.MensagemErro = minhaSESSAO.TraduzPalavra("O número", False, False) & " '" & Str & "' " & minhaSESSAO.TraduzPalavra("é inválido", False, False).ToLower()
                    Exit For
                End If
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' For each row of Lista, requests that identifier's fingerprint with command 177. When the
    ''' reply carries a template, it replaces the database copy for this biometric type. Rows need
    ''' the columns n_identificador, pessoa_id, template_codigo, master and panico. Progress goes
    ''' out through Mensagem, and the first invalid identifier or failed exchange stops the loop,
    ''' with earlier rows already stored.
    ''' </summary>
    Public Function RecebeDigitais( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                ByRef Lista As DataTableListaDigitais _
                 ) As stuRESPOSTA_OFFLINE
        Dim RESP As New stuRESPOSTA_OFFLINE
        Dim DADOS2(3) As Byte
        Dim CODIGO As Integer
        Dim PesDig As New PessoasDigitais(minhaSESSAO)
        Dim DADOS() As Byte
        Dim INFOS As PessoasDigitais.stuDIGITAL
        Dim QTD As Short
        Dim TemplateParaGravar() As Byte
        Dim Cons As New Consultas(minhaSESSAO)
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        'PECORRE
        '
        Dim i As Integer = 1
        Try
            For Each r As DataRow In Lista.Rows
                'INFORMA PROGRESSO
                '
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Recebendo") & " " & i.ToString & " " & minhaSESSAO.TraduzPalavra("de") & " " & Lista.Rows.Count.ToString())
                i += 1
                '
                'GRAVA
                '
                If Integer.TryParse(r("n_identificador").ToString, CODIGO) = True AndAlso CODIGO <= 99999999 Then
                    Call IntToBytes(CODIGO, DADOS2(0), DADOS2(1), DADOS2(2), DADOS2(3))
                    DADOS = EnviaRecebePacote(McaNetComandos.ReceberDigital, DADOS2, RESP)
                    If RESP.ErroComunicacao = True Then Exit For
                    'LE RESPOSTA 
                    '
                    'PEGA O TAMNAHO DO TEMPLATE
                    '
                    If DADOS.Length < 8 OrElse Me.BytesToShort(DADOS(6), DADOS(7)) > DADOS.Length - 8 Then
                        RESP.ErroComunicacao = True
                        RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
                        Exit For
                    End If
                    QTD = Me.BytesToShort(DADOS(6), DADOS(7))
                    ' A length of 0 leaves the database untouched, so an identifier the terminal
                    ' has no template for keeps any stored template.
                    If QTD > 0 Then
                        '
                        'PEGA O TEMPLATE
                        '
                        ReDim TemplateParaGravar(QTD - 1)
                        For q As Integer = 0 To (QTD - 1)
                            TemplateParaGravar(q) = DADOS(q + 8)
                        Next
                        '
                        'EXCLUIR ANTERIOR
                        '
                        Using dr As DataTable = Cons.RetornaTabela("select id from pessoas_digitais where matricula_digital = '" & r("n_identificador").ToString() & "' and tipo_biometria = " & CByte(ScannersDigitais.TiposBiometrias.DigiconSagem).ToString)
                            If dr.Rows.Count > 0 Then PesDig.ExcluirDigital(CType(dr.Rows(0)("id"), Integer))
                        End Using
                        '
                        'GRAVA NOVA
                        '
                        INFOS = Nothing
                        If Not IsDBNull(r("pessoa_id")) Then INFOS.PessoaID = CType(r("pessoa_id"), Integer)
                        INFOS.MatriculaDigital = r("n_identificador").ToString
                        INFOS.TemplateCodigo = r("template_codigo").ToString
                        INFOS.Master = CType(r("master"), Boolean)
                        INFOS.Panico = CType(r("panico"), Boolean)
                        ' The reply carries no finger information, so every template is stored
                        ' under the same finger constant.
                        INFOS.Dedo = TiposDeDedos.MinimoDireito
                        INFOS.Template = TemplateParaGravar
                        INFOS.TipoBiometria = ScannersDigitais.TiposBiometrias.DigiconSagem
                        Call PesDig.IncluirDigital(INFOS)
                    End If
                Else
                    RESP.ErroComunicacao = True
                    RESP.MensagemErro = minhaSESSAO.TraduzPalavra("O número", False, False) & " '" & r("n_identificador").ToString() & "' " & minhaSESSAO.TraduzPalavra("é inválido", False, False).ToLower()
                    Exit For
                End If
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Uploads, with command 6, the stored template of each row whose tipo_biometria is this
    ''' terminal's type. Rows of another or a null type are skipped without an error, and so are
    ''' rows with no stored template. The payload is a 4-byte big-endian identifier, a 2-byte
    ''' template length and the template bytes.
    ''' </summary>
    Public Function EnviaDigitais( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                ByRef Lista As DataTableListaDigitais _
                 ) As stuRESPOSTA_OFFLINE
        Dim RESP As New stuRESPOSTA_OFFLINE
        Dim DADOS() As Byte
        Dim CODIGO As Integer
        Dim Cons As New Consultas(minhaSESSAO)
        Dim TemplateEnviar() As Byte
        Dim QTD As Integer
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        'PECORRE
        '
        Dim i As Integer = 1
        Try
            For Each d As DataRow In Lista.Rows
                'INFORMA PROGRESSO
                '
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando") & " " & i.ToString & " " & minhaSESSAO.TraduzPalavra("de") & " " & Lista.Rows.Count.ToString())
                i += 1
                '
                'GRAVA
                '
                If d("tipo_biometria") Is DBNull.Value OrElse CType(d("tipo_biometria"), Short) <> ScannersDigitais.TiposBiometrias.DigiconSagem Then
                    'GRAVAR SÓ DIGITAIS
                ElseIf Integer.TryParse(d("n_identificador").ToString, CODIGO) = True AndAlso CODIGO <= 99999999 Then
                    Using dr As DataTable = Cons.RetornaTabela("select template from pessoas_digitais where matricula_digital = '" & d("n_identificador").ToString() & "' and tipo_biometria = " & CByte(ScannersDigitais.TiposBiometrias.DigiconSagem).ToString)
                        If dr.Rows.Count > 0 Then
                            TemplateEnviar = CType(dr.Rows(0)("template"), Byte())
                            QTD = TemplateEnviar.Length
                            ' A 400-byte template gives a 406-byte payload whose bytes 4 and 5 are
                            ' 1 and 144.
                            ReDim DADOS(6 + QTD - 1)
                            Call IntToBytes(CODIGO, DADOS(0), DADOS(1), DADOS(2), DADOS(3))
                            Call ShortToBytes(CType(QTD, Short), DADOS(4), DADOS(5))
                            For q As Integer = 0 To (QTD - 1)
                                DADOS(6 + q) = TemplateEnviar(q)
                            Next
                            Call EnviaRecebePacote(McaNetComandos.EnviarDigital, DADOS, RESP)
                            If RESP.ErroComunicacao = True Then Exit For
                        End If
                    End Using
                Else
                    RESP.ErroComunicacao = True
                    RESP.MensagemErro = minhaSESSAO.TraduzPalavra("O número", False, False) & " '" & d("n_identificador").ToString() & "' " & minhaSESSAO.TraduzPalavra("é inválido", False, False).ToLower()
                    Exit For
                End If
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Streams a file to the terminal with command 9, in pieces of at most 512 bytes. Each payload
    ''' holds the whole file size (4 bytes), the offset of this piece (4 bytes), its length (2
    ''' bytes) and the piece. The offset advances only after an acknowledgement, and the first
    ''' failure stops the transfer.
    ''' </summary>
    Public Function EnviaFirmware( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                ByVal CaminhoFirmware As String _
                 ) As stuRESPOSTA_OFFLINE
        Dim RESP As New stuRESPOSTA_OFFLINE
        Dim ENVIADOS As Integer = 0
        '
        'VERIFICA SE O ARQUIVO EXISTE
        '
        If File.Exists(CaminhoFirmware) = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Arquivo não encontrado", False, False)
            Return RESP
        End If
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        'LOOP SOBRE O ARQUIVO ENVIANDO POR PARTES
        '
        Try
            '
            'LER ARQ.
            '
            Using ARQ As New FileStream(CaminhoFirmware, FileMode.Open)
                '
                'VAI ENVIANDO PACOTES DE ATE 512 BYTES
                '
                Dim QTD As Integer
                '
                Do While ENVIADOS < ARQ.Length
                    '
                    'CALCULA QUANTIDADE A SER ENVIDAO DE ATE 512 BYTES POR VEZ
                    '
                    QTD = ARQ.Length - ENVIADOS
                    ' A 1300-byte file goes as 512 bytes at offset 0, 512 at 512 and 276 at 1024.
                    If QTD > 512 Then QTD = 512
                    '
                    'INICIALIZA OS BYTES DOS DADOS
                    '
                    Dim DADOS(9 + QTD) As Byte
                    ' The array with upper bound 9 + QTD holds the 10 header bytes plus QTD file
                    ' bytes, which are filled from index 10.
                    Call IntToBytes(CInt(ARQ.Length), DADOS(0), DADOS(1), DADOS(2), DADOS(3))
                    Call IntToBytes(ENVIADOS, DADOS(4), DADOS(5), DADOS(6), DADOS(7))
                    Call ShortToBytes(CShort(QTD), DADOS(8), DADOS(9))
                    '
                    'LE BYTES DO ARQUIVO E INCLUI
                    '
                    For i As Integer = 1 To QTD
                        ' ReadByte advances the file position, so each pass continues where the
                        ' previous one stopped.
                        DADOS(9 + i) = CByte(ARQ.ReadByte())
                    Next
                    '
                    'ENVIA E RECEBE PACOTE
                    '
                    EnviaRecebePacote(McaNetComandos.EnviarFirmware, DADOS, RESP)
                    '
                    'SE DER ERRO, SAIR E DESCONECTAR
                    '
                    If RESP.ErroComunicacao = True Then Exit Do
                    '
                    'SE NÃO DER ERRO
                    'AUMENTA O ENVIADOS E PROSSIGUE
                    '
                    ENVIADOS += QTD
                Loop
                '
                'FECHA ARQUIVO
                '
                ARQ.Close()
            End Using
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Call Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Requests command 178 and decodes the whole payload as ASCII. VersaoFirmware is left
    ''' unchanged when the exchange fails.
    ''' </summary>
    Public Function RecebeVersaoFirmware( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                ByRef VersaoFirmware As String
                ) As stuRESPOSTA_OFFLINE
        Dim DADOS() As Byte
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            DADOS = EnviaRecebePacote(McaNetComandos.ReceberVersaoFirmware, Nothing, RESP)
            If RESP.ErroComunicacao = False Then
                VersaoFirmware = System.Text.Encoding.ASCII.GetString(DADOS)
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Sends the standard messages kept in DadosEquip.Config, 101 bytes: the default message's
    ''' style and text, then the entry and the exit message's style, time and text. Each text is
    ''' the 32 display characters as EnviaRespostaOnline packs them.
    ''' </summary>
    Public Function EnviaMsgPadrao(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim DADOS As New List(Of Byte)
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            ' Offsets: style 0, text 1-32, entry style 33, entry time 34, entry text 35-66, exit
            ' style 67, exit time 68, exit text 69-100; RecebeMsgPadrao reads the same offsets.
            ' The values come from stuMCANETCFG, which Conectar just loaded from
            ' DadosEquip.Config.
            DADOS.Add(stuMCANETCFG.TipoMsgPadrao)
            DADOS.AddRange(TextoDisplay(stuMCANETCFG.MsgPadrao))
            DADOS.Add(stuMCANETCFG.TipoMsgEntrada)
            DADOS.Add(stuMCANETCFG.TempoMsgEntrada)
            DADOS.AddRange(TextoDisplay(stuMCANETCFG.MsgEntrada))
            DADOS.Add(stuMCANETCFG.TipoMsgSaida)
            DADOS.Add(stuMCANETCFG.TempoMsgSaida)
            DADOS.AddRange(TextoDisplay(stuMCANETCFG.MsgSaida))
            '
            Call EnviaRecebePacote(McaNetComandos.EnviarMensagens, DADOS.ToArray, RESP)
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Reads the standard messages in the layout EnviaMsgPadrao sends and writes them back into
    ''' DadosEquip.Config.
    ''' </summary>
    Public Function RecebeMsgPadrao(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim DADOS() As Byte
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            DADOS = EnviaRecebePacote(McaNetComandos.ReceberMensagens, Nothing, RESP)
            ' 101 bytes is the minimum, because the last text ends at byte 100.
            If RESP.ErroComunicacao = False AndAlso DADOS.Length < 101 Then
                RESP.ErroComunicacao = True
                RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
            ElseIf RESP.ErroComunicacao = False Then
                stuMCANETCFG.TipoMsgPadrao = DADOS(0)
                stuMCANETCFG.MsgPadrao = TextoDisplay(DADOS, 1)
                stuMCANETCFG.TipoMsgEntrada = DADOS(33)
                stuMCANETCFG.TempoMsgEntrada = DADOS(34)
                stuMCANETCFG.MsgEntrada = TextoDisplay(DADOS, 35)
                stuMCANETCFG.TipoMsgSaida = DADOS(67)
                stuMCANETCFG.TempoMsgSaida = DADOS(68)
                stuMCANETCFG.MsgSaida = TextoDisplay(DADOS, 69)
                ' Only the message fields come from the reply; every other field is rewritten from
                ' the stored string Conectar parsed.
                DadosEquip.Config = RetornaString(stuMCANETCFG)
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Reads command 179: byte 0 is the biometric type and bytes 1-2 are the big-endian count of
    ''' stored templates. The ByRef outputs change only on success.
    ''' </summary>
    Public Function ReceberInformacoesBiometria( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                ByRef Tipo As TipoBiometria, _
                ByRef QuantidadeCadastrados As Short
                ) As stuRESPOSTA_OFFLINE
        Dim DADOS() As Byte
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            DADOS = EnviaRecebePacote(McaNetComandos.ReceberInformacoesBiometria, Nothing, RESP)
            If RESP.ErroComunicacao = False AndAlso DADOS.Length < 3 Then
                RESP.ErroComunicacao = True
                RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
            ElseIf RESP.ErroComunicacao = False Then
                Tipo = CType(DADOS(0), TipoBiometria)
                QuantidadeCadastrados = BytesToShort(DADOS(1), DADOS(2))
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function

    ''' <summary>
    ''' Sends every schedule entry first and then every person. Schedules go in packets of up to 50
    ''' entries with command 11, and people in packets of up to 10 with command 10. Each packet
    ''' starts with a flags byte (1 = first packet, 2 = last, 3 for a single packet), the entry
    ''' count of this packet and the 4-byte total. People are sent only if all schedule packets were
    ''' acknowledged.
    ''' </summary>
    Public Function EnviarPessoasHorarios( _
                ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, _
                SomenteSemDigital As Boolean, IgnorarBloqueados As Boolean) _
                    As stuRESPOSTA_OFFLINE
        Dim B As Byte
        Dim DT_HOR As DataTable
        Dim DT_PES As DataTable
        Dim Q As Integer
        Dim QREGS As Integer
        Dim CONTROLE As New List(Of Byte)
        Dim INT() As Byte = New Byte(3) {}
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        'CONECTA
        '
        stuEQUIP = DadosEquip
        If Conectar() = False Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Return RESP
        End If
        '
        Try
            '
            'RETORNA DATATABLE
            '
            DT_HOR = RetornaDtHorarios()
            ' RetornaDtPessoas looks up schedule numbers in DT_HOR, so the schedules are built
            ' first.
            DT_PES = RetornaDtPessoas(DT_HOR, DadosEquip.ID, SomenteSemDigital, IgnorarBloqueados)
            '
            'ENVIA HORARIOS
            '
            Q = 0
            Do While Q < DT_HOR.Rows.Count
                '
                'SE É A PRIMEIRA SEQUENCIA, ENVIA ESTOURA SEQUENCIA, QTD DESTA SEQUENCIA E QTD TOTAL
                '
                If Q Mod 50 = 0 Then
                    CONTROLE.Clear()
                    '
                    'ESTOURA SEQ = 1
                    '
                    B = 0
                    If Q = 0 Then
                        B = B Or 1
                    End If
                    If (Q + 50) >= DT_HOR.Rows.Count Then
                        B = B Or 2
                    End If
                    CONTROLE.Add(B)
                    '
                    'QUANTIDADE
                    '
                    QREGS = DT_HOR.Rows.Count - Q
                    If QREGS > 50 Then
                        QREGS = 50
                    End If
                    CONTROLE.Add(CByte(QREGS))
                    '
                    'TOTAL
                    '
                    Call IntToBytes(DT_HOR.Rows.Count, INT(0), INT(1), INT(2), INT(3))
                    For k As Integer = 0 To 3
                        CONTROLE.Add(INT(k))
                    Next
                End If
                '
                'CÓDIGO DO HORÁRIO
                '
                CONTROLE.Add(CByte(CType(DT_HOR.Rows(Q)("numero"), Short) \ 256))
                ' Each schedule entry is 7 bytes: number high and low, weekday (7 for holidays),
                ' start hour, start minute, end hour, end minute. A full packet is 6 + 50 × 7 =
                ' 356 bytes.
                CONTROLE.Add(CByte(CType(DT_HOR.Rows(Q)("numero"), Short) Mod 256))
                CONTROLE.Add(CByte(DT_HOR.Rows(Q)("dia_semana")))
                CONTROLE.Add(CByte(DT_HOR.Rows(Q)("hora_ini")))
                CONTROLE.Add(CByte(DT_HOR.Rows(Q)("min_ini")))
                CONTROLE.Add(CByte(DT_HOR.Rows(Q)("hora_fim")))
                CONTROLE.Add(CByte(DT_HOR.Rows(Q)("min_fim")))
                Q += 1
                '
                'SE FOR O ÚLTIMO OU SE FEZ 50, ENVIAR
                '
                If (Q >= (DT_HOR.Rows.Count)) Or (((Q Mod 50) = 0)) Then
                    '
                    'INFORMA PROGRESSO
                    '
                    RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando") & " " & (Q).ToString & " " & _
                        minhaSESSAO.TraduzPalavra("de").ToLower & " " & (DT_HOR.Rows.Count) & " " & _
                        minhaSESSAO.TraduzPalavra("horários").ToLower & "...")
                    '
                    'ENVIA PACOTE
                    '
                    Call EnviaRecebePacote(McaNetComandos.EnviarHorarios, CONTROLE.ToArray, RESP)
                    ' Exit Do leaves the schedule loop with RESP in error, which also skips
                    ' sending the people below.
                    If RESP.ErroComunicacao = True Then Exit Do
                End If
            Loop
            '
            'ENVIA PESSOAS
            '
            If RESP.ErroComunicacao = False Then
                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("concluído").ToLower)
                '
                Q = 0
                Do While Q < DT_PES.Rows.Count
                    '
                    'CABEÇALHO DESTA SEQUENCIA
                    '
                    If Q Mod 10 = 0 Then
                        ' Same header as for schedules, but in groups of 10: 25 people go as 10,
                        ' 10 and 5, with flags 1, 0 and 2.
                        CONTROLE.Clear()
                        '
                        'ESTOURA SEQ = 1
                        '
                        B = 0
                        If Q = 0 Then
                            B = B Or 1
                        End If
                        If (Q + 10) >= DT_PES.Rows.Count Then
                            B = B Or 2
                        End If
                        CONTROLE.Add(B)
                        '
                        'QUANTIDADE
                        '
                        QREGS = DT_PES.Rows.Count - Q
                        If QREGS > 10 Then
                            QREGS = 10
                        End If
                        CONTROLE.Add(CByte(QREGS))
                        '
                        'TOTAL
                        '
                        Call IntToBytes(DT_PES.Rows.Count, INT(0), INT(1), INT(2), INT(3))
                        For k As Integer = 0 To 3
                            CONTROLE.Add(INT(k))
                        Next
                    End If
                    '
                    'MATRICULA
                    '
                    For Mt As Integer = 0 To 19
                        ' The matricula is 20 characters, because RetornaDtPessoas left-pads it
                        ' with zeros; a longer identifier is cut to its first 20 characters.
                        CONTROLE.Add(CByte(Asc(DT_PES.Rows(Q)("matricula").ToString.Substring(Mt, 1))))
                    Next
                    '
                    'NOME
                    '
                    For Nm As Integer = 0 To 49
                        ' Names are cut to 50 characters or padded with zero bytes. Each person
                        ' takes 20 + 50 + 2 + 1 + 1 = 74 bytes, so a full packet is 746 bytes.
                        If Nm < DT_PES.Rows(Q)("nome").ToString.Length Then
                            CONTROLE.Add(CByte(Asc(DT_PES.Rows(Q)("nome").ToString.Substring(Nm, 1))))
                        Else
                            CONTROLE.Add(0)
                        End If
                    Next
                    '
                    'HORÁRIO
                    '
                    CONTROLE.Add(CByte(CType(DT_PES.Rows(Q)("horario"), Short) \ 256))
                    CONTROLE.Add(CByte(CType(DT_PES.Rows(Q)("horario"), Short) Mod 256))
                    '
                    'DIGITAL E TIPO PESSOA
                    '
                    CONTROLE.Add(CByte(DT_PES.Rows(Q)("sem_digital")))
                    ' sem_digital and tipo_pessoa are already 0 or 1, as RetornaDtPessoas builds
                    ' them.
                    CONTROLE.Add(CByte(DT_PES.Rows(Q)("tipo_pessoa")))
                    Q += 1
                    '
                    'SE FOR O ÚLTIMO OU SE FEZ 10, ENVIAR
                    '
                    If (Q >= (DT_PES.Rows.Count)) Or (((Q Mod 10) = 0)) Then
                        '
                        'INFORMA PROGRESSO
                        '
                        RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando") & " " & (Q).ToString & " " & _
                                minhaSESSAO.TraduzPalavra("de").ToLower & " " & (DT_PES.Rows.Count) & " " & _
                                minhaSESSAO.TraduzPalavra("pessoas").ToLower & "...")
                        '
                        'ENVIA PACOTE
                        '
                        Call EnviaRecebePacote(McaNetComandos.EnviarPessoas, CONTROLE.ToArray, RESP)
                        If RESP.ErroComunicacao = True Then Exit Do
                    End If
                Loop
                If RESP.ErroComunicacao = False Then
                    RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("concluído").ToLower)
                End If
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("na comunicação", False, False) & ": " & ex.Message
        End Try
        '
        'DESCONECTAR
        '
        Desconectar()
        '
        'RETORNO
        '
        Return RESP
    End Function
    '
    '
    '
    Public Function CapturarDigital() As ScannersDigitais.TemplateScanner
        ' Runs the external capture program from the application folder and collects its output
        ' files. On failure erro.txt holds a message; otherwise digital.bin holds the template and
        ' digital.bmp the image. Finally deletes all three files whatever happens, so a later
        ' capture never reads the output of an earlier one.
        Dim P As Process = Nothing
        Dim RESP As New ScannersDigitais.TemplateScanner
        '
        Try
            '
            'CHAMA APP
            '
            P = New Process()
            P.StartInfo = New ProcessStartInfo(minhaSESSAO.CaminhoApp & "SagemCaptura.exe")
            P.Start()
            ' Application.DoEvents keeps the calling window processing messages while this waits
            ' on the caller's thread.
            Do While P.HasExited = False
                Thread.Sleep(50)
                Application.DoEvents()
            Loop
            '
            'SE HOUVE ERRO
            '
            If File.Exists(minhaSESSAO.CaminhoApp & "erro.txt") = True Then
                RESP.Falha = True
                ' Only the first line is read, decoded with Windows code page 1252.
                Using ARQ As New StreamReader(minhaSESSAO.CaminhoApp & "erro.txt", System.Text.Encoding.GetEncoding(1252))
                    RESP.MensagemFalha = ARQ.ReadLine()
                End Using
                ' Exit Try goes straight to Finally, so no template or image is read after an
                ' error.
                Exit Try
            Else
                RESP.Falha = False
            End If
            '
            'LER TEMPLATE
            '
            Using ARQ As New FileStream(minhaSESSAO.CaminhoApp & "digital.bin", FileMode.Open)
                ReDim Preserve RESP.Template(CInt(ARQ.Length) - 1)
                ARQ.Read(RESP.Template, 0, CInt(ARQ.Length))
            End Using
            '
            'PREENCHE DEMAIS CAMPOS
            '
            Using ARQ As New FileStream(minhaSESSAO.CaminhoApp & "digital.bmp", FileMode.Open)
                Dim B(0 To CInt(ARQ.Length - 1)) As Byte
                ' The bytes are copied into a MemoryStream because a Bitmap keeps reading from the
                ' stream it was built from. That stream has to outlive the file stream closed by
                ' this Using and the file deleted in Finally.
                ARQ.Read(B, 0, CInt(ARQ.Length))
                RESP.Imagem = System.Drawing.Bitmap.FromStream(New MemoryStream(B))
            End Using

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            RESP.Falha = True
            RESP.MensagemFalha = minhaSESSAO.TraduzPalavra("Houve um erro inesperado", False, False) & " " & minhaSESSAO.TraduzPalavra("ao comunicar com o scanner", False, False)
        Finally
            If P IsNot Nothing Then P.Dispose()
            File.Delete(minhaSESSAO.CaminhoApp & "erro.txt")
            File.Delete(minhaSESSAO.CaminhoApp & "digital.bin")
            File.Delete(minhaSESSAO.CaminhoApp & "digital.bmp")
        End Try
        '
        'RETORNA
        '
        Return RESP
    End Function

#End Region

#End Region

#Region "METODOS PRIVADOS"
    ''' <summary>
    ''' Performs one request/response exchange on mySTREAM and returns the reply payload. Failures
    ''' are reported only through Resposta.ErroComunicacao and MensagemErro, which start cleared.
    ''' The returned array holds a single zero byte when there is no payload (no connection, a send
    ''' error, an acknowledgement-only command or a failed data reply), so callers check the error
    ''' flag before using the data. Data commands (170 and above) expect constants 9, 8, 2, 1 and a
    ''' checksum; the others expect 9, 8, 2, 2 with an error code in byte 7.
    ''' </summary>
    Private Function EnviaRecebePacote(ByVal Comando As McaNetComandos, ByVal Dados() As Byte, ByRef Resposta As stuRESPOSTA_OFFLINE) As Byte()
        Dim SOMA As Integer
        Dim PACOTE As List(Of Byte)
        Dim i As Integer
        Dim TAM As Integer
        Dim RETORNO() As Byte
        Dim CABECALHO(9) As Byte
        RETORNO = New Byte(0) {}
        PACOTE = New List(Of Byte)
        Dim DESCARTOU As Boolean = False
        '
        Resposta.ErroComunicacao = False
        '
        If mySTREAM Is Nothing Then
            Resposta.ErroComunicacao = True
            Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Equipamento não está conectado", False, False)
        Else
            '
            'LIMPA O BUFFER ANTES DE ENVIAR
            '
            Do While mySTREAM.DataAvailable = True
                i = mySTREAM.ReadByte()
                Thread.Sleep(10)
            Loop
            '
            'MONTA O PACOTE
            '
            With PACOTE
                ' Header: 9, 8, 2, 1, equipment code high and low, command, payload length high
                ' and low. The checksum is inserted at index 9 below, so the payload starts at
                ' byte 10.
                .Add(9)
                .Add(8)
                .Add(2)
                .Add(1)
                TAM = CInt(stuEQUIP.Codigo)
                .Add(CByte(Int(TAM / 256)))
                .Add(CByte(TAM Mod 256))
                .Add(CByte(Comando))
                If IsNothing(Dados) Then
                    TAM = 0
                Else
                    TAM = Dados.Length
                End If
                .Add(CByte(Int(TAM / 256)))
                .Add(CByte(TAM Mod 256))
                If Not IsNothing(Dados) Then .AddRange(Dados)
                '
                'CHECKSUM
                '
                For i = 0 To .Count - 1
                    SOMA += .Item(i)
                Next
                SOMA = SOMA Mod 256
                ' The checksum is the byte sum of header and payload modulo 256, taken before it
                ' is inserted. Example: command 5 to equipment 1 with no payload sums
                ' 9+8+2+1+0+1+5+0+0 = 26.
                .Insert(9, CByte(SOMA))
            End With
            '
            'ENVIA
            '
            Try
                mySTREAM.Write(PACOTE.ToArray(), 0, PACOTE.Count)
                mySTREAM.Flush()
            Catch ex As Exception
                Resposta.ErroComunicacao = True
                Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao enviar dados para o equipamento", False, False)
                GoTo LIMPA_BUFFER
            End Try
            '
            'COMANDOS SEM RESPOSTA
            '
            If Comando = McaNetComandos.ResponderOnline Or Comando = McaNetComandos.EnviarPooling Then
                ' Commands 1 and 5 get no reply, so the method returns right after writing,
                ' without draining the input.
                Return RETORNO
            End If
            '
            'AGUARDA RESPOSTA
            '
            i = 0
            ' Waits up to 600 × 50 ms = 30 seconds for the first reply byte.
            Do While i < 600
                If mySTREAM.DataAvailable = True Then Exit Do
                Thread.Sleep(50)
                i += 1
            Loop
            '
            If mySTREAM.DataAvailable = True Then
                Do
                    '
                    'LE O CABEÇALHO
                    '
                    Try
                        LeBytes(mySTREAM, CABECALHO, 10)
                    Catch ex As Exception
                        Resposta.ErroComunicacao = True
                        Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber cabeçalho de dados do equipamento", False, False)
                        GoTo LIMPA_BUFFER
                    End Try
                    '
                    'SE NÃO FOR O COMANDO ENVIADO, DESCARTA OS DADOS UMA VEZ E LE O PROXIMO
                    '
                    If CABECALHO(6) <> Comando And DESCARTOU = False Then
                        ' A reply with a different command byte has its payload skipped once,
                        ' using that reply's own length bytes. If nothing follows within 300 ms,
                        ' or the next header also differs, the loop ends and the checks below see
                        ' the mismatched header.
                        DESCARTOU = True
                        i = BytesToShort(CABECALHO(7), CABECALHO(8))
                        Try
                            For k As Integer = 1 To i
                                SOMA = mySTREAM.ReadByte()
                            Next
                        Catch ex As Exception
                            Resposta.ErroComunicacao = True
                            Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
                            GoTo LIMPA_BUFFER
                        End Try
                        Thread.Sleep(300)
                        If mySTREAM.DataAvailable = False Then Exit Do
                    Else
                        Exit Do
                    End If
                Loop
                '
                If Comando >= 170 Then
                    '
                    'COMANDOS QUE RETORNAM DADOS
                    '
                    If Not (CABECALHO(0) = 9 And CABECALHO(1) = 8 And CABECALHO(2) = 2 And CABECALHO(3) = 1) Then
                        Resposta.ErroComunicacao = True
                        Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Erro no cabeçalho de recebimento", False, False)
                    ElseIf CABECALHO(6) <> Comando Then
                        Resposta.ErroComunicacao = True
                        Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Comando recebido não foi o mesmo que o enviado", False, False)
                    Else
                        ' The payload length comes from header bytes 7-8; a length of 0 gives an
                        ' empty array.
                        i = BytesToShort(CABECALHO(7), CABECALHO(8))
                        ReDim RETORNO(i - 1)
                        Try
                            LeBytes(mySTREAM, RETORNO, i)
                        Catch ex As Exception
                            Resposta.ErroComunicacao = True
                            Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
                            GoTo LIMPA_BUFFER
                        End Try
                        '
                        'CALCULA CHECKSUM
                        '
                        SOMA = 0
                        ' The received checksum in byte 9 is left out of the sum, mirroring how it
                        ' was computed when sending.
                        For i = 0 To CABECALHO.Length - 1
                            If i <> 9 Then SOMA += CABECALHO(i)
                        Next
                        For i = 0 To RETORNO.Length - 1
                            SOMA += RETORNO(i)
                        Next
                        SOMA = SOMA Mod 256
                        If SOMA <> CABECALHO(9) Then
                            Resposta.ErroComunicacao = True
                            Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Erro de checksum nos dados recebidos do equipamento", False, False)
                        End If
                    End If
                Else
                    '
                    'COMANDOS QUE RETORNAM SOMENTE CONFIRMAÇÃO
                    '
                    If Not (CABECALHO(0) = 9 And CABECALHO(1) = 8 And CABECALHO(2) = 2 And CABECALHO(3) = 2) Then
                        Resposta.ErroComunicacao = True
                        Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Erro no cabeçalho de recebimento", False, False)
                    ElseIf CABECALHO(7) <> 0 Then
                        Resposta.ErroComunicacao = True
                        ' Byte 7 of an acknowledgement holds a McaNetRespostas code. A code
                        ' RetornaMSGErro does not list still counts as an error, with an empty
                        ' message.
                        Resposta.MensagemErro = RetornaMSGErro(CType(CABECALHO(7), McaNetRespostas))
                    End If
                End If
            Else
                Resposta.ErroComunicacao = True
                Resposta.MensagemErro = minhaSESSAO.TraduzPalavra("Equipamento não respondeu ao comando", False, False)
            End If
        End If
        '
        'LIMPA O BUFFER
        '
LIMPA_BUFFER:
        ' Reached on success and after every GoTo, so each exchange leaves no unread input behind.
        ' Each byte read is followed by a 10 ms pause, giving further bytes time to arrive.
        If Not mySTREAM Is Nothing Then
            Do While mySTREAM.DataAvailable = True
                i = mySTREAM.ReadByte()
                Thread.Sleep(10)
            Loop
        End If
        Return RETORNO
    End Function

    ''' <summary>
    ''' Body of the online thread. It connects and sends one poll, then loops every 50 ms holding
    ''' lockSTREAM. Each pass it reconnects when the socket is gone, drops the connection after 60
    ''' seconds without a valid packet and reports state changes. It also starts one offline
    ''' download per connection once 30 seconds pass with no valid packet, and handles unsolicited
    ''' online punches (171), turnstile turns (172) and polls (175). It stops when fechar is set,
    ''' which is checked inside and after each pass.
    ''' </summary>
    Private Sub FazPooling()
        Dim STRREGS As New System.Text.StringBuilder
        Dim DADOS_RECEBIDOS(9) As Byte
        Dim DADOS() As Byte = New Byte(0) {}
        Dim SOMATORIO As Integer
        Dim QTD As Short
        Dim i As Integer
        Dim ESTAVA_CONECTADO As Boolean
        Dim NOME As New System.Text.StringBuilder
        '
        Dim ULTIMA_DATAHORA_BATIDA As Date
        Dim CONECTADO As Boolean
        '
        Dim RESP As New stuRESPOSTA_OFFLINE
        Dim ULTIMO_POOLING_RECEBIDO As Date
        '
        ULTIMO_POOLING_RECEBIDO = Date.Now
        ' CONECTADO starts True against ESTAVA_CONECTADO False, so the first pass always raises
        ' MudouEstadoOnline(True), even before any packet arrives.
        CONECTADO = True
        ESTAVA_CONECTADO = False
        ULTIMA_DATAHORA_BATIDA = Date.MinValue
        ' The result is not checked; if the connection failed, mySTREAM is Nothing and the poll
        ' below only sets an error in RESP.
        Conectar()
        '
        'ENVIA POOLING
        '
        Call EnviaRecebePacote(McaNetComandos.EnviarPooling, Nothing, RESP)
        Do
            Try
                Thread.Sleep(50)
                ' Everything from here to End SyncLock runs under lockSTREAM, so
                ' EnviaRespostaOnline can only write between passes.
                SyncLock lockSTREAM
                '
                'VERIFICA SE PEDIRAM PARA FECHAR O LOOP
                '
                If fechar = True Then
                    Exit Do
                End If
                '
                'VERIFICA SE PERDEU A CONEXAO
                '
                If IsNothing(myCLIENT) Then
                    ' Conectar leaves myCLIENT set even when the connection fails, so after a
                    ' failure the next attempt comes only when the 60-second check below has
                    ' cleared it.
                    Call Conectar()
                ElseIf DateTime.Now.Subtract(ULTIMO_POOLING_RECEBIDO).TotalSeconds > 60 Then
                    ' Passing True keeps Desconectar from joining this very thread. The 60-second
                    ' clock restarts, so the next drop comes a minute later if still no packet
                    ' arrives.
                    Call Desconectar(True)
                    ULTIMO_POOLING_RECEBIDO = Date.Now()
                    CONECTADO = False
                End If
                '
                'SE PERDEU A CONEXÃO ENVIA UMA MSG
                '
                If ESTAVA_CONECTADO <> CONECTADO Then
                    ESTAVA_CONECTADO = CONECTADO
                    RaiseEvent MudouEstadoOnline(CONECTADO, stuEQUIP.ID)
                    ' Each change to connected arms the offline download by setting its timestamp.
                    If (CONECTADO = True) Then ULTIMA_DATAHORA_BATIDA = Date.Now
                End If
                '
                If Not mySTREAM Is Nothing Then
                    '
                    'SE RECEBEU POOLING, COLETA OFFLINE APÓS 30 SEGUNDOS
                    '
                    If ULTIMA_DATAHORA_BATIDA <> Date.MinValue AndAlso DateTime.Now.Subtract(ULTIMA_DATAHORA_BATIDA).TotalSeconds > 30 Then
                        '
                        'MANDA MSG
                        '
                        If CONECTADO = True Then
                            ' The download below runs inside this pass and under lockSTREAM, so
                            ' online packets wait in the socket until it ends.
                            RaiseEvent LogComunicacao(stuEQUIP.ID.ToString("00000") & " - " & minhaSESSAO.TraduzPalavra("Inicia coleta offline") & "...")
                            '
                            RESP = RecebeRegistrosOffline(stuEQUIP, True)
                            '
                            'SE DEU ERRO
                            '
                            If RESP.ErroComunicacao = True Then
                                RaiseEvent LogComunicacao(stuEQUIP.ID.ToString("00000") & " - " & minhaSESSAO.TraduzPalavra("Houve um erro ao coletar offline") & ": " & RESP.MensagemErro)
                            Else
                                '
                                'SE NÃO DEU
                                '
                                RaiseEvent LogComunicacao(stuEQUIP.ID.ToString("00000") & " - " & minhaSESSAO.TraduzPalavra("Coleta offline concluída."))
                                ' The event is raised on a separate thread so handlers do not
                                ' delay the loop.
                                Dim Thr As New Thread(AddressOf RecebeColetaOffEmOn)
                                Thr.Start()
                            End If
                        End If
                        ' Cleared after every attempt, successful or not, so the download does not
                        ' run again until the next change to connected.
                        ULTIMA_DATAHORA_BATIDA = Date.MinValue
                    End If
                    '
                    'VERIFICA SE HÁ ALGO
                    '
                    If mySTREAM.DataAvailable = True Then
                        '
                        'LE OS DADOS
                        '
                        LeBytes(mySTREAM, DADOS_RECEBIDOS, 10)
                        ' A header without 9, 8, 2, 1 makes the loop drop every unread byte
                        ' instead of searching for the next header.
                        If Not (DADOS_RECEBIDOS(0) = 9 And DADOS_RECEBIDOS(1) = 8 And DADOS_RECEBIDOS(2) = 2 And DADOS_RECEBIDOS(3) = 1) Then GoTo LIMPA_BUFFER
                        QTD = BytesToShort(DADOS_RECEBIDOS(7), DADOS_RECEBIDOS(8))
                        ' A zero length gives an empty array and no read.
                        ReDim DADOS(QTD - 1)
                        If QTD > 0 Then
                            Try
                                LeBytes(mySTREAM, DADOS, QTD)
                            Catch ex As Exception
                                GoTo LIMPA_BUFFER
                            End Try
                        End If
                        '
                        'CALCULA CHECKSUM
                        '
                        SOMATORIO = 0
                        For i = 0 To DADOS_RECEBIDOS.Length - 1
                            If i <> 9 Then SOMATORIO += DADOS_RECEBIDOS(i)
                        Next
                        For i = 0 To DADOS.Length - 1
                            SOMATORIO += DADOS(i)
                        Next
                        SOMATORIO = (SOMATORIO Mod 256)
                        ' Same checksum as EnviaRecebePacote: the header bytes except byte 9 plus
                        ' the payload, modulo 256.
                        If SOMATORIO <> DADOS_RECEBIDOS(9) Then GoTo LIMPA_BUFFER
                        '
                        'COMANDO RECEBIDO
                        'VERIFICA E GERA O EVENTO
                        '
                        If Not (DADOS_RECEBIDOS(6) = McaNetComandos.RegistroOnline Or DADOS_RECEBIDOS(6) = McaNetComandos.GiroCatraca Or DADOS_RECEBIDOS(6) = McaNetComandos.RecebeuPooling) Then GoTo LIMPA_BUFFER
                        '
                        'SALVA INFORMAÇÃO DE QUE RECEBEU POOLING PARA COLETAR OFFLINE EM HORA DETERMINADA
                        '
                        If ULTIMA_DATAHORA_BATIDA <> Date.MinValue Then
                            ' Any valid packet pushes the armed download time forward, so the
                            ' download waits until 30 seconds pass in which no valid packet, poll
                            ' or punch, arrived.
                            ULTIMA_DATAHORA_BATIDA = Date.Now
                        End If
                        ' Only these three commands count as signs of life for the 60-second
                        ' check.
                        ULTIMO_POOLING_RECEBIDO = Date.Now
                        CONECTADO = True
                        '
                        'VERIFICA SE É BATIDA OU GIRO DA CATRACA
                        '
                        If DADOS_RECEBIDOS(6) = McaNetComandos.RegistroOnline Then
                            Dim Reg As New McaNetRegistro
                            Dim thrREG As Thread
                            '
                            'REGISTRO ONLINE
                            '
                            Reg.EquipamentoID = stuEQUIP.ID
                            STRREGS.Length = 0
                            i = 0
                            ' The identifier is the text up to the first zero byte, and i then
                            ' steps past that zero.
                            Do While i < DADOS.Length AndAlso DADOS(i) <> 0
                                STRREGS.Append(Chr(DADOS(i)))
                                i += 1
                            Loop
                            i += 1
                            Reg.NIdentificador = STRREGS.ToString()
                            ' DataHora defaults to the local receive time. It is replaced only
                            ' when the day/month/year text built below converts to a valid
                            ' date.
                            Reg.DataHora = Now
                            ' The six bytes after the identifier are day, month, year minus 2000,
                            ' hour, minute and second, joined into text for ParseExact with the
                            ' invariant culture. A short payload or an impossible date throws here
                            ' and keeps the receive time.
                            Try
                                NOME.Length = 0
                                NOME.Append(DADOS(i)) : NOME.Append("/") : i += 1
                                NOME.Append(DADOS(i)) : NOME.Append("/") : i += 1
                                NOME.Append(2000 + DADOS(i)) : NOME.Append(" ") : i += 1
                                NOME.Append(DADOS(i)) : NOME.Append(":") : i += 1
                                NOME.Append(DADOS(i)) : NOME.Append(":") : i += 1
                                NOME.Append(DADOS(i)) : i += 1
                                Reg.DataHora = Date.ParseExact(NOME.ToString(), "d/M/yyyy H:m:s", Globalization.CultureInfo.InvariantCulture)
                            Catch ex As Exception
                            End Try
                            '
                            '
                            If i + 1 >= DADOS.Length Then GoTo LIMPA_BUFFER
                            ' Direction and peripheral follow the date. For identifier '42' they
                            ' sit at bytes 9 and 10, so the punch is dropped when the payload is
                            ' shorter than 11 bytes.
                            Reg.EhSaida = (DADOS(i) = 1) : i += 1
                            Reg.Periferico = CType(DADOS(i), McaNetTipoPeriferico)
                            thrREG = New Thread(AddressOf GeraRegistroOnline)
                            thrREG.Start(Reg)
                        ElseIf DADOS_RECEBIDOS(6) = McaNetComandos.RecebeuPooling Then
                            ' Each poll from the terminal is answered with a poll. EnviarPooling
                            ' expects no reply, so this does not wait.
                            EnviaRecebePacote(McaNetComandos.EnviarPooling, Nothing, RESP)
                        Else
                            Dim ThrGiro As Thread
                            If DADOS.Length < 1 Then GoTo LIMPA_BUFFER
                            ThrGiro = New Thread(AddressOf GeraGiroCatraca)
                            ' Byte 0 of the turnstile packet goes to GeraGiroCatraca, where 1
                            ' means exit.
                            ThrGiro.Start(CByte(DADOS(0)))
                        End If
                    End If
                    'LE TODOS OS BYTES DISPONIVEIS ATE ELE PARAR DE DAR CONTADOR (INDICANDO QUE NÃO TEM MAIS DADOS NO BUFFER)
                    '
LIMPA_BUFFER:
                    ' Every pass ends by dropping whatever is still unread, including the rest of
                    ' a rejected packet.
                    Do While mySTREAM.DataAvailable = True
                        i = mySTREAM.ReadByte()
                        Thread.Sleep(10)
                    Loop
                End If
                End SyncLock
            Catch ex As Exception
                ' An exception, for example from a stream read, ends only this pass; the loop
                ' continues with the next one.
                RaiseEvent GerouException(ex)
            End Try
            If Me.fechar = True Then
                Exit Do
            End If
        Loop
    End Sub

#Region "EVENTOS INVOCADOS"
    ''' <summary>
    ''' Hands the collected punches to ReceberRegistrosOff after first replacing lstDADOS_OFF with a
    ''' new list, so a later download fills a fresh list while handlers read the old one. The old
    ''' list is cleared when the event returns, so handlers must copy any entries they keep.
    ''' </summary>
    Private Sub RecebeColetaOffEmOn()
        Dim Lst As List(Of stuDADOSOFFLINE)
        '
        'PEGA A LISTA
        '
        Lst = lstDADOS_OFF
        '
        'NOVA LISTA PARA MODO OFF
        '
        lstDADOS_OFF = New List(Of stuDADOSOFFLINE)
        '
        RaiseEvent ReceberRegistrosOff(Lst)
        '
        'APAGA DADOS DO THREAD DA COLETA OFF EM ON
        '
        Lst.Clear()
    End Sub

    ''' <summary>
    ''' Maps each non-zero acknowledgement code to a translated message; 0 and unknown codes give an
    ''' empty string.
    ''' </summary>
    Private Function RetornaMSGErro(ByVal erro As McaNetRespostas) As String
        If erro = McaNetRespostas.FalhaChecagemConstante Then
            Return minhaSESSAO.TraduzPalavra("Equipamento retornou") & " " & minhaSESSAO.TraduzPalavra("erro na checagem de constante")
        ElseIf erro = McaNetRespostas.FalhaLeituraCabecalho Then
            Return minhaSESSAO.TraduzPalavra("Equipamento retornou") & " " & minhaSESSAO.TraduzPalavra("falha na leitura do cabeçalho")
        ElseIf erro = McaNetRespostas.QuebraComunicacao Then
            Return minhaSESSAO.TraduzPalavra("Equipamento retornou") & " " & minhaSESSAO.TraduzPalavra("quebra na comunicação")
        ElseIf erro = McaNetRespostas.TamanhoRecebidoDiferente Then
            Return minhaSESSAO.TraduzPalavra("Equipamento retornou") & " " & minhaSESSAO.TraduzPalavra("tamanho diferente do enviado")
        ElseIf erro = McaNetRespostas.ComandoInvalido Then
            Return minhaSESSAO.TraduzPalavra("Equipamento retornou") & " " & minhaSESSAO.TraduzPalavra("comando inválido")
        ElseIf erro = McaNetRespostas.ErroDeCheckSum Then
            Return minhaSESSAO.TraduzPalavra("Equipamento retornou") & " " & minhaSESSAO.TraduzPalavra("erro de checksum")
        ElseIf erro = McaNetRespostas.NumeroErrado Then
            Return minhaSESSAO.TraduzPalavra("Equipamento retornou") & " " & minhaSESSAO.TraduzPalavra("número do equipamento inválido")
        ElseIf erro = McaNetRespostas.BiometriaDesativada Then
            Return minhaSESSAO.TraduzPalavra("Biometria") & " " & minhaSESSAO.TraduzPalavra("desativada").ToLower
        ElseIf erro = McaNetRespostas.ErroBiometria Then
            Return minhaSESSAO.TraduzPalavra("Houve um erro ao processar a biometria") & ". " & minhaSESSAO.TraduzPalavra("Verifique se a biometria informada já está cadastrada no equipamento") & "."
        ElseIf erro = McaNetRespostas.ArquivoInvalido Then
            Return minhaSESSAO.TraduzPalavra("O arquivo enviado é inválido")
        ElseIf erro = McaNetRespostas.TamRegExcedido Then
            Return minhaSESSAO.TraduzPalavra("O limite de registros foi excedido")
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The 32 display characters (two lines of 16) as EnviaRespostaOnline packs them.
    ''' </summary>
    Private Function TextoDisplay(ByVal Mensagem As String) As Byte()
        Dim DADOS(31) As Byte
        ' Pads to 32 characters, and the loop takes only the first 32, so longer text is cut.
        Mensagem = Mensagem.PadRight(32)
        For i As Integer = 0 To 31
            DADOS(i) = Asc(Mensagem.Chars(i))
        Next
        Return DADOS
    End Function

    ''' <summary>
    ''' The 32 display characters from Inicio, one Chr per byte as RecebeConfiguracoes reads the
    ''' password.
    ''' </summary>
    Private Function TextoDisplay(ByVal DADOS() As Byte, ByVal Inicio As Integer) As String
        Dim Mensagem As String = ""
        ' Needs Inicio + 31 to lie inside DADOS; RecebeMsgPadrao checks the 101-byte length before
        ' calling.
        For i As Integer = 0 To 31
            Mensagem &= Chr(DADOS(Inicio + i))
        Next
        Return Mensagem
    End Function

    ''' <summary>
    ''' Thread entry point that receives the McaNetRegistro passed to Thread.Start as an Object.
    ''' </summary>
    Private Sub GeraRegistroOnline(ByVal obj As Object)
        RaiseEvent RegistroOnline(obj)
    End Sub

    ''' <summary>
    ''' Reads stuEQUIP.ID when the thread runs, not when the packet arrived.
    ''' </summary>
    Private Sub GeraGiroCatraca(ByVal obj As Object)
        RaiseEvent SensorGiroCatraca(stuEQUIP.ID, (CByte(obj) = 1))
    End Sub

#End Region

    ''' <summary>
    ''' Callback for BeginConnect. It ignores the result when Desconectar has already cleared
    ''' myCLIENT. A failed EndConnect is swallowed, leaving IsConnected False, so Conectar waits out
    ''' its timeout.
    ''' </summary>
    Private Sub SocketAccepted(ByVal ar As IAsyncResult)
        If myCLIENT Is Nothing Then Exit Sub
        If ar.IsCompleted Then
            Try
                myCLIENT.EndConnect(ar)
                IsConnected = True
            Catch ex As Exception
            End Try
        End If
    End Sub

#Region "PRIVATE FUNCTIONS"

    ''' <summary>
    ''' Reads one packet of offline punches. Each punch has the layout of the online punch payload
    ''' (identifier text up to a zero byte, day, month, year minus 2000, hour, minute, second,
    ''' direction with 1 = exit, peripheral). Punches go to the punch file ARQ and to lstDADOS_OFF.
    ''' </summary>
    Private Function RecebePacoteRegistros(ByVal ARQ As ArquivoDeBatidas) As stuRESPOSTA_OFFLINE
        Dim RESP As New stuRESPOSTA_OFFLINE
        Dim DADOS() As Byte = EnviaRecebePacote(McaNetComandos.ReceberPacoteRegs, Nothing, RESP)
        If RESP.ErroComunicacao = True Then Return RESP

        Dim i As Integer = 0
        Do While i < DADOS.Length
            Dim NIdentificador As New System.Text.StringBuilder
            Do While i < DADOS.Length AndAlso DADOS(i) <> 0
                NIdentificador.Append(Chr(DADOS(i)))
                i += 1
            Loop
            i += 1
            ' Each punch needs 8 bytes after the identifier's zero byte, and a shorter tail ends
            ' parsing. Example: identifier '1234' uses bytes 0-3 and its zero is byte 4; the date
            ' is 5-10, the direction 11, the peripheral 12, and the next punch starts at 13.
            If i + 8 > DADOS.Length Then Exit Do

            ' An impossible date throws to the caller's Catch. Punches already added from this
            ' packet stay in the list and in ARQ.
            Dim DataHora As New Date(2000 + DADOS(i + 2), DADOS(i + 1), DADOS(i), DADOS(i + 3), DADOS(i + 4), DADOS(i + 5))
            Dim Registro As New stuDADOSOFFLINE
            Registro.Matricula = NIdentificador.ToString
            Registro.Data = DataHora.Date
            Registro.Hora = DataHora.ToString("HH:mm:ss")
            Registro.EquipamentoID = stuEQUIP.ID
            Registro.EquipamentoCodigo = stuEQUIP.Codigo
            Registro.TipoRegistro = If(DADOS(i + 6) = 1, TiposRegistroAcesso.Saida, TiposRegistroAcesso.Entrada)
            ' Funcao is fixed at &HFF for these punches and passed on to the punch file.
            Registro.Funcao = &HFF
            Registro.Confirmado = True
            ' A peripheral byte outside 0 to 4 leaves TipoPeriferico at its default.
            Select Case CType(DADOS(i + 7), McaNetTipoPeriferico)
                Case McaNetTipoPeriferico.Teclado : Registro.TipoPeriferico = TiposPerifericos.Teclado
                Case McaNetTipoPeriferico.CodBarras : Registro.TipoPeriferico = TiposPerifericos.Barras
                Case McaNetTipoPeriferico.Proximidade : Registro.TipoPeriferico = TiposPerifericos.Proximidade
                Case McaNetTipoPeriferico.Mifare : Registro.TipoPeriferico = TiposPerifericos.Mifare
                Case McaNetTipoPeriferico.Biometria : Registro.TipoPeriferico = TiposPerifericos.Biometria
            End Select
            Registro.TipoEvento = TiposEventoRegsOffline.RegistroOffline
            i += 8

            lstDADOS_OFF.Add(Registro)
            ARQ.InsereRegistro(Registro.Matricula, Registro.Data, Registro.Hora, Registro.TipoRegistro = TiposRegistroAcesso.Saida, CInt(stuEQUIP.Codigo), CByte(Registro.Funcao), False, False, True, Registro.TipoPeriferico)
            ' The number of parsed punches is returned in RESP.
            RESP.RegistrosProcessados += 1
        Loop

        Return RESP
    End Function

    ''' <summary>
    ''' Asks with command 173 for the number of stored punches, a 4-byte big-endian value. qtd is
    ''' set to 0 first, so it stays 0 on any failure.
    ''' </summary>
    Private Function RecebeQuantidadeRegistrosOffline(ByRef qtd As Integer) As stuRESPOSTA_OFFLINE
        Dim DADOS() As Byte
        Dim RESP As New stuRESPOSTA_OFFLINE
        '
        qtd = 0
        '
        'RECUPERAR
        '
        DADOS = EnviaRecebePacote(McaNetComandos.ReceberQuantidadeRegs, Nothing, RESP)
        If RESP.ErroComunicacao = True Then
            Return RESP
        End If
        If DADOS.Length < 4 Then
            RESP.ErroComunicacao = True
            RESP.MensagemErro = minhaSESSAO.TraduzPalavra("Erro ao receber dados restantes do equipamento", False, False)
            Return RESP
        End If
        qtd = BytesToInt(DADOS(0), DADOS(1), DADOS(2), DADOS(3))
        Return RESP
    End Function

    ''' <summary>
    ''' Big-endian: 0, 0, 1, 44 gives 300.
    ''' </summary>
    Private Function BytesToInt(ByVal Byte3 As Byte, ByVal Byte2 As Byte, ByVal Byte1 As Byte, ByVal Byte0 As Byte) As Integer
        Dim I As Integer = CInt(Byte3) * &H1000000
        I += CInt(Byte2) * &H10000
        I += CInt(Byte1) * &H100
        I += CInt(Byte0)
        Return I
    End Function

    ''' <summary>
    ''' Reverse of BytesToInt: 300 gives 0, 0, 1, 44.
    ''' </summary>
    Private Sub IntToBytes(ByVal Numero As Integer, ByRef Byte3 As Byte, ByRef Byte2 As Byte, ByRef Byte1 As Byte, ByRef Byte0 As Byte)
        Byte3 = CByte((Numero \ &H1000000) Mod &H100)
        Byte2 = CByte((Numero \ &H10000) Mod &H100)
        Byte1 = CByte((Numero \ &H100) Mod &H100)
        Byte0 = CByte(Numero Mod &H100)
    End Sub

    ''' <summary>
    ''' Big-endian: 1, 44 gives 300.
    ''' </summary>
    Private Function BytesToShort(ByVal Byte1 As Byte, ByVal Byte0 As Byte) As Short
        Dim I As Short = CInt(Byte1) * &H100
        I += CInt(Byte0)
        Return I
    End Function

    ''' <summary>
    ''' Reverse of BytesToShort, used for offsets and lengths in payloads.
    ''' </summary>
    Private Sub ShortToBytes(ByVal Numero As Short, ByRef Byte1 As Byte, ByRef Byte0 As Byte)
        Byte1 = CByte((Numero \ &H100) Mod &H100)
        Byte0 = CByte(Numero Mod &H100)
    End Sub

    ''' <summary>
    ''' Expands every schedule item whose start and end are dates into one row per flagged day, with
    ''' days 0 (Sunday) to 6 (Saturday) and 7 for holidays. numero starts at 0 and goes up each time
    ''' horario_id changes in ascending order. The first schedule with usable items gets 0, the next
    ''' 1, and so on.
    ''' </summary>
    Private Function RetornaDtHorarios() As DataTable
        Dim TBHOR As DataTable
        Dim Cons As New Consultas(minhaSESSAO)
        Dim H_ini_number As Byte
        Dim M_ini_number As Byte
        Dim H_fim_number As Byte
        Dim M_fim_number As Byte
        Dim SEQ As Short
        Dim IDANT As Integer
        Dim Linha As DataRow
        '
        'CONFIGURA DATATABLE DE HORARIOS
        '
        TBHOR = New DataTable()
        TBHOR.Columns.Add("horario_id", GetType(Integer))
        TBHOR.Columns.Add("numero", GetType(Short))
        TBHOR.Columns.Add("dia_semana", GetType(Byte))
        TBHOR.Columns.Add("hora_ini", GetType(Byte))
        TBHOR.Columns.Add("min_ini", GetType(Byte))
        TBHOR.Columns.Add("hora_fim", GetType(Byte))
        TBHOR.Columns.Add("min_fim", GetType(Byte))
        '
        'PECORRE HORARIOS_ITENS ADICIONANDO NO TBHOR
        '
        SEQ = -1
        IDANT = 0
        Using TBHOR_ITENS As DataTable = Cons.RetornaTabela("select horario_id, inicio, fim, dom, seg, ter, qua, qui, sex, sab, fer from horarios_itens order by horario_id")
            For Each Linha In TBHOR_ITENS.Rows
                ' Items with missing or non-date times are skipped, and a schedule whose items are
                ' all skipped gets no number.
                If (Linha("inicio") IsNot DBNull.Value AndAlso IsDate(Linha("inicio")) AndAlso Linha("fim") IsNot DBNull.Value AndAlso IsDate(Linha("fim"))) Then
                    '
                    'PEGA O NÚMERO DO HORARIO
                    '
                    If IDANT <> CType(Linha("horario_id"), Integer) Then
                        SEQ += 1
                        IDANT = Linha("horario_id")
                    End If
                    ' The hour comes from the first two characters and the minutes from characters
                    ' 4-5 of the value's text, so '08:30' gives 8 and 30.
                    H_ini_number = (Linha("inicio").ToString.Substring(0, 2))
                    M_ini_number = (Linha("inicio").ToString.Substring(3, 2))
                    H_fim_number = (Linha("fim").ToString.Substring(0, 2))
                    M_fim_number = (Linha("fim").ToString.Substring(3, 2))
                    If CType(Linha("dom"), Boolean) = True Then TBHOR.Rows.Add(Linha("horario_id"), SEQ, CByte(0), H_ini_number, M_ini_number, H_fim_number, M_fim_number)
                    If CType(Linha("seg"), Boolean) = True Then TBHOR.Rows.Add(Linha("horario_id"), SEQ, CByte(1), H_ini_number, M_ini_number, H_fim_number, M_fim_number)
                    If CType(Linha("ter"), Boolean) = True Then TBHOR.Rows.Add(Linha("horario_id"), SEQ, CByte(2), H_ini_number, M_ini_number, H_fim_number, M_fim_number)
                    If CType(Linha("qua"), Boolean) = True Then TBHOR.Rows.Add(Linha("horario_id"), SEQ, CByte(3), H_ini_number, M_ini_number, H_fim_number, M_fim_number)
                    If CType(Linha("qui"), Boolean) = True Then TBHOR.Rows.Add(Linha("horario_id"), SEQ, CByte(4), H_ini_number, M_ini_number, H_fim_number, M_fim_number)
                    If CType(Linha("sex"), Boolean) = True Then TBHOR.Rows.Add(Linha("horario_id"), SEQ, CByte(5), H_ini_number, M_ini_number, H_fim_number, M_fim_number)
                    If CType(Linha("sab"), Boolean) = True Then TBHOR.Rows.Add(Linha("horario_id"), SEQ, CByte(6), H_ini_number, M_ini_number, H_fim_number, M_fim_number)
                    If CType(Linha("fer"), Boolean) = True Then TBHOR.Rows.Add(Linha("horario_id"), SEQ, CByte(7), H_ini_number, M_ini_number, H_fim_number, M_fim_number)
                End If
            Next
        End Using
        Return TBHOR
    End Function

    ''' <summary>
    ''' Builds one row per selected person, in identifier order. Each row holds the 20-character
    ''' zero-padded identifier, the name without accents, the schedule number found in DtHorarios,
    ''' the no-fingerprint flag and a person-type flag that is 1 only for classificacao_id 1. People
    ''' in state 3 are always left out. IgnorarBloqueados also drops state 1 and every person whose
    ''' schedule number ends up 998.
    ''' </summary>
    Private Function RetornaDtPessoas( _
                ByRef DtHorarios As DataTable, _
                ByVal EquipamentoID As Integer, _
                ByVal SomenteSemDigital As Boolean, _
                ByVal IgnorarBloqueados As Boolean _
                ) As DataTable
        '
        Dim TbNiveis As DataTable
        Dim NivelID As Integer
        '
        Dim Cons As New Consultas(minhaSESSAO)
        Dim HorarioNumero As Short
        Dim SQL As New Text.StringBuilder()
        Dim TbDados As DataTable
        '
        'CONFIGURA DATATABLE DE PESSOAS
        '
        TbDados = New DataTable()
        TbDados.Columns.Add("matricula", GetType(String))
        TbDados.Columns.Add("nome", GetType(String))
        TbDados.Columns.Add("horario", GetType(Short))
        TbDados.Columns.Add("sem_digital", GetType(Byte))
        TbDados.Columns.Add("tipo_pessoa", GetType(Byte))
        '
        'TABELA DE NIVEIS
        '
        TbNiveis = Cons.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " & EquipamentoID.ToString)
        '
        'MONTA SQL
        '
        SQL.Append("select id, n_identificador, nome, horario_id, estado, sem_digital, classificacao_id ")
        SQL.Append("from pessoas where n_identificador is not null and estado <> ")
        SQL.Append(CByte(3))
        If SomenteSemDigital = True Then
            SQL.Append(" and sem_digital = ")
            SQL.Append(Cons.BooleanSQL(True))
        End If
        If IgnorarBloqueados = True Then
            SQL.Append(" and estado <> ")
            SQL.Append(CByte(1))
        End If
        ' Rows come in numeric identifier order through the bigint cast.
        SQL.Append(" order by cast(n_identificador as bigint)")
        '
        'PESSOAS CONFIGURADAS
        '
        Using TbPessoas As DataTable = Cons.RetornaTabela(SQL.ToString)
            '
            'PECORRE TBPESSOAS INCLUINDO EM TBDADOS
            '
            For Each Linha As DataRow In TbPessoas.Rows
                '
                'COD. HORÁRIO
                '
                Select Case CType(Linha("estado"), Byte)
                    Case 0 'LIBERADO
                        ' horario_id 1 is the value the code treats as 24 hours, and such a person
                        ' gets the schedule of their level on this equipment. That is 999 when the
                        ' level also uses horario_id 1, the level schedule's number otherwise, and
                        ' 998 when the level or its schedule is not found.
                        If CType(Linha("horario_id"), Integer) = 1 Then
                            '
                            '24 HORAS
                            '   LOCALIZA NIVEL DA PESSOA NO EQUIPAMENTO
                            NivelID = modPUBLICO.RetornaNivelIDPorPessoaEquipamento(CType(Linha("id"), Integer), EquipamentoID, minhaSESSAO)
                            ' RowFilter on DefaultView only narrows the view. DtHorarios.Rows is
                            ' untouched, so EnviarPessoasHorarios still sends every schedule.
                            TbNiveis.DefaultView.RowFilter = "nivel_id = " & NivelID.ToString
                            If TbNiveis.DefaultView.Count = 0 Then
                                '   PROBLEMA NA CONFIGURACAO DO NIVEL DESTE EQUIPAMENTO
                                HorarioNumero = 998
                            ElseIf CType(TbNiveis.DefaultView(0)("horario_id"), Integer) = 1 Then
                                '   PEGA O HORÁRIO E VERIFICA SE ELE É 24 HORAS
                                HorarioNumero = 999
                            Else
                                '   PEGA O NÚMERO DO HORÁRIO CONFIGURADO
                                DtHorarios.DefaultView.RowFilter = "horario_id = " & TbNiveis.DefaultView(0)("horario_id").ToString
                                If DtHorarios.DefaultView.Count > 0 Then
                                    ' The first matching row's number is taken; all rows of one
                                    ' horario_id share the same number.
                                    HorarioNumero = CType(DtHorarios.DefaultView(0)("numero"), Short)
                                Else
                                    HorarioNumero = 998
                                End If
                            End If
                        Else
                            '
                            'HORÁRIO
                            '   
                            DtHorarios.DefaultView.RowFilter = "horario_id = " & Linha("horario_id").ToString
                            If DtHorarios.DefaultView.Count > 0 Then
                                HorarioNumero = CType(DtHorarios.DefaultView(0)("numero"), Short)
                            Else
                                HorarioNumero = 998
                            End If
                        End If
                    ' State 2 gets 999, and states 1 and 3 get 998, the same numbers used above.
                    Case 2 'ANTI-PASSBACK
                        HorarioNumero = 999
                    Case 1 'NEGADO
                        HorarioNumero = 998
                    Case 3
                        HorarioNumero = 998
                End Select
                If Not (HorarioNumero = 998 AndAlso IgnorarBloqueados = True) Then
                    '
                    'INCLUI
                    '
                    TbDados.Rows.Add(Linha("n_identificador").ToString.PadLeft(20, "0"), _
                        Tira_Acentos(Linha("nome").ToString()), _
                        HorarioNumero, _
                        If(CType(Linha("sem_digital"), Boolean), 1, 0), _
                        If(CType(Linha("classificacao_id"), Integer) = 1, 1, 0))
                End If
            Next
        End Using
        '
        'PEGA OS NÚMEROS ESPECIAIS
        '
        Using TbPessoas_Numeros_Especiais As DataTable = Cons.RetornaTabela("select numero from numeros_especiais")
            For Each Linha As DataRow In TbPessoas_Numeros_Especiais.Rows
                ' A special number not already present as an identifier is added with the padded
                ' number as both identifier and name, schedule 999 and both flags 0.
                TbDados.DefaultView.RowFilter = "matricula = '" & Linha("numero").ToString.PadLeft(20, "0") & "'"
                If TbDados.DefaultView.Count = 0 Then
                    '   INSERE ESPECIAL
                    TbDados.Rows.Add(Linha("numero").ToString.PadLeft(20, "0"), _
                                        Linha("numero").ToString.PadLeft(20, "0"), _
                                        CShort(999), _
                                        0, _
                                        0)
                End If
            Next
        End Using
        ' TbDados.DefaultView keeps the last special-number filter, but EnviarPessoasHorarios
        ' reads Rows, which the filter does not affect.
        Return TbDados
    End Function

#End Region

#End Region

End Class
