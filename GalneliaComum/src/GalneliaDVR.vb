' Polls a DVR over TCP for camera images, either continuously on a background thread that raises
' RecebeuImagem for each reply, or once on the caller's thread through RetornaUnicaImagem. Both
' paths open the connection with AbrirConexao and then run ThreadMonitor, which sends a 16-byte
' request, reads a 9-byte header and then the image body. The flags cancelou, em_execucao and
' apenas_uma_imagem are shared between the caller and the polling loop. They decide when the loop
' stops and whether images go to the event or to imagem_unica. CancelarMonitoramento sets cancelou
' and waits for em_execucao to clear before closing the connection.
Imports System.Drawing
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO

Public Class GalneliaDVR
    Implements IntegracaoDVR

#Region "Declarações da Classe"
    Private mIP As String = ""
    Private mPORTA As Integer
    Private mCAMERA As String
    Private mTIMEOUT As Integer = 300
    Private mUSUARIO As String = ""
    Private mSENHA As String = ""
    Private oTCP_CLIENT As TcpClient
    Private oSTREAM As NetworkStream
    ''' <summary>
    ''' Frame number from the last successful reply, written into bytes 12-15 of each request; reset
    ''' to 0 each time ThreadMonitor starts.
    ''' </summary>
    Private ultimo_frame As UInteger = 0

    Private cancelou As Boolean
    Private em_execucao As Boolean
    Private conectado As Boolean

    ''' <summary>
    ''' When True, ThreadMonitor stores its result in imagem_unica and returns after one round
    ''' instead of raising events and sleeping.
    ''' </summary>
    Private apenas_uma_imagem As Boolean
    Private imagem_unica As Image
#End Region

#Region "Eventos e Propriedades"
    ''' <summary>
    ''' Status values for the first reply byte; the loop handles only 0 and 1, and any other value
    ''' raises no event.
    ''' </summary>
    Public Enum RESULTADOS As Byte
        OK = 0
        CameraInvalida = 1
        FrameRepetido = 2
    End Enum

    Public Event RecebeuImagem As IntegracaoDVR.RecebeuImagemEventHandler Implements IntegracaoDVR.RecebeuImagem

    Public Property IP() As String Implements IntegracaoDVR.IP
        Get
            Return mIP
        End Get
        Set(ByVal Value As String)
            mIP = Value
        End Set
    End Property

    Public Property Porta() As Integer Implements IntegracaoDVR.Porta
        Get
            Return mPORTA
        End Get
        Set(ByVal Value As Integer)
            mPORTA = Value
        End Set
    End Property

    Public Property Usuario() As String Implements IntegracaoDVR.Usuario
        Get
            Return mUSUARIO
        End Get
        Set(ByVal Value As String)
            mUSUARIO = Value
        End Set
    End Property

    Public Property Senha() As String Implements IntegracaoDVR.Senha
        Get
            Return mSENHA
        End Get
        Set(ByVal Value As String)
            mSENHA = Value
        End Set
    End Property

    Public Property Camera() As String Implements IntegracaoDVR.Camera
        Get
            Return mCAMERA
        End Get
        Set(ByVal Value As String)
            mCAMERA = Value
            ' Changing the camera while polling restarts the loop so later requests carry the new
            ' camera; the caller is blocked for as long as CancelarMonitoramento waits.
            If em_execucao = True Then
                Me.CancelarMonitoramento()
                Me.IniciaMonitoramento()
            End If
        End Set
    End Property

    Public Property TimeOut() As Integer Implements IntegracaoDVR.TimeOut
        Get
            Return mTIMEOUT
        End Get
        Set(ByVal Value As Integer)
            mTIMEOUT = Value
        End Set
    End Property
#End Region

#Region "Métodos Públicos Obrigatórios"
    Public Sub CancelarMonitoramento() Implements IntegracaoDVR.CancelarMonitoramento
        Dim nWait As Integer
        ' This waits at most 5 s plus the TimeOut pause for the loop to end. If the loop is still
        ' running, it returns without closing the connection.
        cancelou = True
        Do While em_execucao = True
            nWait += 1
            Thread.Sleep(500)
            ' With TimeOut 2000 the limit is 10 + 4 = 14 rounds of 500 ms, about 7 s.
            If nWait >= 10 + Me.TimeOut \ 500 Then Exit Sub
        Loop
        FecharConexao()
    End Sub

    Public Sub IniciaMonitoramento() Implements IntegracaoDVR.IniciaMonitoramento
        Dim oTHREAD As Thread
        cancelou = False
        apenas_uma_imagem = False
        ' The thread starts only if the connection opened; otherwise the call returns quietly and
        ' no event is ever raised.
        AbrirConexao()

        If conectado = False Then Exit Sub

        oTHREAD = New Thread(New ThreadStart(AddressOf ThreadMonitor))
        oTHREAD.IsBackground = True
        oTHREAD.Start()
    End Sub
#End Region

#Region "Métodos Públicos Exclusivos"
    Public Function RetornaUnicaImagem() As Image Implements IntegracaoDVR.RetornaUnicaImagem
        Dim data_inicio As DateTime
        imagem_unica = Nothing
        apenas_uma_imagem = True
        cancelou = False
        Me.AbrirConexao()
        If conectado = False Then Return Nothing
        data_inicio = Date.Now
        ' Each ThreadMonitor call here performs one request and returns because apenas_uma_imagem
        ' is set, so this loop retries until an image arrives or the time check ends it.
        Do While imagem_unica Is Nothing And Date.Now.Subtract(data_inicio).Seconds < 5
            ThreadMonitor()
        Loop
        Me.FecharConexao()
        RetornaUnicaImagem = imagem_unica
    End Function
#End Region

#Region "Métodos Privados"
    Private Sub ThreadMonitor()
        Dim imagem As Image = Nothing
        Dim bRequisicao() As Byte
        Dim bResposta() As Byte
        Dim oThread As Thread

        em_execucao = True
        ultimo_frame = 0

        ' Bytes 0-7 hold the ASCII digits 1 to 8 and stay fixed for every round; byte 8 is the
        ' camera, 9-11 are zero and 12-15 carry ultimo_frame.
        ReDim bRequisicao(15)

        bRequisicao(0) = Convert.ToByte("1"c)
        bRequisicao(1) = Convert.ToByte("2"c)
        bRequisicao(2) = Convert.ToByte("3"c)
        bRequisicao(3) = Convert.ToByte("4"c)
        bRequisicao(4) = Convert.ToByte("5"c)
        bRequisicao(5) = Convert.ToByte("6"c)
        bRequisicao(6) = Convert.ToByte("7"c)
        bRequisicao(7) = Convert.ToByte("8"c)

        Do While Not cancelou
            ' The Camera string is converted implicitly to a byte, so "3" becomes 3.
            bRequisicao(8) = Me.Camera
            bRequisicao(9) = 0
            bRequisicao(10) = 0
            bRequisicao(11) = 0

            Dim sBinario As String = Convert.ToString(ultimo_frame, 2)

            ' Padding to 32 digits lets the four substrings pick the bytes little-endian: for
            ' ultimo_frame 258 the string ends in 00000001 00000010, so byte 12 gets 2, byte 13
            ' gets 1 and bytes 14-15 get 0.
            sBinario = StrDup(32 - sBinario.Length, "0") & sBinario

            bRequisicao(12) = Convert.ToByte(sBinario.Substring(24, 8), 2)
            bRequisicao(13) = Convert.ToByte(sBinario.Substring(16, 8), 2)
            bRequisicao(14) = Convert.ToByte(sBinario.Substring(8, 8), 2)
            bRequisicao(15) = Convert.ToByte(sBinario.Substring(0, 8), 2)

            ReDim bResposta(8)

            Try

                oSTREAM.Write(bRequisicao, 0, bRequisicao.Length)
                oSTREAM.Flush()
                ' A short read or any exception marks the reply with 255, which matches no branch
                ' below, so that round raises no event.
                If LerBytes(bResposta, 9) < 9 Then bResposta(0) = 255

            Catch e As Exception
                bResposta(0) = 255
            End Try

            If bResposta(0) = 0 Then
                Dim imageBytes() As Byte
                Dim ms As MemoryStream

                ' Reply header: byte 0 is the status, bytes 1-4 the frame number and bytes 5-8 the
                ' image length, both little-endian.
                ultimo_frame = BytesToUInteger(bResposta(1), bResposta(2), bResposta(3), bResposta(4))
                Dim tamanho_imagem As Integer = BytesToInteger(bResposta(5), bResposta(6), bResposta(7), bResposta(8))

                ' A length of zero or less, or of 1 MiB or more, skips the body and raises the
                ' event with Nothing.
                If tamanho_imagem > 0 And tamanho_imagem < 1048576 Then
                    ReDim imageBytes(tamanho_imagem - 1)

                    'Dá um tempo para o buffer aumentar de tamanho
                    Thread.Sleep(20)
                    LerBytes(imageBytes, tamanho_imagem)

                    ms = New MemoryStream(imageBytes)

                    Try
                        Using imagem_lida As Image = System.Drawing.Image.FromStream(ms)
                            ' Copying into a new Bitmap lets the image outlive the MemoryStream,
                            ' which GDI+ otherwise needs kept open.
                            imagem = New Bitmap(imagem_lida)
                        End Using
                    Catch ex As Exception
                        imagem = Nothing
                    End Try

                    If apenas_uma_imagem = False Then
                        ' Each image is raised on its own new thread so slow handlers do not delay
                        ' the next request.
                        oThread = New Thread(New ParameterizedThreadStart(AddressOf RetornaImagem))
                        oThread.Start(imagem)
                        ms.Close()
                        ms.Dispose()
                    End If
                Else
                    If apenas_uma_imagem = False Then
                        oThread = New Thread(New ParameterizedThreadStart(AddressOf RetornaImagem))
                        oThread.Start(Nothing)
                    End If
                End If
            Else
                If bResposta(0) = 1 Then
                    If apenas_uma_imagem = False Then
                        oThread = New Thread(New ParameterizedThreadStart(AddressOf RetornaImagem))
                        oThread.Start(Nothing)
                    End If
                End If
            End If

            ' Discards anything still unread on the socket so the next reply header starts at the
            ' beginning of a fresh response.
            While oSTREAM.DataAvailable
                oSTREAM.ReadByte()
                If cancelou Then
                    Exit While
                End If
            End While

            If apenas_uma_imagem Then
                imagem_unica = imagem
                Exit Do
            Else
                Thread.Sleep(Me.TimeOut)
            End If
        Loop

        ' CancelarMonitoramento waits for this flag to clear before closing the connection.
        em_execucao = False
    End Sub

    Private Sub RetornaImagem(ByVal img As Object)
        ' Handler exceptions are swallowed so an unhandled error on this short-lived thread cannot
        ' terminate the process.
        Try
            If img Is Nothing Then
                RaiseEvent RecebeuImagem(Me.Camera, Nothing)
            Else
                RaiseEvent RecebeuImagem(Me.Camera, CType(img, Image))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AbrirConexao()
        If mIP = "" Then Exit Sub
        If mPORTA = 0 Then Exit Sub

        Try
            oTCP_CLIENT = New TcpClient(mIP, mPORTA)
            ' Two-second timeouts make a stalled Read or Write throw instead of blocking the loop
            ' indefinitely.
            oTCP_CLIENT.ReceiveTimeout = 2000
            oTCP_CLIENT.SendTimeout = 2000

            oSTREAM = oTCP_CLIENT.GetStream()
            oSTREAM.ReadTimeout = 2000

            conectado = True
        Catch ex As Exception
            conectado = False
        End Try
    End Sub

    Private Sub FecharConexao()
        ' Each object is checked for Nothing, so this can run even when the connection was never
        ' opened.
        If oSTREAM Is Nothing = False Then
            oSTREAM.Close()
            oSTREAM.Dispose()
        End If

        If oTCP_CLIENT Is Nothing = False Then
            oTCP_CLIENT.Close()
        End If

        conectado = False

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Reads until quantidade bytes are in buffer or the peer closes the stream (Read returns 0);
    ''' the return value is the count actually read, so callers compare it with quantidade.
    ''' </summary>
    Private Function LerBytes(ByVal buffer() As Byte, ByVal quantidade As Integer) As Integer
        Dim total As Integer = 0
        Dim lidos As Integer
        Do While total < quantidade
            lidos = oSTREAM.Read(buffer, total, quantidade - total)
            If lidos = 0 Then Exit Do
            total += lidos
        Loop
        Return total
    End Function

    Private Function BytesToInteger(ByVal Byte0 As Byte, ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte) As Integer
        Try
            ' Multiplying by 1.0 makes the sum a Double so it cannot overflow; bytes 0,16,0,0 give
            ' 4096. Values above Integer.MaxValue make CInt throw, and the function returns 0.
            Return CInt(Byte0 * 1.0 + Byte1 * 256.0 + Byte2 * 65536.0 + Byte3 * 16777216.0)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Function BytesToUInteger(ByVal Byte0 As Byte, ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte) As UInteger
        Try
            ' Any four bytes fit in a UInteger, up to 4294967295 for 255,255,255,255.
            Return CUInt(Byte0 * 1.0 + Byte1 * 256.0 + Byte2 * 65536.0 + Byte3 * 16777216.0)
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

End Class
