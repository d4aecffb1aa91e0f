Imports System.Drawing
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Threading.Thread
Imports Galnelia.DBA

''' <summary>
''' Talks to a camera server through HTTP GET requests that return key=value text or image bytes,
''' using the connection properties below. A per-camera configuration is stored as one pipe-joined
''' string in the cameras table.
''' </summary>
Public Class Digifort
    Implements IntegracaoDVR

    ''' <summary>
    ''' Session passed to Cria_Database and GravaErro, and read for the logged-in user's data in
    ''' SalvarConfigs.
    ''' </summary>
    Dim minhaSESSAO As Sessao

#Region "PROPRIEDADES"

    Private _IP As String
    Private _Porta As Integer
    Private _Usuario As String
    Private _Senha As String
    Private _Camera As String
    ''' <summary>
    ''' Used only as the Sleep pause, in milliseconds, between snapshots in ThreadMonitoramento, not
    ''' as a request timeout. The default of 100 gives at most about ten polls a second, plus the
    ''' time each request takes.
    ''' </summary>
    Private _TimeOut As Integer = 100
    Private thrMONITORAMENTO As Threading.Thread

    Public Event RecebeuImagem As IntegracaoDVR.RecebeuImagemEventHandler Implements IntegracaoDVR.RecebeuImagem

    Public Property IP As String Implements IntegracaoDVR.IP
        Get
            Return _IP
        End Get
        Set(ByVal value As String)
            _IP = value
        End Set
    End Property

    Public Property Porta As Integer Implements IntegracaoDVR.Porta
        Get
            Return _Porta
        End Get
        Set(ByVal value As Integer)
            _Porta = value
        End Set
    End Property

    Public Property Usuario As String Implements IntegracaoDVR.Usuario
        Get
            Return _Usuario
        End Get
        Set(ByVal value As String)
            _Usuario = value
        End Set
    End Property

    Public Property Senha As String Implements IntegracaoDVR.Senha
        Get
            Return _Senha
        End Get
        Set(ByVal value As String)
            _Senha = value
        End Set
    End Property

    Public Property Camera As String Implements IntegracaoDVR.Camera
        Get
            Return _Camera
        End Get
        Set(ByVal value As String)
            _Camera = value
        End Set
    End Property

    Public Property TimeOut As Integer Implements IntegracaoDVR.TimeOut
        Get
            Return _TimeOut
        End Get
        Set(ByVal value As Integer)
            _TimeOut = value
        End Set
    End Property

#End Region

    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Starts one background polling thread. While the thread field is set, further calls do
    ''' nothing; being a background thread, it does not keep the process alive.
    ''' </summary>
    Public Sub IniciaMonitoramento() Implements IntegracaoDVR.IniciaMonitoramento
        If thrMONITORAMENTO Is Nothing Then
            thrMONITORAMENTO = New Threading.Thread(AddressOf ThreadMonitoramento)
            thrMONITORAMENTO.IsBackground = True
            thrMONITORAMENTO.Start()
        End If
    End Sub

    ''' <summary>
    ''' Abort raises ThreadAbortException inside ThreadMonitoramento, which swallows it. Clearing
    ''' the field lets IniciaMonitoramento start a fresh thread later.
    ''' </summary>
    Public Sub CancelarMonitoramento() Implements IntegracaoDVR.CancelarMonitoramento
        If thrMONITORAMENTO IsNot Nothing Then
            thrMONITORAMENTO.Abort()
            thrMONITORAMENTO = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reads the text response line by line and keeps the value of each line whose key ends in
    ''' "_NAME", in response order; "CAM1_NAME=Gate" adds "Gate". Lines without '=' are skipped, and
    ''' request errors reach the caller.
    ''' </summary>
    Public Function RetornaCamerasDisponiveis() As String()
        Dim listCAMERAS As New List(Of String)
        Dim line As String, recebe As StreamReader

        recebe = New StreamReader(New MemoryStream(FazRequest("Cameras/GetCameras", "")))

        While Not recebe.EndOfStream
            line = recebe.ReadLine
            Dim idx As Integer = line.IndexOf("="c)
            If idx > -1 Then
                If line.Substring(0, idx).EndsWith("_NAME") Then
                    listCAMERAS.Add(line.Substring(idx + 1))
                End If
            End If
        End While

        Return listCAMERAS.ToArray
    End Function

    ''' <summary>
    ''' Makes up to three attempts. A body that is not a decodable image leaves imagem as Nothing
    ''' and moves on to the next attempt. A failed request jumps to the outer Catch, gets logged,
    ''' and the method returns Nothing.
    ''' </summary>
    Public Function RetornaUnicaImagem() As Image Implements IntegracaoDVR.RetornaUnicaImagem
        Dim imagem As Image = Nothing

        Try
            For intTENTATIVAS As Integer = 1 To 3
                ' A Nothing camera becomes an empty value, and escaping keeps spaces and symbols
                ' in the name intact inside the query string.
                Dim memSTREAM As New MemoryStream(FazRequest("Cameras/GetSnapshot", "&Camera=" & Uri.EscapeDataString(If(Camera, ""))))
                Try
                    imagem = Image.FromStream(memSTREAM)
                Catch ex As Exception
                End Try

                If imagem IsNot Nothing Then Exit For
            Next
        Catch Ex As Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            GravaErro(minhaSESSAO, Ex)
        End Try

        Return imagem
    End Function

    ''' <summary>
    ''' Appends the value of any key ending in "NAME", then a space and the value of any key ending
    ''' in "VERSION", in line order; "API_NAME=X" followed by "API_VERSION=2" yields "X 2".
    ''' </summary>
    Public Function RetornaVersaoAPI() As String
        Dim sbVERSAO As New StringBuilder
        Dim line As String, recebe As StreamReader

        recebe = New StreamReader(New MemoryStream(FazRequest("GetAPIVersion", "")))

        While Not recebe.EndOfStream
            line = recebe.ReadLine
            Dim idx As Integer = line.IndexOf("="c)
            If idx > -1 Then
                If line.Substring(0, idx).EndsWith("NAME") Then
                    sbVERSAO.Append(line.Substring(idx + 1))
                End If
                If line.Substring(0, idx).EndsWith("VERSION") Then
                    sbVERSAO.Append(" ")
                    sbVERSAO.Append(line.Substring(idx + 1))
                End If
            End If
        End While

        Return sbVERSAO.ToString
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
    ''' Checks run in order and the first failure is returned. An ID of 0 means no user data; after
    ''' that come the empty server, port and camera checks, then the AntiSQLIn character checks. '|'
    ''' is refused in user and password because ConfigToString uses it as the field separator.
    ''' </summary>
    Public Function SalvarConfigs(CameraID As Integer, Configs As stuCONFIGS) As ResultadoGravacaoConfigs
        Dim dadosUSUARIO As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario
        If dadosUSUARIO.ID = 0 Then Return ResultadoGravacaoConfigs.UsuarioNaoEncontrado
        If String.IsNullOrEmpty(Configs.Servidor) Then Return ResultadoGravacaoConfigs.ServidorVazio
        If Configs.Porta = 0 Then Return ResultadoGravacaoConfigs.PortaVazia
        If String.IsNullOrEmpty(Configs.Camera) Then Return ResultadoGravacaoConfigs.CameraVazia

        Dim dbDATABASE As IDBConnection = Cria_Database(minhaSESSAO)

        If dbDATABASE.AntiSQLIn(Configs.Servidor) Then Return ResultadoGravacaoConfigs.ServidorCaracteresInvalidos
        If dbDATABASE.AntiSQLIn(Configs.Usuario) OrElse InStr(Configs.Usuario, "|") > 0 Then Return ResultadoGravacaoConfigs.UsuarioCaracteresInvalidos
        If dbDATABASE.AntiSQLIn(Configs.Senha) OrElse InStr(Configs.Senha, "|") > 0 Then Return ResultadoGravacaoConfigs.SenhaCaracteresInvalidos
        If dbDATABASE.AntiSQLIn(Configs.Camera) Then Return ResultadoGravacaoConfigs.CameraCaracteresInvalidos

        dbDATABASE.Inicia_Update("cameras")

        dbDATABASE.Insere_Campo("configs", ConfigToString(Configs), TiposCampos.texto)

        dbDATABASE.Insere_Where("id", CameraID, TiposCampos.Inteiro, "=")

        ' Atualiza returns the number of affected rows, so 0 means no camera row has this id.
        If dbDATABASE.Atualiza() > 0 Then
            Return ResultadoGravacaoConfigs.OK
        Else
            Return ResultadoGravacaoConfigs.RegistroNaoEncontrado
        End If
    End Function

    ''' <summary>
    ''' Field order matches the positional '|' layout written by ConfigToString and read back by
    ''' StringToConfig.
    ''' </summary>
    Public Structure stuCONFIGS
        Dim Servidor As String
        Dim Porta As Integer
        Dim Usuario As String
        Dim Senha As String
        Dim Camera As String
    End Structure

    ''' <summary>
    ''' When the row is missing or configs is DBNull, the default structure comes back: Nothing
    ''' strings and port 0.
    ''' </summary>
    Public Function RetornaConfigs(CameraID As Integer) As stuCONFIGS
        Dim ConfigDefault As New stuCONFIGS

        Dim dbDATABASE As IDBConnection = Cria_Database(minhaSESSAO)

        Using dtbCOMANDO As DataTable = dbDATABASE.RetornaTabela("select configs from cameras where id = " & CameraID.ToString, 0)
            If dtbCOMANDO.Rows.Count > 0 Then
                If dtbCOMANDO.Rows(0)("configs") IsNot DBNull.Value Then
                    ConfigDefault = StringToConfig(dtbCOMANDO.Rows(0)("configs").ToString)
                End If
            End If
        End Using

        Return ConfigDefault
    End Function

    ''' <summary>
    ''' Runs until aborted. Each pass fetches a snapshot, raises RecebeuImagem with the camera name
    ''' on this worker thread (not the UI thread), then sleeps TimeOut ms; a Nothing image just
    ''' skips the event. Any other exception is logged and ends the thread, but thrMONITORAMENTO
    ''' stays set, so IniciaMonitoramento won't restart it until CancelarMonitoramento clears it.
    ''' </summary>
    Private Sub ThreadMonitoramento()
        Try
            While True
                Dim imagem As Image = RetornaUnicaImagem()
                If imagem IsNot Nothing Then
                    RaiseEvent RecebeuImagem(Me.Camera, imagem)
                End If
                Sleep(Me.TimeOut)
            End While
        Catch thrEX As Threading.ThreadAbortException
        Catch Ex As Exception
            GravaErro(minhaSESSAO, Ex)
        End Try
    End Sub

    Private Function FazRequest(pagina As String, Parametros As String) As Byte()
        ' With Porta 8601 and pagina "GetAPIVersion", the path part becomes
        ' ":8601/Interface/GetAPIVersion?ResponseFormat=Text".
        Dim strURL As String = "http://" & IP & ":" & Porta.ToString & "/Interface/" & pagina & "?ResponseFormat=Text"

        If Not String.IsNullOrEmpty(Usuario) Then strURL &= "&AuthUser=" & Uri.EscapeDataString(Usuario)
        If Not String.IsNullOrEmpty(Senha) Then strURL &= "&AuthPass=" & Uri.EscapeDataString(Senha)
        ' Appended raw, so Parametros must start with '&' and arrive already escaped.
        If Not String.IsNullOrEmpty(Parametros) Then strURL &= Parametros

        Dim intREAD As Integer
        Dim retorno() As Byte

        Dim request As HttpWebRequest = WebRequest.Create(strURL)
        request.Method = "GET"
        request.KeepAlive = True
        ' GetResponse throws WebException on network failures and non-success status codes, and
        ' this method does not catch it.
        Using response As HttpWebResponse = request.GetResponse

        Dim StrResponse As Stream = response.GetResponseStream
        Dim memDADOS As New MemoryStream
        ' Response length may be unknown, so the body is copied in 4096-byte chunks into memory
        ' until Read returns 0.
        ReDim retorno(4095)
        Do
            intREAD = StrResponse.Read(retorno, 0, 4096)
            If intREAD > 0 Then memDADOS.Write(retorno, 0, intREAD)
        Loop While intREAD > 0

        ' Copies the buffered bytes into an exactly sized array. An empty body gives a length of 0
        ' and ReDim to -1, which leaves a zero-length array.
        ReDim retorno(Convert.ToInt32(memDADOS.Length - 1))

        memDADOS.Seek(0, SeekOrigin.Begin)
        memDADOS.Read(retorno, 0, memDADOS.Length)

        memDADOS.Close()
        memDADOS.Dispose()
        StrResponse.Close()
        StrResponse.Dispose()

        response.Close()
        End Using

        Return retorno
    End Function

    ''' <summary>
    ''' Joins the five fields in structure order with the port as decimal text, and Nothing strings
    ''' join as empty. Server "cam", port 80, user "u", no password and camera "1" give
    ''' "cam|80|u||1".
    ''' </summary>
    Private Function ConfigToString(configs As stuCONFIGS) As String
        Dim listCONFIGS As New List(Of String)

        listCONFIGS.Add(configs.Servidor)
        listCONFIGS.Add(configs.Porta.ToString)
        listCONFIGS.Add(configs.Usuario)
        listCONFIGS.Add(configs.Senha)
        listCONFIGS.Add(configs.Camera)

        Return String.Join("|", listCONFIGS.ToArray)
    End Function

    ''' <summary>
    ''' Splits on '|' and assigns by position, so at least five parts are required. Porta goes
    ''' through VB's implicit string-to-Integer conversion, and "cam|80|u||1" rebuilds the same
    ''' fields with an empty password.
    ''' </summary>
    Private Function StringToConfig(configs As String) As stuCONFIGS
        Dim configDefault As New stuCONFIGS

        Dim listCONFIGS() As String = configs.Split({"|"c})

        configDefault.Servidor = listCONFIGS(0)
        configDefault.Porta = listCONFIGS(1)
        configDefault.Usuario = listCONFIGS(2)
        configDefault.Senha = listCONFIGS(3)
        configDefault.Camera = listCONFIGS(4)

        Return configDefault
    End Function

End Class
