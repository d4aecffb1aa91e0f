' Captures camera images through a local WCF service over net.tcp, and stores each camera's
' connection settings in the database. Before every service call the code makes sure the helper
' process is running, opens a channel factory, calls the service and then closes the channel.
' Single captures, connection tests and the background monitoring loop all share the channel
' fields, and they take turns through the travaCanal lock. The monitoring thread calls
' RetornaUnicaImagem over and over, raises RecebeuImagem for each image it gets, and then sleeps
' for TimeOut milliseconds. Settings are written by SalvarConfigs as pipe-joined text after
' validation, and RetornaConfigs reads them back.
Imports System.Drawing.Imaging
Imports System.ServiceModel
Imports System.IO
Public Class AlphaDigi
    Implements IntegracaoDVR

#Region "Enuns"

    ''' <summary>
    ''' SalvarConfigs returns one of these codes, and that code is the first check that failed.
    ''' </summary>
    Public Enum ResultadoGravacaoConfigs As Integer

        OK = 0

        ServidorVazio = 1
        ServidorCaracteresInvalidos = 2

        PortaVazia = 3
        PortaInvalida = 4

        UsuarioCaracteresInvalidos = 5

        SenhaCaracteresInvalidos = 6

        CameraVazia = 7
        CameraCaracteresInvalidos = 8

        RegistroNaoEncontrado = 9

        UsuarioNaoEncontrado = 10

    End Enum

#End Region

#Region "Structs"

    ''' <summary>
    ''' ConfigToString joins these fields with "|" in declaration order, so Usuario and Senha are
    ''' rejected if they contain that character.
    ''' </summary>
    Public Structure stuCONFIGS

        Dim Servidor As String
        Dim Porta As Integer
        Dim Usuario As String
        Dim Senha As String
        Dim Camera As String

    End Structure

#End Region

    Private minhaSESSAO As Sessao
    Private _IP As String
    Private _Porta As Integer
    Private _Usuario As String
    Private _Senha As String
    Private _Camera As String
    ''' <summary>
    ''' Milliseconds the monitoring loop sleeps between captures.
    ''' </summary>
    Private _TimeOut As Integer = 100

    Public Property IP() As String Implements IntegracaoDVR.IP
        Get
            Return _IP
        End Get
        Set(ByVal Value As String)
            _IP = Value
        End Set
    End Property

    Public Property Porta() As Integer Implements IntegracaoDVR.Porta
        Get
            Return _Porta
        End Get
        Set(ByVal Value As Integer)
            _Porta = Value
        End Set
    End Property

    Public Property Usuario() As String Implements IntegracaoDVR.Usuario
        Get
            Return _Usuario
        End Get
        Set(ByVal Value As String)
            _Usuario = Value
        End Set
    End Property

    Public Property Senha() As String Implements IntegracaoDVR.Senha
        Get
            Return _Senha
        End Get
        Set(ByVal Value As String)
            _Senha = Value
        End Set
    End Property

    Public Property Camera() As String Implements IntegracaoDVR.Camera
        Get
            Return _Camera
        End Get
        Set(ByVal Value As String)
            _Camera = Value
        End Set
    End Property

    Public Property TimeOut() As Integer Implements IntegracaoDVR.TimeOut
        Get
            Return _TimeOut
        End Get
        Set(ByVal Value As Integer)
            _TimeOut = Value
        End Set
    End Property

    Public Event RecebeuImagem As IntegracaoDVR.RecebeuImagemEventHandler Implements IntegracaoDVR.RecebeuImagem

    ''' <summary>
    ''' Set by AbreCanal and cleared by FechaCanal. RetornaUnicaImagem reads it to decide whether it
    ''' opened the channel itself and must close it.
    ''' </summary>
    Private _CanalAberto As Boolean
    Private thrMONITORAMENTO As System.Threading.Thread
    Private scf As ChannelFactory(Of IWCFAlfaDigi)
    Private s As IWCFAlfaDigi
    Private fechandoMonitoramento As Boolean
    Private netbinding As New System.ServiceModel.NetTcpBinding
    ''' <summary>
    ''' Lock held by every open, use and close of scf and s, so caller threads and the monitoring
    ''' thread never touch the channel at the same time.
    ''' </summary>
    Private ReadOnly travaCanal As New Object

    ''' <summary>
    ''' The session supplies user data, the database connection, the application folder and error
    ''' logging.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Sub IniciaMonitoramento() Implements IntegracaoDVR.IniciaMonitoramento
        ' Only one monitoring thread can exist, so calling this again while one is running does
        ' nothing. IsBackground keeps the thread from holding the process open.
        If thrMONITORAMENTO Is Nothing Then
            thrMONITORAMENTO = New System.Threading.Thread(AddressOf ThreadMonitoramento)
            thrMONITORAMENTO.IsBackground = True
            thrMONITORAMENTO.Start()
        End If
    End Sub
    Public Sub CancelarMonitoramento() Implements IntegracaoDVR.CancelarMonitoramento
        ' The loop checks this flag after each sleep. Join waits at most 3000 ms, so a TimeOut
        ' near or above that usually ends in Abort. Clearing the thread and the flag afterwards
        ' lets IniciaMonitoramento start again.
        fechandoMonitoramento = True
        If thrMONITORAMENTO IsNot Nothing Then
            If thrMONITORAMENTO.Join(3000) = False Then
                thrMONITORAMENTO.Abort()
            End If
        End If
        thrMONITORAMENTO = Nothing
        fechandoMonitoramento = False
    End Sub
    Public Function RetornaUnicaImagem() As Image Implements IntegracaoDVR.RetornaUnicaImagem
        Dim Retorno As Image = Nothing
        Dim FoiCriadoNaChamada As Boolean = False

        SyncLock travaCanal
        Try
            AbrePrograma()
            ' If the channel is already open, it is reused and left open. Otherwise it is opened
            ' here and closed in Finally.
            If _CanalAberto = False Then
                AbreCanal()
                FoiCriadoNaChamada = True
            End If

            If scf IsNot Nothing AndAlso scf.State = CommunicationState.Opened Then

                ' Makes up to three attempts, and errors inside an attempt are swallowed. For
                ' example, if attempt 1 throws and attempt 2 decodes an image, the loop exits with
                ' iTentativas = 2. If all three fail, Nothing is returned.
                Dim iTentativas As Integer = 1
                Do
                    Try
                        ' CInt(Camera) throws for text that is not numeric, and that counts as a
                        ' failed attempt.
                        Dim ret As New MemoryStream(s.CapturaImagemAlphaDigi(IP, Porta, Usuario, Senha, CInt(Camera)))

                        Retorno = Image.FromStream(ret)
                    Catch ex As Exception

                    End Try

                    If Retorno IsNot Nothing Then
                        Exit Do
                    End If

                    iTentativas += 1
                Loop Until iTentativas > 3

            End If

        Catch tae As System.Threading.ThreadAbortException
            ' A thread abort from CancelarMonitoramento is passed on and is not logged.
            Throw
        Catch ex As Exception
            ' Any other error is logged, and the function then returns Nothing.
            modPUBLICO.GravaErro(minhaSESSAO, ex)
        Finally
            If FoiCriadoNaChamada = True Then
                FechaCanal()
            End If
        End Try
        End SyncLock

        Return Retorno
    End Function
    Public Function SalvarConfigs(ByVal CameraID As Integer, ByVal Configs As stuCONFIGS) As ResultadoGravacaoConfigs
        Dim dados As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario

        ' Checks run in order and the first failure wins. A user ID of 0 means no logged-in user
        ' data.
        If dados.ID = 0 Then
            Return ResultadoGravacaoConfigs.UsuarioNaoEncontrado
        ElseIf String.IsNullOrEmpty(Configs.Servidor) Then
            Return ResultadoGravacaoConfigs.ServidorVazio
        ElseIf Configs.Porta = 0 Then
            Return ResultadoGravacaoConfigs.PortaVazia
        ElseIf Configs.Porta < 1 Or Configs.Porta > 65535 Then
            Return ResultadoGravacaoConfigs.PortaInvalida
        ElseIf String.IsNullOrEmpty(Configs.Camera) Then
            Return ResultadoGravacaoConfigs.CameraVazia
        Else
            Dim ODATA As Galnelia.DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' The first field flagged by AntiSQLIn, or a Usuario or Senha holding the "|" separator,
            ' decides the result, in the order Servidor, Usuario, Senha, Camera.
            If ODATA.AntiSQLIn(Configs.Servidor) Then
                Return ResultadoGravacaoConfigs.ServidorCaracteresInvalidos
            ElseIf ODATA.AntiSQLIn(Configs.Usuario) OrElse InStr(Configs.Usuario, "|") > 0 Then
                Return ResultadoGravacaoConfigs.UsuarioCaracteresInvalidos
            ElseIf ODATA.AntiSQLIn(Configs.Senha) OrElse InStr(Configs.Senha, "|") > 0 Then
                Return ResultadoGravacaoConfigs.SenhaCaracteresInvalidos
            ElseIf ODATA.AntiSQLIn(Configs.Camera) Then
                Return ResultadoGravacaoConfigs.CameraCaracteresInvalidos
            End If

            ' Updates the configs column of the cameras row with this ID. If no rows are affected,
            ' the result is RegistroNaoEncontrado.
            ODATA.Inicia_Update("cameras")
            ODATA.Insere_Campo("configs", ConfigToString(Configs), Galnelia.DBA.TiposCampos.Texto)
            ODATA.Insere_Where("id", CameraID, Galnelia.DBA.TiposCampos.Inteiro, "=")

            If ODATA.Atualiza() > 0 Then
                Return ResultadoGravacaoConfigs.OK
            Else
                Return ResultadoGravacaoConfigs.RegistroNaoEncontrado
            End If
        End If
    End Function
    Public Function RetornaConfigs(ByVal CameraID As Integer) As stuCONFIGS
        ' When the row is missing or the column is null, the caller gets this empty structure,
        ' with Nothing strings and Porta 0.
        Dim s As New stuCONFIGS

        Dim ODATA As Galnelia.DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
        Dim OREADER As DataTable = ODATA.RetornaTabela("select configs from cameras where id = " & CameraID.ToString, 0)

        Try
            If OREADER.Rows.Count > 0 Then
                If OREADER.Rows(0)("configs") IsNot DBNull.Value Then
                    s = StringToConfig(OREADER.Rows(0)("configs").ToString)
                End If
            End If
        Finally
            If OREADER IsNot Nothing Then
                OREADER.Dispose()
            End If
        End Try

        Return s
    End Function
    Public Function TestaConexao() As Boolean
        SyncLock travaCanal
        Try
            AbrePrograma()
            AbreCanal()

            If scf IsNot Nothing AndAlso scf.State = CommunicationState.Opened Then

                ' The service's answer is returned directly, and any exception gives False.
                ' Finally closes the channel even after this Return.
                Return s.TestaConexao(IP, Porta, Usuario, Senha, CInt(Camera))

            End If

            Return False
        Catch ex As Exception
            Return False
        Finally
            FechaCanal()
        End Try
        End SyncLock
    End Function

    Private Sub AbreCanal()
        ' A fresh binding is built on every open. It uses 10-second open, send and receive
        ' timeouts, and a 10485760-byte limit for buffers, messages and arrays, which caps the
        ' size of an image payload.
        netbinding = New System.ServiceModel.NetTcpBinding()
        netbinding.Security.Mode = SecurityMode.None
        netbinding.OpenTimeout = New TimeSpan(0, 0, 10)
        netbinding.SendTimeout = netbinding.OpenTimeout
        netbinding.ReceiveTimeout = netbinding.OpenTimeout
        netbinding.MaxBufferSize = 10485760
        netbinding.MaxReceivedMessageSize = netbinding.MaxBufferSize
        netbinding.ReaderQuotas.MaxArrayLength = netbinding.MaxBufferSize
        ' The service endpoint is fixed at localhost port 6666.
        scf = New ChannelFactory(Of IWCFAlfaDigi)(netbinding, "net.tcp://localhost:6666")
        s = scf.CreateChannel
        _CanalAberto = True

        ' Short pause after creating the channel, before it is first used.
        System.Threading.Thread.Sleep(100)
    End Sub
    Private Sub FechaCanal()
        ' Close is attempted only when the factory is Opened, and its errors are ignored. The flag
        ' is cleared in every case.
        If scf IsNot Nothing AndAlso scf.State = CommunicationState.Opened Then
            Try
                scf.Close()
            Catch ex As Exception

            End Try
        End If
        _CanalAberto = False
    End Sub
    Private Sub TestaRegistraDLL()
        ' If the library file already exists in the application folder, setup is skipped. If
        ' AlphaDigi.exe is missing, setup is also skipped. Otherwise the two programs run one
        ' after the other, and each is polled every 50 ms until it exits.
        If IO.File.Exists(minhaSESSAO.CaminhoApp & "AvtechMediaControl.dll") = True Then
            Return
        End If

        If IO.File.Exists(minhaSESSAO.CaminhoApp & "AlphaDigi.exe") = False Then
            Return
        End If

        Dim AquiProcesso As New Process() With {.StartInfo = New ProcessStartInfo(minhaSESSAO.CaminhoApp & "AlphaDigi.exe")}
        AquiProcesso.Start()
        Do Until AquiProcesso.HasExited = True
            System.Threading.Thread.Sleep(50)
        Loop
        AquiProcesso = New Process() With {.StartInfo = New ProcessStartInfo(minhaSESSAO.CaminhoApp & "RegistraDLLAlphaDigi.exe", "s")}
        AquiProcesso.Start()
        Do Until AquiProcesso.HasExited = True
            System.Threading.Thread.Sleep(50)
        Loop
    End Sub
    Private Sub AbrePrograma()
        TestaRegistraDLL()

        ' The server is started only if no process with that name is running. The sleep that
        ' follows gives it time to start listening.
        If Process.GetProcessesByName("AlphaDigiServer").Length = 0 Then
            Process.Start(minhaSESSAO.CaminhoApp & "AlphaDigiServer.exe")
        End If

        System.Threading.Thread.Sleep(100)
    End Sub

    Private Sub ThreadMonitoramento()
        Try
            Do While fechandoMonitoramento = False
                Dim AquiImagem As Image = RetornaUnicaImagem()

                If AquiImagem IsNot Nothing Then
                    ' The event is raised on a new thread so that slow handlers do not delay the
                    ' next capture. Camera is passed as the source identifier.
                    Dim t As New Threading.Thread(Sub() RaiseEvent RecebeuImagem(Camera, AquiImagem))
                    t.Start()
                End If

                System.Threading.Thread.Sleep(TimeOut)
            Loop
        Catch tae As Threading.ThreadAbortException
        Catch ex As Exception
            modPUBLICO.GravaErro(minhaSESSAO, ex)
        Finally
            ' When the loop ends, the channel is closed under the same lock that captures use.
            SyncLock travaCanal
                FechaCanal()
            End SyncLock
        End Try
    End Sub

    ''' <summary>
    ''' Example: Servidor "cam.local", Porta 8080, Usuario "adm", Senha "x" and Camera "2" become
    ''' "cam.local|8080|adm|x|2". A Nothing field becomes an empty segment.
    ''' </summary>
    Private Function ConfigToString(ByVal configs As stuCONFIGS) As String
        Dim conteudos As New List(Of String)

        conteudos.Add(configs.Servidor)
        conteudos.Add(configs.Porta.ToString)
        conteudos.Add(configs.Usuario)
        conteudos.Add(configs.Senha)
        conteudos.Add(configs.Camera)

        Return String.Join("|", conteudos.ToArray)
    End Function
    Private Function StringToConfig(ByVal configs As String) As stuCONFIGS
        Dim s As New stuCONFIGS

        ' Fields are read back by position in ConfigToString's order. Fewer than five segments
        ' makes the indexing throw, and a port segment that is not numeric makes CInt throw.
        Dim conteudos() As String = configs.Split("|"c)

        s.Servidor = conteudos(0)
        s.Porta = CInt(conteudos(1))
        s.Usuario = conteudos(2)
        s.Senha = conteudos(3)
        s.Camera = conteudos(4)

        Return s
    End Function

End Class
