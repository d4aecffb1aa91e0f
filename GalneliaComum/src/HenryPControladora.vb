' Runs a TCP link to a board with three sensors and three relays, driven by a state machine on a
' background thread. Conectar starts the thread from Parado, and ExecutaMaquina then moves through
' Conectar, Configurar and Pooling, sending a poll frame on each pass. AcionaReles switches the
' machine to EnviarReles for one pass. Every exchange goes through SendData, which reads the
' reply, updates the three sensor flags and raises MudouEstadoSensor for each flag that changed.
' Any communication failure sends the machine back to Conectar, and Desconectar asks the thread to
' close the socket and return to Parado.
Imports System.Threading
Imports System.Net.Sockets
Imports System.Text

Public Class HenryPControladora

    ''' <summary>
    ''' Byte 0 of every frame built here. In each frame, byte 1 equals the number of bytes that
    ''' follow it: 0 for the poll, 4 for relays and 17 for config.
    ''' </summary>
    Private Const ID_MODULO As Byte = 254
    Private Const COMANDO_CONFIG As Byte = 129
    Private Const COMANDO_RELE As Byte = 128
    Private t As Thread
    ''' <summary>
    ''' Six-byte relay frame. AcionaReles fills it on the caller's thread and the worker sends it in
    ''' the EnviarReles state.
    ''' </summary>
    Private arrCMD_RELE(5) As Byte
    Public Enum HPCTipoEstadoMaquina
        Parado = 0
        Conectar = 1
        Configurar = 2
        Pooling = 3
        EnviarReles = 4
        Desconectar = 5
    End Enum

    Public Enum HPCEstados
        Desativado = 0
        Ativado = 1
    End Enum

    ''' <summary>
    ''' RetornaStringConfig and RetornaEstruturaConfig convert this to and from nine
    ''' backslash-separated integers, in field order.
    ''' </summary>
    Public Structure stuHPC_CONFIG
        Public Sensor1EstadoNormal As HPCEstados
        Public Sensor1ProcessoAtivar As Integer
        Public Sensor1ProcessoDesativar As Integer
        Public Sensor2EstadoNormal As HPCEstados
        Public Sensor2ProcessoAtivar As Integer
        Public Sensor2ProcessoDesativar As Integer
        Public Sensor3EstadoNormal As HPCEstados
        Public Sensor3ProcessoAtivar As Integer
        Public Sensor3ProcessoDesativar As Integer
    End Structure

    ''' <summary>
    ''' Raised on the worker thread from SendData, so handlers run on that thread and not on the
    ''' caller's.
    ''' </summary>
    Public Event MudouEstadoSensor(ByVal Placa As HenryPControladora, ByVal NumSensor As Integer, ByVal NovoEstado As Boolean)

    Private myREMOTE_PORT As Short = 3000
    Public Property PortaRemota() As Short
        Get
            Return myREMOTE_PORT
        End Get
        Set(ByVal value As Short)
            myREMOTE_PORT = value
        End Set
    End Property

    ''' <summary>
    ''' Seconds. It bounds the connect wait in TentaConexao and becomes the read timeout in
    ''' milliseconds, so 3 gives 3000 ms.
    ''' </summary>
    Private myTIMEOUT As Double = 3
    Public Property TimeoutConexao() As Double
        Get
            Return myTIMEOUT
        End Get
        Set(ByVal value As Double)
            myTIMEOUT = value
        End Set
    End Property

    ''' <summary>
    ''' Seconds slept between passes of ExecutaMaquina, which also paces reconnect retries. For
    ''' example, 0.5 gives Sleep(500).
    ''' </summary>
    Private myPOOL_TIME As Double = 0.5
    Public Property TimeoutPooling() As Double
        Get
            Return myPOOL_TIME
        End Get
        Set(ByVal value As Double)
            myPOOL_TIME = value
        End Set
    End Property

    Private myREMOTE_IP As String
    Public Property IPRemoto() As String
        Get
            Return myREMOTE_IP
        End Get
        Set(ByVal value As String)
            myREMOTE_IP = value
        End Set
    End Property

    ''' <summary>
    ''' True when the matching reply byte is zero. The same holds for sensors 2 and 3.
    ''' </summary>
    Private mySENSOR1_STATE As Boolean
    Public ReadOnly Property EstadoSensor1() As Boolean
        Get
            Return mySENSOR1_STATE
        End Get
    End Property


    Private mySENSOR2_STATE As Boolean
    Public ReadOnly Property EstadoSensor2() As Boolean
        Get
            Return mySENSOR2_STATE
        End Get
    End Property

    Private mySENSOR3_STATE As Boolean
    Public ReadOnly Property EstadoSensor3() As Boolean
        Get
            Return mySENSOR3_STATE
        End Get
    End Property

    ''' <summary>
    ''' Written by both caller threads and the worker. Only the moves into Desconectar and Parado,
    ''' and MudaEstado, take myLOCK.
    ''' </summary>
    Private mySTATE_MACHINE As HPCTipoEstadoMaquina
    Private ReadOnly myLOCK As New Object
    Public ReadOnly Property EstadoComunicacao() As HPCTipoEstadoMaquina
        Get
            Return mySTATE_MACHINE
        End Get
    End Property

    Private myCLIENT As TcpClient
    Private mySTREAM As NetworkStream
    ''' <summary>
    ''' Set by SocketAccepted on the connect callback's thread and polled by TentaConexao.
    ''' </summary>
    Private IsConnected As Boolean

    Private myID_EQUIP_ESPECIAL As Integer
    Public Property IDEquipEspecial As Integer
        Get
            Return myID_EQUIP_ESPECIAL
        End Get
        Set(ByVal value As Integer)
            myID_EQUIP_ESPECIAL = value
        End Set
    End Property

    Private myCONFIG As stuHPC_CONFIG
    Public Property ConfigPlaca As stuHPC_CONFIG
        Get
            Return myCONFIG
        End Get
        Set(ByVal value As stuHPC_CONFIG)
            myCONFIG = value
        End Set
    End Property

    ''' <summary>
    ''' The state is checked without myLOCK. Calling this while the machine is not Parado returns
    ''' False and starts no second thread. The state is set before Start, so the thread's first pass
    ''' attempts the connection.
    ''' </summary>
    Public Function Conectar() As Boolean
        If mySTATE_MACHINE <> HPCTipoEstadoMaquina.Parado Then
            Return False
        End If

        mySTATE_MACHINE = HPCTipoEstadoMaquina.Conectar

        t = New Thread(AddressOf ExecutaMaquina)
        t.Start()
        Return True
    End Function

    ''' <summary>
    ''' This only requests shutdown: the worker closes the socket on its next pass. The sensor flags
    ''' are cleared at once, and no MudouEstadoSensor events are raised for that.
    ''' </summary>
    Public Sub Desconectar()
        SyncLock myLOCK
            If mySTATE_MACHINE <> HPCTipoEstadoMaquina.Parado Then mySTATE_MACHINE = HPCTipoEstadoMaquina.Desconectar
        End SyncLock
        mySENSOR1_STATE = False
        mySENSOR2_STATE = False
        mySENSOR3_STATE = False
    End Sub

    ''' <summary>
    ''' Works only while Pooling. The relay bytes go out in reverse order, so AcionaReles(10, 20,
    ''' 30) gives {254, 4, 128, 30, 20, 10}. True means the frame was queued, not that it was sent.
    ''' </summary>
    Public Function AcionaReles(ByVal TRele1 As Byte, ByVal TRele2 As Byte, ByVal TRele3 As Byte) As Boolean
        If mySTATE_MACHINE <> HPCTipoEstadoMaquina.Pooling Then
            Return False
        Else
            arrCMD_RELE(0) = ID_MODULO
            arrCMD_RELE(1) = 4
            arrCMD_RELE(2) = COMANDO_RELE
            arrCMD_RELE(3) = TRele3
            arrCMD_RELE(4) = TRele2
            arrCMD_RELE(5) = TRele1
            mySTATE_MACHINE = HPCTipoEstadoMaquina.EnviarReles
            Return True
        End If
    End Function

    ''' <summary>
    ''' Nothing or an empty string returns a default structure, with all sensors Desativado and all
    ''' values 0. Fewer than nine fields, or a non-numeric field, throws. The empty tenth field left
    ''' by RetornaStringConfig's trailing backslash is ignored.
    ''' </summary>
    Public Function RetornaEstruturaConfig(ByVal config As String) As stuHPC_CONFIG
        Dim arrConfig As String()
        Dim retorno As New stuHPC_CONFIG

        If IsNothing(config) Then
            Return retorno
        End If

        If config.Length = 0 Then
            Return retorno
        End If

        arrConfig = config.Split("\"c)

        ' For example, "1\5\6\0\0\0\1\2\3\" gives Sensor1 Ativado with 5 and 6, Sensor2 Desativado
        ' with 0 and 0, and Sensor3 Ativado with 2 and 3.
        retorno.Sensor1EstadoNormal = CType(CInt(arrConfig(0)), HPCEstados)
        retorno.Sensor1ProcessoAtivar = CInt(arrConfig(1))
        retorno.Sensor1ProcessoDesativar = CInt(arrConfig(2))

        retorno.Sensor2EstadoNormal = CType(CInt(arrConfig(3)), HPCEstados)
        retorno.Sensor2ProcessoAtivar = CInt(arrConfig(4))
        retorno.Sensor2ProcessoDesativar = CInt(arrConfig(5))

        retorno.Sensor3EstadoNormal = CType(CInt(arrConfig(6)), HPCEstados)
        retorno.Sensor3ProcessoAtivar = CInt(arrConfig(7))
        retorno.Sensor3ProcessoDesativar = CInt(arrConfig(8))

        Return retorno
    End Function

    ''' <summary>
    ''' Each field is followed by a backslash, the last one included, so the result always ends with
    ''' "\".
    ''' </summary>
    Public Function RetornaStringConfig(ByVal estrutura As stuHPC_CONFIG) As String
        Dim sb As New StringBuilder

        sb.Append(CInt(estrutura.Sensor1EstadoNormal))
        sb.Append("\"c)
        sb.Append(estrutura.Sensor1ProcessoAtivar)
        sb.Append("\"c)
        sb.Append(estrutura.Sensor1ProcessoDesativar)
        sb.Append("\"c)

        sb.Append(CInt(estrutura.Sensor2EstadoNormal))
        sb.Append("\"c)
        sb.Append(estrutura.Sensor2ProcessoAtivar)
        sb.Append("\"c)
        sb.Append(estrutura.Sensor2ProcessoDesativar)
        sb.Append("\"c)

        sb.Append(CInt(estrutura.Sensor3EstadoNormal))
        sb.Append("\"c)
        sb.Append(estrutura.Sensor3ProcessoAtivar)
        sb.Append("\"c)
        sb.Append(estrutura.Sensor3ProcessoDesativar)
        sb.Append("\"c)

        Return sb.ToString
    End Function


    ''' <summary>
    ''' The state is re-read on each pass. The only exit is the Desconectar case, so the thread runs
    ''' until shutdown is requested.
    ''' </summary>
    Private Sub ExecutaMaquina()
        ' Poll frame: the module byte followed by zero payload bytes.
        Dim arrPOOLING() As Byte = {ID_MODULO, 0}
        While True
            Select Case mySTATE_MACHINE
                Case HPCTipoEstadoMaquina.Conectar
                    If TentaConexao() Then
                        MudaEstado(HPCTipoEstadoMaquina.Configurar)
                    End If

                Case HPCTipoEstadoMaquina.Configurar
                    If EnviaConfiguracao() Then
                        MudaEstado(HPCTipoEstadoMaquina.Pooling)
                    End If

                Case HPCTipoEstadoMaquina.Pooling
                    SendData(arrPOOLING)

                Case HPCTipoEstadoMaquina.EnviarReles
                    ' The relay frame is sent once and the machine then returns to Pooling. If
                    ' SendData failed and set Conectar, this MudaEstado overwrites it with
                    ' Pooling.
                    SendData(arrCMD_RELE)
                    MudaEstado(HPCTipoEstadoMaquina.Pooling)

                Case HPCTipoEstadoMaquina.Desconectar
                    ' Parado is set after the socket is closed, which lets Conectar start a new
                    ' thread again.
                    FazDesconexao()
                    SyncLock myLOCK
                        mySTATE_MACHINE = HPCTipoEstadoMaquina.Parado
                    End SyncLock
                    Exit While
            End Select

            Thread.Sleep(CInt(1000 * myPOOL_TIME))
        End While
    End Sub

    ''' <summary>
    ''' Ignores any change while Desconectar is pending, so the worker's own transitions cannot
    ''' cancel a shutdown requested by Desconectar.
    ''' </summary>
    Private Sub MudaEstado(ByVal novo As HPCTipoEstadoMaquina)
        SyncLock myLOCK
            If mySTATE_MACHINE <> HPCTipoEstadoMaquina.Desconectar Then mySTATE_MACHINE = novo
        End SyncLock
    End Sub

    Private Function EnviaConfiguracao() As Boolean
        ' Nineteen bytes. Only the three header bytes are set, and bytes 3 to 18 stay zero.
        Dim arr(18) As Byte

        arr(0) = ID_MODULO
        arr(1) = 17
        arr(2) = COMANDO_CONFIG

        EnviaConfiguracao = SendData(arr)
    End Function

    Private Function TentaConexao() As Boolean
        Dim retorno As Boolean = False
        ' With no IP or port 0 this returns False, and the machine stays in Conectar, retrying on
        ' each pass.
        If IsNothing(myREMOTE_IP) OrElse myREMOTE_IP.Trim.Length = 0 Then Return False
        If myREMOTE_PORT = 0 Then Return False
        ' Any previous client and stream are closed before a new attempt.
        If Not myCLIENT Is Nothing Then FazDesconexao()
        myCLIENT = New TcpClient()
        IsConnected = False

        Try
            myCLIENT.BeginConnect(myREMOTE_IP, myREMOTE_PORT, AddressOf SocketAccepted, Nothing)
            Dim t1 As Date = Now

            ' Waits in 50 ms steps until the callback sets IsConnected or myTIMEOUT seconds pass.
            While Not IsConnected.Equals(True)
                Thread.Sleep(50)
                Dim tsp As TimeSpan = Now.Subtract(t1)
                If tsp.TotalSeconds >= myTIMEOUT Then Exit While
            End While
            If IsConnected = True Then
                retorno = True
            End If

            ' Runs even after a timeout. On a client that is not connected, GetStream throws,
            ' which lands in the Catch and returns False.
            mySTREAM = myCLIENT.GetStream()
        Catch ex As Exception
            retorno = False
            MudaEstado(HPCTipoEstadoMaquina.Conectar)
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Can be called repeatedly, since both fields are set to Nothing after closing.
    ''' </summary>
    Private Sub FazDesconexao()
        If Not mySTREAM Is Nothing Then
            mySTREAM.Close()
            mySTREAM.Dispose()
        End If

        If Not myCLIENT Is Nothing Then myCLIENT.Close()

        mySTREAM = Nothing
        myCLIENT = Nothing
    End Sub

    ''' <summary>
    ''' Sends a frame and then reads an eight-byte reply whose bytes 5, 6 and 7 hold sensors 1, 2
    ''' and 3. Returns True only when a reply was read.
    ''' </summary>
    Private Function SendData(ByVal xDATA() As Byte) As Boolean
        Dim ed1 As Boolean
        Dim ed2 As Boolean
        Dim ed3 As Boolean
        Dim arrRESPOSTA(7) As Byte
        Dim conectado As Boolean

        Try
            If mySTREAM.CanWrite Then
                mySTREAM.Write(xDATA, 0, xDATA.Length)
                mySTREAM.Flush()

                'Necessário pausa para o administrador dar tempo de ler
                '!!IMPORTANTE!!
                Thread.Sleep(100)
                ' If no reply has arrived after the 100 ms pause, the link is treated as lost and
                ' the machine reconnects.
                If mySTREAM.DataAvailable Then
                    mySTREAM.ReadTimeout = CInt(myTIMEOUT * 1000)
                    LeBytes(mySTREAM, arrRESPOSTA, arrRESPOSTA.Length)

                    ' The edge flag is set when the new value differs from the old one. For
                    ' example, if sensor 1 was False and byte 5 is 0, the flag becomes True and
                    ' ed1 is True.
                    ed1 = Not (mySENSOR1_STATE = (arrRESPOSTA(5) = 0))
                    mySENSOR1_STATE = (arrRESPOSTA(5) = 0)

                    ed2 = Not (mySENSOR2_STATE = (arrRESPOSTA(6) = 0))
                    mySENSOR2_STATE = (arrRESPOSTA(6) = 0)

                    ed3 = Not (mySENSOR3_STATE = (arrRESPOSTA(7) = 0))
                    mySENSOR3_STATE = (arrRESPOSTA(7) = 0)
                    conectado = True
                Else
                    conectado = False
                    MudaEstado(HPCTipoEstadoMaquina.Conectar)
                End If
            End If
        Catch ex As Exception
            conectado = False
            MudaEstado(HPCTipoEstadoMaquina.Conectar)
        End Try

        ' Events are raised after the Try, once all three flags are updated, so handlers see a
        ' consistent set.
        If ed1 Then RaiseEvent MudouEstadoSensor(Me, 1, mySENSOR1_STATE)
        If ed2 Then RaiseEvent MudouEstadoSensor(Me, 2, mySENSOR2_STATE)
        If ed3 Then RaiseEvent MudouEstadoSensor(Me, 3, mySENSOR3_STATE)

        SendData = conectado
    End Function

    ''' <summary>
    ''' Runs on the connect callback's thread. If the client was already cleared it does nothing. A
    ''' failed EndConnect leaves IsConnected False, so TentaConexao waits out its timeout.
    ''' </summary>
    Private Sub SocketAccepted(ByVal ar As IAsyncResult)
        If myCLIENT Is Nothing Then
            Exit Sub
        End If

        If ar.IsCompleted Then
            Try
                myCLIENT.EndConnect(ar)
                IsConnected = True
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
