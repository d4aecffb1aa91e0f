Option Strict Off
Option Explicit On
Imports System.Text

''' <summary>
''' One instance drives one board. Conectar starts a thread that runs ExecutaMaquina. That
''' thread polls the inputs, sends relay frames queued by AcionaRele, and stops after
''' Desconectar. EstadoAtualMaquina is written both by the caller's thread and by that thread.
''' </summary>
Public Class CommboxMIO

    '-> Enum com estado atual da máquina de estados
    Enum EstadoMaquina
        ''' <summary>
        ''' Conectar starts the thread only from Parado, and ExecutaMaquina has no Case for it.
        ''' The thread sets it again once it has disconnected, so a later Conectar starts anew.
        ''' </summary>
        Parado
        Conectar
        EnviarReles
        Desconectar
        ''' <summary>
        ''' Each pass in this state sends one input query. AcionaRele accepts a command only
        ''' while the state is Pooling.
        ''' </summary>
        Pooling
    End Enum

    ''' <summary>
    ''' The config text stores the model as its ordinal: MIO100 = 0 through MIO2408 = 6.
    ''' Reordering or inserting members changes what saved strings mean.
    ''' </summary>
    Enum Modelo
        MIO100
        MIO400
        MIO800
        MIO401
        MIO801
        MIO0824
        MIO2408
    End Enum

    '-> Estado do INPUT
    Enum EstadoInput
        ''' <summary>
        ''' Desativado = 0 and Ativado = 1. GeraEventoSensor casts the board's raw input byte to
        ''' this enum, so any other byte arrives as an undefined member.
        ''' </summary>
        Desativado
        Ativado
    End Enum
    Enum RespostaAtuacaoSaidas As Byte
        Ok = &H0
        Falha = &H1
    End Enum


    '-> Guarda o estado atual da máquina
    Private EstadoAtualMaquina As EstadoMaquina = CommboxMIO.EstadoMaquina.Parado

    '-> Porta de comunicação
    Private Const PORTA_COMUNICACAO As Integer = 4091

    '-> Estrutura com dados do equipamento
    Public Structure stuEquipamento
        ''' <summary>
        ''' This is also the MacID written big-endian into bytes 16..19 of every frame, and it
        ''' is reported as EquipamentoID in events. It must fit in 8 hex digits.
        ''' </summary>
        Public ID As Integer
        Public IDEquipEspecial As Integer
        ''' <summary>
        ''' Must be set before Conectar. An empty or blank value makes every connect attempt
        ''' return False, and the machine retries every 200 ms.
        ''' </summary>
        Public IP As String
        Public Porta As Long
    End Structure

    '-> Estrutura
    Public Structure stuConfiguracoes
        '-> Dados sensor 1
        Public Sensor1_EstadoNormal As EstadoInput
        Public Sensor1ProcessoAtivar As Integer
        Public Sensor1ProcessoDesativar As Integer
        '----
        '-> Dados sensor 2
        Public Sensor2_EstadoNormal As EstadoInput
        Public Sensor2ProcessoAtivar As Integer
        Public Sensor2ProcessoDesativar As Integer
        '----
        '-> Dados sensor 3
        Public Sensor3_EstadoNormal As EstadoInput
        Public Sensor3ProcessoAtivar As Integer
        Public Sensor3ProcessoDesativar As Integer
        '----
        '-> Dados sensor 4
        Public Sensor4_EstadoNormal As EstadoInput
        Public Sensor4ProcessoAtivar As Integer
        Public Sensor4ProcessoDesativar As Integer
        '----
        '-> Dados sensor 5
        Public Sensor5_EstadoNormal As EstadoInput
        Public Sensor5ProcessoAtivar As Integer
        Public Sensor5ProcessoDesativar As Integer
        '----
        '-> Dados sensor 6
        Public Sensor6_EstadoNormal As EstadoInput
        Public Sensor6ProcessoAtivar As Integer
        Public Sensor6ProcessoDesativar As Integer
        '----
        '-> Dados sensor 7
        Public Sensor7_EstadoNormal As EstadoInput
        Public Sensor7ProcessoAtivar As Integer
        Public Sensor7ProcessoDesativar As Integer
        '----
        '-> Dados sensor 8
        Public Sensor8_EstadoNormal As EstadoInput
        Public Sensor8ProcessoAtivar As Integer
        Public Sensor8ProcessoDesativar As Integer
        '----
        '-> Dados sensor 9
        Public Sensor9_EstadoNormal As EstadoInput
        Public Sensor9ProcessoAtivar As Integer
        Public Sensor9ProcessoDesativar As Integer
        '----
        '-> Dados sensor 10
        Public Sensor10_EstadoNormal As EstadoInput
        Public Sensor10ProcessoAtivar As Integer
        Public Sensor10ProcessoDesativar As Integer
        '----
        '-> Dados sensor 11
        Public Sensor11_EstadoNormal As EstadoInput
        Public Sensor11ProcessoAtivar As Integer
        Public Sensor11ProcessoDesativar As Integer
        '----
        '-> Dados sensor 12
        Public Sensor12_EstadoNormal As EstadoInput
        Public Sensor12ProcessoAtivar As Integer
        Public Sensor12ProcessoDesativar As Integer
        '----
        '-> Dados sensor 13
        Public Sensor13_EstadoNormal As EstadoInput
        Public Sensor13ProcessoAtivar As Integer
        Public Sensor13ProcessoDesativar As Integer
        '----
        '-> Dados sensor 14
        Public Sensor14_EstadoNormal As EstadoInput
        Public Sensor14ProcessoAtivar As Integer
        Public Sensor14ProcessoDesativar As Integer
        '----
        '-> Dados sensor 15
        Public Sensor15_EstadoNormal As EstadoInput
        Public Sensor15ProcessoAtivar As Integer
        Public Sensor15ProcessoDesativar As Integer
        '----
        '-> Dados sensor 16
        Public Sensor16_EstadoNormal As EstadoInput
        Public Sensor16ProcessoAtivar As Integer
        Public Sensor16ProcessoDesativar As Integer
        '----
        '-> Dados sensor 17
        Public Sensor17_EstadoNormal As EstadoInput
        Public Sensor17ProcessoAtivar As Integer
        Public Sensor17ProcessoDesativar As Integer
        '----
        '-> Dados sensor 18
        Public Sensor18_EstadoNormal As EstadoInput
        Public Sensor18ProcessoAtivar As Integer
        Public Sensor18ProcessoDesativar As Integer
        '----
        '-> Dados sensor 19
        Public Sensor19_EstadoNormal As EstadoInput
        Public Sensor19ProcessoAtivar As Integer
        Public Sensor19ProcessoDesativar As Integer
        '----
        '-> Dados sensor 20
        Public Sensor20_EstadoNormal As EstadoInput
        Public Sensor20ProcessoAtivar As Integer
        Public Sensor20ProcessoDesativar As Integer
        '----
        '-> Dados sensor 21
        Public Sensor21_EstadoNormal As EstadoInput
        Public Sensor21ProcessoAtivar As Integer
        Public Sensor21ProcessoDesativar As Integer
        '----
        '-> Dados sensor 22
        Public Sensor22_EstadoNormal As EstadoInput
        Public Sensor22ProcessoAtivar As Integer
        Public Sensor22ProcessoDesativar As Integer
        '----
        '-> Dados sensor 23
        Public Sensor23_EstadoNormal As EstadoInput
        Public Sensor23ProcessoAtivar As Integer
        Public Sensor23ProcessoDesativar As Integer
        '----
        '-> Dados sensor 24
        Public Sensor24_EstadoNormal As EstadoInput
        Public Sensor24ProcessoAtivar As Integer
        Public Sensor24ProcessoDesativar As Integer
        '----
        '-> Modelo
        Public Modelo As Modelo

    End Structure

    '-> Estrutura com dados do equipamento
    Dim stEQUIP As stuEquipamento = New stuEquipamento
    ''' <summary>
    ''' Only ConfigPlaca and TipoModelo touch this field. The communication code never sends it
    ''' to the board or fills it from the board.
    ''' </summary>
    Dim stCONFIG As stuConfiguracoes

    '-> Comando com MACID
    Private xDadoEnviar() As Byte

    '-> Thread que fará a comunicação com módulos
    Private thVERIFICACAO As System.Threading.Thread

    '-> Variáveis envolvidas no cliente Socket
    Private IsConnected As Boolean = False
    ''' <summary>
    ''' Upper bound in milliseconds for the connect wait. With 50 ms checks, that is about 100
    ''' looks at IsConnected.
    ''' </summary>
    Private Const MEU_TIMEOUT As Integer = 5000
    Private myCLIENT As System.Net.Sockets.TcpClient
    Private mySTREAM As System.Net.Sockets.NetworkStream
    ''' <summary>
    ''' Reallocated on each read in SendData. MontaEstruturaReles reads positions 35..58 from
    ''' it.
    ''' </summary>
    Private xResposta() As Byte

    '-> ALL INPUTs used
    Private xEstadoAtualInput(23) As Byte

    '-> Tempo de acionamento do relé
    Public Structure stuRelesAcionar
        ''' <summary>
        ''' Tempo n belongs to relay n. A value of 0 means no frame is sent for that relay. The
        ''' board receives Tempo × 100 in four bytes, up to 255 × 100 = 25500.
        ''' </summary>
        Dim Tempo1 As Byte
        Dim Tempo2 As Byte
        Dim Tempo3 As Byte
        Dim Tempo4 As Byte
        Dim Tempo5 As Byte
        Dim Tempo6 As Byte
        Dim Tempo7 As Byte
        Dim Tempo8 As Byte
        Dim Tempo9 As Byte
        Dim Tempo10 As Byte
        Dim Tempo11 As Byte
        Dim Tempo12 As Byte
        Dim Tempo13 As Byte
        Dim Tempo14 As Byte
        Dim Tempo15 As Byte
        Dim Tempo16 As Byte
        Dim Tempo17 As Byte
        Dim Tempo18 As Byte
        Dim Tempo19 As Byte
        Dim Tempo20 As Byte
        Dim Tempo21 As Byte
        Dim Tempo22 As Byte
        Dim Tempo23 As Byte
        Dim Tempo24 As Byte

    End Structure
    '-> Tempos de acionamento
    Dim stuTempoRele As stuRelesAcionar

    '-> ---------------------------------
    '-> DEFINIÇÃO DE EVENTOS
    '-> ---------------------------------
    '-> Disparado quando um sensor muda de estado
    Public Event MudouEstadoSensor(ByVal Estado As EstadoInput, ByVal EquipamentoID As Integer, ByVal NumSensor As Integer)

    '-> ---------------------------------
    '-> DEFINIÇÃO DE PROPRIEDADES
    '-> ---------------------------------
    '-> Nome: TipoModelo
    '-> Retorno: Modelo
    Public ReadOnly Property TipoModelo() As Modelo
        Get
            ' Reflects whatever ConfigPlaca last set; it is not read from the board.
            Return stCONFIG.Modelo
        End Get
    End Property


    '-> Nome: DadosEquipamento
    '-> Retorno: stuEquipamento
    '-> Dimensão: Retorna os dados do equipamento
    Public Property DadosEquipamento() As stuEquipamento
        Get
            '-> Retorna valor
            Return stEQUIP
        End Get
        Set(ByVal Value As stuEquipamento)
            '-> Retorna o valor setado
            stEQUIP = Value
        End Set
    End Property

    '-> Nome: ConfigPlaca
    '-> Retorno: stuConfiguracoes
    '-> Dimensão: Retorna os dados da configuração da placa
    Public Property ConfigPlaca() As stuConfiguracoes
        Get
            '-> Retorna valor
            Return stCONFIG
        End Get
        Set(ByVal Value As stuConfiguracoes)
            '-> Retorna o valor setado
            stCONFIG = Value
        End Set
    End Property

    '-> Nome: EstadoComunicacao
    '-> Retorno: Enum EstadoMaquina
    '-> Dimensão: Retorna o estado da máquina de comunicação
    Public ReadOnly Property EstadoComunicacao() As EstadoMaquina
        Get
            '-> Retorna valor
            Return EstadoAtualMaquina
        End Get
    End Property

    '-> ---------------------------------
    '-> DEFINIÇÃO DE MÉTODOS
    '-> ---------------------------------
    '-> Nome: FazDesconexão
    '-> Dimensão: Executa os procedimentos de desconexão
    Private Sub FazDesconexao()

        '-> Fechamos stream
        If mySTREAM Is Nothing = False Then
            '-> Fechamos
            mySTREAM.Close()
            '-> Dispose
            mySTREAM.Dispose()
        End If

        '-> Fechamos comunicação TCP
        If myCLIENT Is Nothing = False Then
            '-> Fechamos
            myCLIENT.Close()
        End If

        '-> Apontamos para nothing
        mySTREAM = Nothing
        ' Clearing both fields lets SocketAccepted ignore a callback that arrives late. It
        ' also makes a SendData without a connection throw into its Catch, which returns the
        ' machine to Conectar.
        myCLIENT = Nothing

    End Sub

    '-> Nome: TentaCOnexao
    '-> Dimensão: Tenta estabelecer uma conexão com dispositivo
    Private Function TentaConexao() As Boolean

        '-> REtorno da função
        Dim BlnRetorno As Boolean = False

        '-> Nova conexão TCP
        If stEQUIP.IP.Trim.Length = 0 Then
            ' Returning here creates no client. ExecutaMaquina stays in Conectar and calls
            ' again after its 200 ms sleep.
            Return False
        End If

        ' Closes the previous client and stream before replacing them, so each retry releases
        ' the old socket.
        If myCLIENT Is Nothing = False Then FazDesconexao()

        '-> Instância novo cliente
        myCLIENT = New System.Net.Sockets.TcpClient()

        '-> Avaliamos
        IsConnected = False

        '-> Efetua a conexão
        Try

            '-> Começa a receber mensagem
            myCLIENT.BeginConnect(stEQUIP.IP.ToString().Trim, PORTA_COMUNICACAO, AddressOf SocketAccepted, Nothing)

            '-> Agaurda conexão com timeout
            Dim dtComeco As DateTime = (DateAndTime.Now)
            ' SocketAccepted sets IsConnected on a thread-pool thread. This loop samples the
            ' flag every 50 ms until it turns True or MEU_TIMEOUT (5000 ms) has passed.
            While True

                '-> Avalia estado da conexão
                If IsConnected = True Then Exit While

                '-> Dorme para não haver lock
                System.Threading.Thread.Sleep(50)

                '-> Veirificamos o timeout
                Dim spTempo As TimeSpan = (DateAndTime.Now).Subtract(dtComeco)
                ' After a timeout IsConnected is still False. GetStream then throws because
                ' the client is not connected, and the Catch returns False and sets the state
                ' to Conectar, unless a disconnect was requested.
                If spTempo.TotalMilliseconds >= MEU_TIMEOUT Then Exit While

            End While

            '-> Checa conexão
            If IsConnected = True Then BlnRetorno = True


            '-> Pssum stream
            mySTREAM = myCLIENT.GetStream()

        Catch err As Exception
            '-> Retorna falso
            BlnRetorno = False

            '-> Volta ao estado inicial
            If EstadoAtualMaquina <> EstadoMaquina.Desconectar Then EstadoAtualMaquina = EstadoMaquina.Conectar

        End Try

        '-> Retorna verdadeiro
        Return BlnRetorno

    End Function

    '-> Nome: SocketAccepted
    '-> Dimensão: Evento que é disparado quando socket accepted
    Private Sub SocketAccepted(ByVal ar As System.IAsyncResult)

        ' The callback can run after FazDesconexao or a new TentaConexao has changed myCLIENT.
        ' It acts on whatever client the field holds at that moment.
        If myCLIENT Is Nothing Then Exit Sub

        If ar.IsCompleted = True Then

            ' EndConnect throws when the connect failed. The exception is swallowed, so
            ' IsConnected stays False and the wait loop in TentaConexao runs out its timeout.
            Try
                '-> Finaliza coneção
                myCLIENT.EndConnect(ar)

                '-> Se não houve problema, setamos como completa
                IsConnected = True


            Catch err As Exception
                '-> Avaliamos
            End Try

        End If

    End Sub

    '-> Nome: SendData
    '-> Dimensão: Envia dados ao cliente e avalia resposta
    Private Function SendData() As Boolean

        ' Any exception in here, including a Nothing stream or a closed socket, sets the state
        ' to Conectar unless a disconnect was requested, and the next pass reconnects. Both
        ' callers ignore the Boolean result.
        Try
            '-> Verica se é possivel escrever
            If mySTREAM.CanWrite Then

                '-> Escrevemos
                mySTREAM.Write(xDadoEnviar, 0, xDadoEnviar.Length)
                ' The reply is checked once, after a fixed 150 ms. A reply slower than that is
                ' not read now; its bytes stay in the stream and are read by the next
                ' SendData.
                mySTREAM.Flush()

                '-> Espera um tempo, para esperar resposta
                System.Threading.Thread.Sleep(150)

                '-> Countimeout
                Dim lngCountimeout As Long = 0

                '-> Avalia se foi possivel ler algo
                If mySTREAM.DataAvailable Then

                    '-> Timeout
                    mySTREAM.ReadTimeout = 1000

                    '-> Dimensiona
                    ReDim xResposta(myCLIENT.ReceiveBufferSize)

                    '-> Lê do stream
                    Dim intLidos As Integer = mySTREAM.Read(xResposta, 0, xResposta.Length)

                    '-> Avalia se é uma resposta de comando de reles
                    If EstadoAtualMaquina <> EstadoMaquina.EnviarReles AndAlso intLidos > &H3A Then
                        '-> Chama procedimento que trata estado do INPUT e gera evento caso haja mudança
                        MontaEstruturaReles()
                    End If

                    ' ReDim takes an upper bound, so the buffer holds ReceiveBufferSize + 1
                    ' bytes, all zero. A reply shorter than 59 bytes, the last input position
                    ' plus one, is not parsed as input state. When the state is EnviarReles, the
                    ' reply is not parsed as input state and xEstadoAtualInput is left
                    ' unchanged.
                    Return True

                End If

            End If

        Catch err As Exception
            '-> Volta ao estado inicial
            If EstadoAtualMaquina <> EstadoMaquina.Desconectar Then EstadoAtualMaquina = EstadoMaquina.Conectar

            ' False here also means the state is now Conectar, unless a disconnect was requested.
            Return False

        End Try

        '-> Não foi possivel enviar & receber
        Return False

    End Function

    '-> Nome: EstruturaReles
    '-> Dimensão: Monta dados dos relés para ver se houve mudança
    Private Sub MontaEstruturaReles()

        '-> Begins to change building member stucture
        For I As Integer = &H23 To &H3A

            '-> Checks 
            If xEstadoAtualInput(I - &H23) <> xResposta(I) Then

                '-> Parameter
                Dim intParam(2) As Integer
                ' Reply bytes &H23..&H3A (35..58) hold the 24 input states, and the cache
                ' index is I - 35 (0..23). The thread receives state byte, equipment ID and
                ' zero-based index. For example, a change at byte 40 gives index 5, which is
                ' reported as sensor 6. The cache starts at zero, so the first poll raises an
                ' event for every input whose byte is nonzero.
                intParam(0) = xResposta(I)
                intParam(1) = stEQUIP.ID
                intParam(2) = I - 35

                '-> Starts thread
                Dim th As New System.Threading.Thread(AddressOf GeraEventoSensor)
                ' Each change is raised on its own new thread, so a slow handler does not hold
                ' up polling. Handlers run off the caller's thread, possibly at the same time,
                ' in no guaranteed order. The cache is updated whether or not an event fires,
                ' so each change is reported once.
                th.Start(intParam)

            End If

            '-> Put on buffer
            xEstadoAtualInput(I - &H23) = xResposta(I)

        Next

    End Sub

    ''' <summary>
    ''' args must be the three-element Integer array built in MontaEstruturaReles.
    ''' </summary>
    Private Sub GeraEventoSensor(ByVal args As Object)

        ' The raw byte becomes the enum as is: 0 is Desativado, 1 is Ativado.
        Dim Estado As EstadoInput = DirectCast(args, Integer())(0)
        Dim EquipID As Integer = DirectCast(args, Integer())(1)
        ' Zero-based here; the event receives numSensor + 1, so sensors are numbered 1..24.
        Dim numSensor As Integer = DirectCast(args, Integer())(2)

        '-> Chamando evento
        RaiseEvent MudouEstadoSensor(Estado, EquipID, numSensor + 1)

    End Sub

    '-> Nome: Hex8
    '-> Dimensão: Gera o hex8 correto por 8 bits
    Private Function Hex8(ByVal plngValue As Long) As String
        '-> Dimensiona
        Dim lngHex As Long
        '-> Covnerte
        Dim strHex As String = Hex(plngValue)
        '-> Avalia se convertido possui 8 bits
        lngHex = Len(strHex)
        ' Produces exactly 8 uppercase hex digits, zero-padded on the left; for example, 300
        ' becomes "0000012C". Callers cut the result into four 2-digit pairs, so the value
        ' must lie in 0..&HFFFFFFFF. Larger or negative values give more than 8 digits.
        If lngHex < 8 Then
            '-> Colocamos 0 até que completemos ocm 7 bits
            Return StrDup(CInt(8 - lngHex), "0"c) & strHex
        Else
            '-> COmpletado, retornamos
            Return strHex
        End If
    End Function

    '-> Nome: ExecutaMaquina
    '-> Dimensão: Método de loop da execução da maquina de estados 
    Private Sub ExecutaMaquina()

        ' Runs until the Desconectar case exits. Each pass sleeps 200 ms after its work, so
        ' one poll cycle takes about 200 ms plus SendData's 150 ms reply wait.
        While True

            ' The state is read once per pass. A change made by AcionaRele or Desconectar on
            ' another thread takes effect on the next pass.
            Select Case EstadoAtualMaquina

                '-> Tenta conectar
                Case EstadoMaquina.Conectar

                    '-> Tenta conexão TCP
                    If TentaConexao() Then
                        '-> Muda estado
                        If EstadoAtualMaquina <> EstadoMaquina.Desconectar Then EstadoAtualMaquina = EstadoMaquina.Pooling
                    Else
                        '-> INdo em pooling
                        '-> REPEAT
                    End If


                    '-> Envia dados do relé
                Case EstadoMaquina.EnviarReles

                    '-> Envia
                    Envia_Reles()
                    '-> Modifica estado
                    If EstadoAtualMaquina <> EstadoMaquina.Desconectar Then EstadoAtualMaquina = EstadoMaquina.Pooling

                ' This is the only exit from the loop. Parado is set after the socket is closed,
                ' which lets Conectar start a new thread again.
                Case EstadoMaquina.Desconectar
                    '-> Executa desconexão TCP
                    FazDesconexao()
                    EstadoAtualMaquina = EstadoMaquina.Parado

                    '-> Finaliza método
                    Exit While

                    '-> Pooling
                Case EstadoMaquina.Pooling
                    '-> Enviamos
                    VerificaINPUT()

            End Select

            '-> Dormimos
            System.Threading.Thread.Sleep(200)

        End While

    End Sub

    '-> Nome: Envia_Reles
    '-> Dimensão: Envia o comando para a placa que deve atuar nas portas dos relés
    Private Sub Envia_Reles()

        '-> Dados dos reles em array
        Dim xDadosTempo(23) As Byte

        '-> Insere valores de tempo
        xDadosTempo(0) = stuTempoRele.Tempo1
        ' xDadosTempo(n - 1) holds Tempo n, so the loop index plus 1 is the relay number.
        xDadosTempo(1) = stuTempoRele.Tempo2
        xDadosTempo(2) = stuTempoRele.Tempo3
        xDadosTempo(3) = stuTempoRele.Tempo4
        xDadosTempo(4) = stuTempoRele.Tempo5
        xDadosTempo(5) = stuTempoRele.Tempo6
        xDadosTempo(6) = stuTempoRele.Tempo7
        xDadosTempo(7) = stuTempoRele.Tempo8
        xDadosTempo(8) = stuTempoRele.Tempo9
        xDadosTempo(9) = stuTempoRele.Tempo10
        xDadosTempo(10) = stuTempoRele.Tempo11
        xDadosTempo(11) = stuTempoRele.Tempo12
        xDadosTempo(12) = stuTempoRele.Tempo13
        xDadosTempo(13) = stuTempoRele.Tempo14
        xDadosTempo(14) = stuTempoRele.Tempo15
        xDadosTempo(15) = stuTempoRele.Tempo16
        xDadosTempo(16) = stuTempoRele.Tempo17
        xDadosTempo(17) = stuTempoRele.Tempo18
        xDadosTempo(18) = stuTempoRele.Tempo19
        xDadosTempo(19) = stuTempoRele.Tempo20
        xDadosTempo(20) = stuTempoRele.Tempo21
        xDadosTempo(21) = stuTempoRele.Tempo22
        xDadosTempo(22) = stuTempoRele.Tempo23
        xDadosTempo(23) = stuTempoRele.Tempo24

        '-> Equipamento avalia cada um, porta a porta    
        For intControle As Integer = 0 To xDadosTempo.Length - 1

            '-> Dimensiona ProtoCOlo
            ReDim xDadoEnviar(49)

            '-> Hex8
            Dim strHex As String = Hex8(intControle + 1)

            '-> Grava os numeros hexadecimais da porta
            xDadoEnviar(32) = "&H" & strHex.Substring(0, 2)
            ' Bytes 32..35 carry the relay number (1..24) big-endian. Each "&H" pair converts
            ' implicitly to a Byte. For example, relay 12 gives "0000000C", which becomes 00
            ' 00 00 0C. These bytes are written before the zero-time check, but a skipped
            ' frame is never sent, and the array is reallocated on the next iteration.
            xDadoEnviar(33) = "&H" & strHex.Substring(2, 2)
            xDadoEnviar(34) = "&H" & strHex.Substring(4, 2)
            xDadoEnviar(35) = "&H" & strHex.Substring(6, 2)

            '-> Avalia tempo, se 0, não ja deve acionar relé
            If xDadosTempo(intControle) = 0 Then Continue For

            '-> Dimensiona buffer de resposta
            ReDim xResposta(0)

            '-> Monta o comando
            xDadoEnviar(0) = &HAA
            ' The relay frame is 50 bytes (0..49). Bytes 0..15 match the poll frame except
            ' byte 11, which is &H12 here and &H00 in the poll.
            xDadoEnviar(1) = &H55
            xDadoEnviar(2) = &HAA
            xDadoEnviar(3) = &H55
            xDadoEnviar(4) = &H0
            xDadoEnviar(5) = &H0
            xDadoEnviar(6) = &H0
            xDadoEnviar(7) = &H1
            xDadoEnviar(8) = &H0
            xDadoEnviar(9) = &H0
            xDadoEnviar(10) = &H0
            xDadoEnviar(11) = &H12
            xDadoEnviar(12) = &H0
            xDadoEnviar(13) = &H0
            xDadoEnviar(14) = &H0
            xDadoEnviar(15) = &H1

            '-> MacID
            Dim strMACID As String = Hex8(stEQUIP.ID)
            ' MacID is Hex8(ID) split into four bytes, most significant first. For example, ID
            ' 258 gives "00000102", which becomes 00 00 01 02.
            xDadoEnviar(16) = "&H" & strMACID.Substring(0, 2)
            xDadoEnviar(17) = "&H" & strMACID.Substring(2, 2)
            xDadoEnviar(18) = "&H" & strMACID.Substring(4, 2)
            xDadoEnviar(19) = "&H" & strMACID.Substring(6, 2)

            '-> IP DEst
            xDadoEnviar(20) = &H0
            ' Bytes 20..25 are zero in both frame types. Byte 26 is &H00 here and &H03 in the
            ' poll frame.
            xDadoEnviar(21) = &H0
            xDadoEnviar(22) = &H0
            xDadoEnviar(23) = &H0
            xDadoEnviar(24) = &H0
            xDadoEnviar(25) = &H0

            '-> Tis
            xDadoEnviar(26) = &H0

            '-> Cmd
            xDadoEnviar(27) = &H3
            ' The relay frame carries 03 00 00 00 in bytes 27..30, where the poll frame
            ' carries A4 00 00 00.
            xDadoEnviar(28) = &H0
            xDadoEnviar(29) = &H0
            xDadoEnviar(30) = &H0

            '-> Unknow
            xDadoEnviar(31) = &H1

            '-> Porta do rele
            xDadoEnviar(36) = &H1
            '-> Tempo  (Hora*100)
            Dim strTempo As String = Hex8(xDadosTempo(intControle) * 100)
            ' Byte times an Integer literal is computed as Integer, so 255 × 100 = 25500 does
            ' not overflow. For example, Tempo 5 gives 500, then "000001F4", then bytes 00 01
            ' F4 after a leading 00.
            xDadoEnviar(37) = "&H" & strTempo.Substring(0, 2)
            xDadoEnviar(38) = "&H" & strTempo.Substring(2, 2)
            xDadoEnviar(39) = "&H" & strTempo.Substring(4, 2)
            xDadoEnviar(40) = "&H" & strTempo.Substring(6, 2)

            '-> Proximos 8 bytes
            xDadoEnviar(41) = &H0
            ' Bytes 41..49 stay zero to keep the frame at 50 bytes. Next, every iteration sets
            ' the state to EnviarReles before SendData, so the reply is not parsed as input
            ' state. Frames are spaced by a 6 ms pause.
            xDadoEnviar(42) = &H0
            xDadoEnviar(43) = &H0
            xDadoEnviar(44) = &H0
            xDadoEnviar(45) = &H0
            xDadoEnviar(46) = &H0
            xDadoEnviar(47) = &H0
            xDadoEnviar(48) = &H0
            xDadoEnviar(49) = &H0

            '-> Nesse ponto, não esperamos o retorno do device, o retorno sera processado pela thread do input
            If EstadoAtualMaquina = EstadoMaquina.Desconectar Then Exit For
            EstadoAtualMaquina = EstadoMaquina.EnviarReles

            '-> Enviamos os dados, relés não faz conta de vez ja que já acionamos
            SendData()

            '-> Dorme o suficiente para estabilizar
            System.Threading.Thread.Sleep(6)

        Next

    End Sub

    '-> Nome: VerificaINPUT
    '-> Dimensão: Avalia estado das portas do MIO
    Private Sub VerificaINPUT()

        '-> Dimensiona ProtoCOlo
        ReDim xDadoEnviar(32)

        '-> Insere comando 170
        xDadoEnviar(0) = &HAA
        ' The poll frame is 33 bytes (0..32), and byte 32 is left at 0. Its reply is expected
        ' to carry the input states in bytes 35..58.
        xDadoEnviar(1) = &H55
        xDadoEnviar(2) = &HAA
        xDadoEnviar(3) = &H55
        xDadoEnviar(4) = &H0
        xDadoEnviar(5) = &H0
        xDadoEnviar(6) = &H0
        xDadoEnviar(7) = &H1
        xDadoEnviar(8) = &H0
        xDadoEnviar(9) = &H0
        xDadoEnviar(10) = &H0
        xDadoEnviar(11) = &H0
        xDadoEnviar(12) = &H0
        xDadoEnviar(13) = &H0
        xDadoEnviar(14) = &H0
        xDadoEnviar(15) = &H1

        '-> MacID
        Dim strMACID = Hex8(stEQUIP.ID)
        ' Same MacID encoding as the relay frame: Hex8(ID) split big-endian into bytes 16..19.
        xDadoEnviar(16) = "&H" & strMACID.Substring(0, 2)
        xDadoEnviar(17) = "&H" & strMACID.Substring(2, 2)
        xDadoEnviar(18) = "&H" & strMACID.Substring(4, 2)
        xDadoEnviar(19) = "&H" & strMACID.Substring(6, 2)


        '-> Desnecessario
        xDadoEnviar(20) = &H0
        xDadoEnviar(21) = &H0
        xDadoEnviar(22) = &H0
        xDadoEnviar(23) = &H0
        xDadoEnviar(24) = &H0
        xDadoEnviar(25) = &H0
        ' Byte 26 is &H03 here but &H00 in the relay frame.
        xDadoEnviar(26) = &H3

        ' Bytes 27 (&HA4) and 31 (&H06) are where the poll frame differs from the relay frame,
        ' which uses &H03 and &H01.
        xDadoEnviar(27) = &HA4
        xDadoEnviar(28) = &H0
        xDadoEnviar(29) = &H0
        xDadoEnviar(30) = &H0
        xDadoEnviar(31) = &H6

        '-> Chamamos método para enviar
        SendData()

        '-> Envia coleta de lixo
        GC.Collect()

    End Sub

    '-> ---------------------------------
    '-> DEFINIÇÃO DE MÉTODOS
    '-> ---------------------------------
    '-> Nome: Conectar
    '-> Retorno: Boolean
    '-> Dimensão: Efetua conexão com a placa
    Public Function Conectar() As Boolean

        '-> Avalia estado da opcao, para ver se acertado
        If EstadoAtualMaquina <> EstadoMaquina.Parado Then
            '-> Já estamos em conexão
            Return False
        End If

        '-> Modifica estado
        EstadoAtualMaquina = EstadoMaquina.Conectar

        '-> Inicia thread de verificação
        thVERIFICACAO = New System.Threading.Thread(AddressOf ExecutaMaquina)
        ' A new Thread is a foreground thread by default, so it keeps the process running
        ' until Desconectar ends the loop.
        thVERIFICACAO.Start()

        '-> Retorna sucesso
        Return True

    End Function

    '-> Nome: RetornaEstruturaConfig
    '-> Dimensão: Dado uma string qualquer, retorna a estrtura preenchida conforme string
    Public Function RetornaEstruturaConfig(ByVal config As String) As stuConfiguracoes

        '-> Dimensiona estrutura
        Dim stConfigRet As New stuConfiguracoes

        '-> Avalia se instrucao nao possui caracteres, caso sim, retorna uma estrutura vazia
        If IsNothing(config) Then
            ' Nothing or an empty string gives the default structure: every sensor Desativado,
            ' processes 0, and Modelo MIO100.
            Return stConfigRet
        Else
            '-> Pode haver tamanho zerado E?!
            If config.Length = 0 Then
                Return stConfigRet
            End If
        End If

        '-> Dimensiona string
        Dim StrResult() As String = config.Split("\"c)

        '-> Verifica tamanho do matriz, leitor desatualizado podem nao ter todos os valores
        If StrResult.Length <> 74 Then

            '-> Redimensiona
            ReDim Preserve StrResult(74)

            '-> Depois verifica valores nulos e insere 0
            For intCount As Integer = 0 To 73
                '-> Gravamos
                If String.IsNullOrEmpty(StrResult(intCount)) Then StrResult(intCount) = "0"
            Next

        End If

        '-> Começa a montar a estrutura
        With stConfigRet

            '-- Sensor 1
            .Sensor1_EstadoNormal = StrResult(0)
            ' Sensor n uses positions 3(n-1), 3(n-1)+1 and 3(n-1)+2; for example, sensor 10
            ' uses 27..29. Modelo is at 72. A full string splits into 74 parts, 73 values plus
            ' an empty part after the trailing "\". Any other count is resized to 75 parts,
            ' and empty parts 0..73 become "0"; with 70 parts, positions 70..73 default to 0,
            ' and parts beyond 75 are dropped. With exactly 74 parts no defaults are filled
            ' in. The strings convert implicitly, so "1" becomes Ativado, and an empty or
            ' non-numeric field throws InvalidCastException.
            .Sensor1ProcessoAtivar = StrResult(1)
            .Sensor1ProcessoDesativar = StrResult(2)
            '-- Sensor 2
            .Sensor2_EstadoNormal = StrResult(3)
            .Sensor2ProcessoAtivar = StrResult(4)
            .Sensor2ProcessoDesativar = StrResult(5)
            '-- Sensor 3
            .Sensor3_EstadoNormal = StrResult(6)
            .Sensor3ProcessoAtivar = StrResult(7)
            .Sensor3ProcessoDesativar = StrResult(8)
            '-- Sensor 4
            .Sensor4_EstadoNormal = StrResult(9)
            .Sensor4ProcessoAtivar = StrResult(10)
            .Sensor4ProcessoDesativar = StrResult(11)
            '-- Sensor 5
            .Sensor5_EstadoNormal = StrResult(12)
            .Sensor5ProcessoAtivar = StrResult(13)
            .Sensor5ProcessoDesativar = StrResult(14)
            '-- Sensor 6
            .Sensor6_EstadoNormal = StrResult(15)
            .Sensor6ProcessoAtivar = StrResult(16)
            .Sensor6ProcessoDesativar = StrResult(17)
            '-- Sensor 7
            .Sensor7_EstadoNormal = StrResult(18)
            .Sensor7ProcessoAtivar = StrResult(19)
            .Sensor7ProcessoDesativar = StrResult(20)
            '-- Sensor 8
            .Sensor8_EstadoNormal = StrResult(21)
            .Sensor8ProcessoAtivar = StrResult(22)
            .Sensor8ProcessoDesativar = StrResult(23)
            '-- Sensor 9
            .Sensor9_EstadoNormal = StrResult(24)
            .Sensor9ProcessoAtivar = StrResult(25)
            .Sensor9ProcessoDesativar = StrResult(26)
            '-- Sensor 10
            .Sensor10_EstadoNormal = StrResult(27)
            .Sensor10ProcessoAtivar = StrResult(28)
            .Sensor10ProcessoDesativar = StrResult(29)
            '-- Sensor 11
            .Sensor11_EstadoNormal = StrResult(30)
            .Sensor11ProcessoAtivar = StrResult(31)
            .Sensor11ProcessoDesativar = StrResult(32)
            '-- Sensor 12
            .Sensor12_EstadoNormal = StrResult(33)
            .Sensor12ProcessoAtivar = StrResult(34)
            .Sensor12ProcessoDesativar = StrResult(35)
            '-- Sensor 13
            .Sensor13_EstadoNormal = StrResult(36)
            .Sensor13ProcessoAtivar = StrResult(37)
            .Sensor13ProcessoDesativar = StrResult(38)
            '-- Sensor 14
            .Sensor14_EstadoNormal = StrResult(39)
            .Sensor14ProcessoAtivar = StrResult(40)
            .Sensor14ProcessoDesativar = StrResult(41)
            '-- Sensor 15
            .Sensor15_EstadoNormal = StrResult(42)
            .Sensor15ProcessoAtivar = StrResult(43)
            .Sensor15ProcessoDesativar = StrResult(44)
            '-- Sensor 16
            .Sensor16_EstadoNormal = StrResult(45)
            .Sensor16ProcessoAtivar = StrResult(46)
            .Sensor16ProcessoDesativar = StrResult(47)
            '-- Sensor 17
            .Sensor17_EstadoNormal = StrResult(48)
            .Sensor17ProcessoAtivar = StrResult(49)
            .Sensor17ProcessoDesativar = StrResult(50)
            '-- Sensor 18
            .Sensor18_EstadoNormal = StrResult(51)
            .Sensor18ProcessoAtivar = StrResult(52)
            .Sensor18ProcessoDesativar = StrResult(53)
            '-- Sensor 19
            .Sensor19_EstadoNormal = StrResult(54)
            .Sensor19ProcessoAtivar = StrResult(55)
            .Sensor19ProcessoDesativar = StrResult(56)
            '-- Sensor 20
            .Sensor20_EstadoNormal = StrResult(57)
            .Sensor20ProcessoAtivar = StrResult(58)
            .Sensor20ProcessoDesativar = StrResult(59)
            '-- Sensor 21
            .Sensor21_EstadoNormal = StrResult(60)
            .Sensor21ProcessoAtivar = StrResult(61)
            .Sensor21ProcessoDesativar = StrResult(62)
            '-- Sensor 22
            .Sensor22_EstadoNormal = StrResult(63)
            .Sensor22ProcessoAtivar = StrResult(64)
            .Sensor22ProcessoDesativar = StrResult(65)
            '-- Sensor 23
            .Sensor23_EstadoNormal = StrResult(66)
            .Sensor23ProcessoAtivar = StrResult(67)
            .Sensor23ProcessoDesativar = StrResult(68)
            '-- Sensor 24
            .Sensor24_EstadoNormal = StrResult(69)
            .Sensor24ProcessoAtivar = StrResult(70)
            .Sensor24ProcessoDesativar = StrResult(71)
            '--- Modelo
            .Modelo = StrResult(72)

        End With


        '-> Retorna
        Return stConfigRet

    End Function

    '-> Nome: RetornaStringConfig
    '-> Dimensão: Dada uma estrutura qualquer, retorna uma string com estrutura completa
    Public Function RetornaStringConfig(ByVal estrutura As stuConfiguracoes) As String

        '-> Dimensiona StringBuilder
        Dim strBuilder As New StringBuilder

        '-> Começa a montar a instrução
        With estrutura

            '-- Sensor 1
            strBuilder.Append(CInt(.Sensor1_EstadoNormal).ToString)
            ' Writes 73 values in the same order RetornaEstruturaConfig reads them, each
            ' followed by "\". Enums are written as their integer values. Changing the order
            ' here or in the reader breaks strings already saved.
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor1ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor1ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 2
            strBuilder.Append(CInt(.Sensor2_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor2ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor2ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 3
            strBuilder.Append(CInt(.Sensor3_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor3ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor3ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 4
            strBuilder.Append(CInt(.Sensor4_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor4ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor4ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 5
            strBuilder.Append(CInt(.Sensor5_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor5ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor5ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 6
            strBuilder.Append(CInt(.Sensor6_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor6ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor6ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 7
            strBuilder.Append(CInt(.Sensor7_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor7ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor7ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 8
            strBuilder.Append(CInt(.Sensor8_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor8ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor8ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 9
            strBuilder.Append(CInt(.Sensor9_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor9ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor9ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 10
            strBuilder.Append(CInt(.Sensor10_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor10ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor10ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 11
            strBuilder.Append(CInt(.Sensor11_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor11ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor11ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 12
            strBuilder.Append(CInt(.Sensor12_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor12ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor12ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 13
            strBuilder.Append(CInt(.Sensor13_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor13ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor13ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 14
            strBuilder.Append(CInt(.Sensor14_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor14ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor14ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 15
            strBuilder.Append(CInt(.Sensor15_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor15ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor15ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 16
            strBuilder.Append(CInt(.Sensor16_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor16ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor16ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 17
            strBuilder.Append(CInt(.Sensor17_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor17ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor17ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 18
            strBuilder.Append(CInt(.Sensor18_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor18ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor18ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 19
            strBuilder.Append(CInt(.Sensor19_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor19ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor19ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 20
            strBuilder.Append(CInt(.Sensor20_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor20ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor20ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 21
            strBuilder.Append(CInt(.Sensor21_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor21ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor21ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 22
            strBuilder.Append(CInt(.Sensor22_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor22ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor22ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 23
            strBuilder.Append(CInt(.Sensor23_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor23ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor23ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Sensor 24
            strBuilder.Append(CInt(.Sensor24_EstadoNormal).ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor24ProcessoAtivar.ToString)
            strBuilder.Append("\"c)
            strBuilder.Append(.Sensor24ProcessoDesativar.ToString)
            strBuilder.Append("\"c)
            '-- Modelo
            strBuilder.Append(CInt(.Modelo).ToString)
            ' The trailing separator after Modelo makes Split return the 74 parts the reader
            ' expects. Without it, Split returns 73 parts and the reader takes its padding
            ' path.
            strBuilder.Append("\"c)

        End With

        '-> Retornamos string
        Return strBuilder.ToString

    End Function

    '-> Nome: AcionaRele
    '-> Dimensão: Aciona os relés pelo tempo indicado
    Public Function AcionaRele(ByVal Tempos As stuRelesAcionar) As Boolean

        ' Tempos is stored before the state check, so a refused call still replaces
        ' stuTempoRele. True only queues the command: the machine thread sends frames on its
        ' next pass, and only for relays whose time is nonzero.
        stuTempoRele = Tempos

        '-> Avalia estado atual deve estar em pooling para aceitar comando
        If EstadoAtualMaquina <> EstadoMaquina.Pooling Then
            '-> Error?! Falha?! Fracasso?!
            Return False
        End If

        '-> Modificando estado
        EstadoAtualMaquina = EstadoMaquina.EnviarReles

        '-> Sucesso
        Return True
    End Function

    '-> Nome: Desconectar
    '-> Dimensão: Apenas modifica o estado e deixa a máquina cuidar do resto
    Public Sub Desconectar()
        '-> Fazemos; parada fica Parado, pois não há thread que trate o estado
        If EstadoAtualMaquina <> EstadoMaquina.Parado Then EstadoAtualMaquina = EstadoMaquina.Desconectar
    End Sub

End Class
