Imports System.Net
Imports System.IO
Imports System.Threading

Public Class Seventh
    Implements IntegracaoDVR

#Region "Variaveis Locais"
    ''' <summary>
    ''' Session used for error logging, for database access and to read the current user.
    ''' </summary>
    Dim minhaSESSAO As Sessao
    ''' <summary>
    ''' Nothing while no monitoring thread has been started or after it was cancelled.
    ''' </summary>
    Dim thrMONITORAMENTO As Thread
    Public Event RecebeuImagem As IntegracaoDVR.RecebeuImagemEventHandler Implements IntegracaoDVR.RecebeuImagem
    ''' <summary>
    ''' Holds the last "SessaoId" cookie. Each response overwrites it, with Nothing when the
    ''' response carries no such cookie.
    ''' </summary>
    Private cokSESSAO As Cookie = Nothing

#End Region

#Region "Propriedades Externas"
    Public Property IP As String Implements IntegracaoDVR.IP
    Public Property Porta As Integer Implements IntegracaoDVR.Porta
    Public Property Usuario As String Implements IntegracaoDVR.Usuario
    Public Property Senha As String Implements IntegracaoDVR.Senha
    Public Property Camera As String Implements IntegracaoDVR.Camera
    ''' <summary>
    ''' Milliseconds the monitoring thread sleeps between images.
    ''' </summary>
    Public Property TimeOut As Integer = 100 Implements IntegracaoDVR.TimeOut

#End Region

#Region "Construtores"
    Sub New(ByVal SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub
#End Region

#Region "Metodos Publicos"
    Public Sub IniciaMonitoramento() Implements IntegracaoDVR.IniciaMonitoramento
        ' A second call does nothing while a thread reference is held.
        If thrMONITORAMENTO Is Nothing Then
            thrMONITORAMENTO = New Thread(AddressOf ThreadMonitoramento)
            thrMONITORAMENTO.IsBackground = True
            thrMONITORAMENTO.Start()
        End If
    End Sub

    Public Sub CancelarMonitoramento() Implements IntegracaoDVR.CancelarMonitoramento
        If thrMONITORAMENTO IsNot Nothing Then
            ' Abort raises ThreadAbortException inside the loop, and ThreadMonitoramento catches
            ' it silently. Clearing the reference lets IniciaMonitoramento start a new thread.
            thrMONITORAMENTO.Abort()
            thrMONITORAMENTO = Nothing
        End If
    End Sub

    Public Function RetornaCamerasDisponiveis() As String()

        ' The reply is decoded as UTF-8 and split on "&", so "c1&c2" gives two names and an empty
        ' reply gives one empty string.
        Return Text.Encoding.UTF8.GetString(FazRequest("camerasnomes.cgi")).Split(New Char() {"&"c})

    End Function

    Public Function RetornaUnicaImagem() As Image Implements IntegracaoDVR.RetornaUnicaImagem
        Dim RETORNO As Image = Nothing
        Dim URL = Camera
        Try
            ' Only the part of Camera before the first "=" is sent, so "2=Entrada" requests camera
            ' "2". A Nothing Camera throws and is logged by the outer catch.
            Dim itens As Integer = URL.IndexOf("="c)
            If itens > -1 Then
                URL = URL.Substring(0, itens)
            End If
            ' Up to three tries, because a body that does not decode as an image is swallowed and
            ' leaves RETORNO Nothing. A network exception from FazRequest leaves the loop through
            ' the outer catch instead.
            For i As Integer = 1 To 3
                Dim MS As New MemoryStream(FazRequest("camera.cgi?camera=" & URL))
                Try
                    RETORNO = Image.FromStream(MS)
                Catch ex As Exception

                End Try

                If (Not RETORNO Is Nothing) Then
                    Exit For
                End If
            Next
        Catch exTA As Threading.ThreadAbortException
            ' The abort is rethrown so that it reaches ThreadMonitoramento rather than being
            ' logged as an error.
            Throw
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
        End Try

        ' Nothing when all three tries failed or an error was logged.
        Return RETORNO
    End Function

    Public Function RetornaNomeServidor() As String
        Return Text.Encoding.UTF8.GetString(FazRequest("servidor.cgi"))
    End Function

    Public Function RetornaVersaoProtocolo() As String
        Return Text.Encoding.UTF8.GetString(FazRequest("protocolo.cgi"))
    End Function

    Public Enum ResultadoGravacaoConfigs
        OK
        ServidorVazio
        ServidorCaracteresInvalidos
        PortaVazia
        UsuarioCaracteresInvalidos
        SenhaCaracteresInvalidos
        CameraVazia
        CameraCaracteresInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum


    ''' <summary>
    ''' Checks run in order (user, empty server, port 0, empty camera, then AntiSQLIn on each
    ''' field), and the first failure is returned. Usuario and Senha are also refused if they
    ''' contain "|", the separator of the stored string.
    ''' </summary>
    Public Function SalvarConfigs(ByVal CameraID As Integer, ByVal Configs As stuCONFIGS) As ResultadoGravacaoConfigs
        Dim DadosUsuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario

        'Revisao de dados
        If DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoConfigs.UsuarioNaoEncontrado
        ElseIf String.IsNullOrEmpty(Configs.Servidor) Then
            Return ResultadoGravacaoConfigs.ServidorVazio
        ElseIf Configs.Porta = 0 Then
            Return ResultadoGravacaoConfigs.PortaVazia
        ElseIf String.IsNullOrEmpty(Configs.Camera) Then
            Return ResultadoGravacaoConfigs.CameraVazia
        End If

        Dim ConexaoDB As Galnelia.DBA.IDBConnection
        ConexaoDB = Cria_Database(minhaSESSAO)

        'Anti Injection
        If ConexaoDB.AntiSQLIn(Configs.Servidor) Then
            Return ResultadoGravacaoConfigs.ServidorCaracteresInvalidos
        ElseIf ConexaoDB.AntiSQLIn(Configs.Usuario) OrElse InStr(Configs.Usuario, "|") > 0 Then
            Return ResultadoGravacaoConfigs.UsuarioCaracteresInvalidos
        ElseIf ConexaoDB.AntiSQLIn(Configs.Senha) OrElse InStr(Configs.Senha, "|") > 0 Then
            Return ResultadoGravacaoConfigs.SenhaCaracteresInvalidos
        ElseIf ConexaoDB.AntiSQLIn(Configs.Camera) Then
            Return ResultadoGravacaoConfigs.CameraCaracteresInvalidos
        End If

        'Grava o Registro
        ConexaoDB.Inicia_Update("cameras")
        ' The five fields are stored together in the configs column as one string.
        ConexaoDB.Insere_Campo("configs", ConfigToString(Configs), Galnelia.DBA.TiposCampos.Texto)
        ConexaoDB.Insere_Where("id", CameraID, Galnelia.DBA.TiposCampos.Inteiro, "=")

        ' Any result above zero counts as a saved row. Otherwise no camera with that ID was
        ' updated.
        If ConexaoDB.Atualiza() > 0 Then
            'Tudo certo
            Return ResultadoGravacaoConfigs.OK
        Else
            'Registro nao encontrado
            Return ResultadoGravacaoConfigs.RegistroNaoEncontrado
        End If
    End Function

    ''' <summary>
    ''' Returns a default structure (Nothing strings, Porta 0) when the row is missing or configs is
    ''' null.
    ''' </summary>
    Public Function RetornaConfigs(ByVal CameraID As Integer) As stuCONFIGS
        Dim Retorno As New stuCONFIGS
        Dim ConexaoDB As Galnelia.DBA.IDBConnection
        ConexaoDB = Cria_Database(minhaSESSAO)

        Dim Reader As DataTable = ConexaoDB.RetornaTabela("select configs from cameras where id = " & CameraID.ToString, 0)
        Try
            If Reader.Rows.Count > 0 Then
                If Reader.Rows(0).Item("configs") IsNot DBNull.Value Then
                    ' A stored string with fewer than five "|" fields makes StringToConfig throw,
                    ' and the exception propagates to the caller.
                    Retorno = StringToConfig(Reader.Rows(0).Item("configs").ToString())
                End If
            End If
        Finally
            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try

        Return Retorno
    End Function

#End Region

#Region "Metodos Privados"

    Private Sub ThreadMonitoramento()
        Try
            While True
                ' Runs until aborted. Any other exception is logged and ends the thread, but
                ' thrMONITORAMENTO stays set, so IniciaMonitoramento will not restart it before
                ' CancelarMonitoramento.
                Dim imagem As Image = RetornaUnicaImagem()

                If (imagem IsNot Nothing) Then
                    RaiseEvent RecebeuImagem(Camera, imagem)
                End If

                ' With TimeOut at 100, at most about ten images per second are requested, fewer
                ' when requests are slow.
                Thread.Sleep(Me.TimeOut)
            End While
        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)

        End Try

    End Sub

    Private Function CriaRequest(ByVal url As String) As HttpWebRequest

        ' The Authorization header is sent with the first request, so no challenge round trip is
        ' needed. The credentials are also set for servers that issue a challenge.
        Dim RETORNO As HttpWebRequest = HttpWebRequest.Create(url)
        Dim autenticacao = (Usuario & ":" & Senha)
        Dim authinfo = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(autenticacao))

        RETORNO.Method = "GET"
        RETORNO.KeepAlive = True
        RETORNO.Headers.Add("Authorization", "Basic " & authinfo)
        ' A fresh container is made for each request, holding only the saved session cookie when
        ' there is one.
        RETORNO.CookieContainer = New CookieContainer()
        If cokSESSAO IsNot Nothing Then
            RETORNO.CookieContainer.Add(cokSESSAO)
        End If
        RETORNO.Credentials = New Net.NetworkCredential(Usuario, Senha)

        Return RETORNO
    End Function

    Private Function FazRequest(ByVal cgi As String) As Byte()
        Dim RETORNO() As Byte

        ' GetResponse lies outside Try, so a failed connection or an error status throws straight
        ' to the caller, and resp is never closed in that case.
        Dim req = CriaRequest("http://" & IP & ":" & Porta.ToString & "/" & cgi)
        Dim resp As HttpWebResponse = req.GetResponse
        Try
        Me.cokSESSAO = resp.Cookies("SessaoId")
        Dim myResponseStream As IO.Stream = resp.GetResponseStream()
        Dim MS As New IO.MemoryStream()


        Dim buffer(4095) As Byte
        Dim lidos As Integer
        ' Reads in 4096-byte chunks until Read returns 0, collecting them in memory.
        Do
            lidos = myResponseStream.Read(buffer, 0, 4096)
            If lidos > 0 Then
                MS.Write(buffer, 0, lidos)
            End If
        Loop While lidos > 0

        ' The upper bound Length - 1 gives exactly Length bytes. An empty body gives ReDim
        ' RETORNO(-1), a zero-length array.
        ReDim RETORNO(CInt(MS.Length - 1))
        MS.Seek(0, IO.SeekOrigin.Begin)
        MS.Read(RETORNO, 0, MS.Length)

        MS.Close()
        MS.Dispose()
        myResponseStream.Close()
        myResponseStream.Dispose()

        Finally
            resp.Close()
        End Try

        Return RETORNO
    End Function

    ''' <summary>
    ''' Joins the fields in a fixed order, for example "srv|80|u|p|1", which StringToConfig reads
    ''' back by position.
    ''' </summary>
    Private Function ConfigToString(ByVal configs As stuCONFIGS) As String
        Dim Retorno As New List(Of String)
        Retorno.Add(configs.Servidor)
        Retorno.Add(configs.Porta.ToString)
        Retorno.Add(configs.Usuario)
        Retorno.Add(configs.Senha)
        Retorno.Add(configs.Camera)

        Return String.Join("|", Retorno.ToArray())
    End Function

    Private Function StringToConfig(ByVal configs As String) As stuCONFIGS
        Dim Retorno As New stuCONFIGS

        ' Splits on "|" and reads the fields by index, so a "|" inside Servidor or Camera shifts
        ' every later field. Porta is converted implicitly from its string.
        Dim Itens() As String = configs.Split(New Char() {"|"c})

        Retorno.Servidor = Itens(0)
        Retorno.Porta = Itens(1)
        Retorno.Usuario = Itens(2)
        Retorno.Senha = Itens(3)
        Retorno.Camera = Itens(4)

        Return Retorno
    End Function
#End Region

    ''' <summary>
    ''' Connection settings of one camera, in the order they are stored.
    ''' </summary>
    Public Structure stuCONFIGS
        Public Servidor As String
        Public Porta As Integer
        Public Usuario As String
        Public Senha As String
        Public Camera As String
    End Structure

End Class
