Imports System.Net
Imports System.Text

''' <summary>
''' Calls the remote online-services site with HTTP GET, passing the values in the query string.
''' Replies are parsed as plain text, mostly split on "|". Every exception during a download is
''' turned into an empty reply.
''' </summary>
Public Class ServicosOnline
#Region "CONSTANTES"
    ''' <summary>
    ''' Address of the online-services host: the program's setting URL_SERVICOS_ONLINE (appSettings)
    ''' where it is set, else the maker's host.
    ''' </summary>
    Private Shared ReadOnly URL_SITE_GALNELIA As String = If(System.Configuration.ConfigurationManager.AppSettings("URL_SERVICOS_ONLINE"), "http://www.servicos-online.example/ws_so/")
    ''' <summary>
    ''' Key sent with some requests. The order is hour, day, second, minute, two-digit year, month;
    ''' for example 14:05:09 on day 07 gives "14070905" followed by year and month. The reply must
    ''' return it encoded, and DescodificaSenha must give the same text back.
    ''' </summary>
    Private Const FORMATO_CHAVE As String = "HHddssmmyyMM"
#End Region

#Region "VARIAVEIS"
    Private DLLSessao As Sessao
    ''' <summary>
    ''' Filled by InformaVersao; each stays 0 until then or when its text is not a number.
    ''' VerificaVersaoAtual compares against them.
    ''' </summary>
    Private versao_major, versao_minor, versao_revision As Integer
#End Region

#Region "PROPRIEDADES"
#End Region

#Region "ENUMERADORES"
    ''' <summary>
    ''' Stored as its integer value in the tipo column by SalvarLog.
    ''' </summary>
    Public Enum TipoServicoOnline
        AtualizacaoAutomatica = 0
        BackupRemoto = 1
    End Enum

    Public Enum TipoTelaPropaganda
        TelaPrincipal = 0
        TelaPessoas = 1
        TelaContasReceber = 5
    End Enum

    ''' <summary>
    ''' Values 1 and 2 come from reply status codes "2" and "1"; ErroRede and ErroAutenticacao are
    ''' decided locally.
    ''' </summary>
    Public Enum ResultadoVerificacaoAtualizacaoAutomatica
        OK = 0
        EmpresaNaoEncontrada = 1
        ValidadeExcedida = 2
        SemAtualizacaoDisponivel = 3
        ErroRede = 4
        ErroAutenticacao = 5
    End Enum

    Public Enum ResultadoVerificacaoBackupRemoto
        OK = 0
        EmpresaNaoEncontrada = 1
        ValidadeExcedida = 2
        FaltaConfigFTP = 3
        ErroRede = 4
        ErroAutenticacao = 5
    End Enum

    Public Enum ResultadoSalvarLogRemoto
        OK = 0
        ErroRede = 1
        ErroAutenticacao = 2
    End Enum
#End Region


#Region "CONSTRUTORES"
    Public Sub New(ByVal xSESSAO As Sessao)
        DLLSessao = xSESSAO
    End Sub
#End Region

#Region "FUNÇÕES"
    ''' <summary>
    ''' Unpacks a packed colour integer. Bits 16–23 are passed to FromArgb as blue and the low byte
    ''' as red, so 255 gives FromArgb(255, 0, 0), pure red.
    ''' </summary>
    Public Shared Function RetornaCorPropaganda(ByVal cor_propaganda As Integer) As System.Drawing.Color
        Dim cor_r, cor_g, cor_b As Byte
        cor_r = (cor_propaganda \ 65536) Mod 256
        cor_g = (cor_propaganda \ 256) Mod 256
        cor_b = cor_propaganda Mod 256
        Return System.Drawing.Color.FromArgb(cor_b, cor_g, cor_r)
    End Function

    ''' <summary>
    ''' Refreshes the session's dtPropagandas table for the first registered company. Nothing
    ''' happens if there is no company or its CNPJ is null.
    ''' </summary>
    Public Sub VerificaPropaganda()
        Dim WEB As String
        Dim txt As String
        Dim objCon As Consultas = New Consultas(DLLSessao)
        Dim dados As DataTable = objCon.RetornaTabela("select cnpj from empresas order by id", 1, False)
        If dados.Rows.Count = 0 Then
            Return
        End If

        If IsDBNull(dados.Rows(0).Item(0)) Then
            Return
        Else
            ' Only the CNPJ digits are sent in the query string.
            txt = Somente_Numeros(dados.Rows(0).Item(0))
        End If

        Try
            WEB = New System.Net.WebClient().DownloadString(URL_SITE_GALNELIA & "VerificaPropaganda.aspx?CodigoSistema=" & RetornaCodigoSistema() & "&EmpresaCNPJ=" & txt)
        Catch ex As Exception
            WEB = ""
        End Try

        ' The table is cleared before any early return, so a failed download or a
        ' "(SemPropaganda)" reply leaves it empty rather than stale.
        DLLSessao.dtPropagandas.Rows.Clear()

        If WEB = "" Then
            Return
        End If

        If WEB.StartsWith("(SemPropaganda)", StringComparison.CurrentCultureIgnoreCase) Then
            Return
        End If

        Try
            ' Records are separated by "{" and fields by "}", six fields each; fields 0, 1 and 3
            ' must be integers. The first record that fails to parse ends the loop, and rows
            ' already added stay.
            Dim dados_temp As String() = WEB.Split("{")
            For t As Integer = 0 To dados_temp.Length - 1
                Dim reg() As String = dados_temp(t).Split("}")
                DLLSessao.dtPropagandas.Rows.Add(CInt(reg(0)), CInt(reg(1)), reg(2), CInt(reg(3)), reg(4), reg(5))
            Next
        Catch ex As Exception

        End Try

        dados = Nothing
        objCon = Nothing
    End Sub

    ''' <summary>
    ''' Records the click on a new thread so the caller is not blocked by the web request. The
    ''' outcome is not reported back.
    ''' </summary>
    Public Sub SalvaClickPropaganda(ByVal IDPropaganda As Integer)
        Dim t As New System.Threading.Thread(AddressOf Me.ThreadSalvaClickPropaganda)
        t.Start(IDPropaganda)
    End Sub

    ''' <summary>
    ''' Text that does not parse leaves the matching field at 0.
    ''' </summary>
    Public Sub InformaVersao(ByVal major As String, ByVal minor As String, ByVal revision As String)
        Integer.TryParse(major, versao_major)
        Integer.TryParse(minor, versao_minor)
        Integer.TryParse(revision, versao_revision)
    End Sub

    ''' <summary>
    ''' The ByRef outputs are only assigned when the result is OK. Reply fields are: 0 encoded key,
    ''' 1 status, 2 service id, 3 version, 4 download address.
    ''' </summary>
    Public Function VerificaAtualizacaoAutomatica(ByVal EmpresaCNPJ As String, ByRef ServicoID As Integer, ByRef VersaoAtualizacao As String, ByRef UrlAtualizacao As String) As ResultadoVerificacaoAtualizacaoAutomatica
        Dim temp As String
        Dim resultados() As String

        Dim resultado As ResultadoVerificacaoAtualizacaoAutomatica
        Dim temAtualizacao As Boolean = False

        Dim WEB As String = ""
        Dim chave As String = Now.ToString(FORMATO_CHAVE)
        Try
            WEB = New System.Net.WebClient().DownloadString(URL_SITE_GALNELIA & "VerificaAtualizacaoAutomatica.aspx?Chave=" & chave & "&CodigoSistema=" & RetornaCodigoSistema() & "&EmpresaCNPJ=" & EmpresaCNPJ)
        Catch ex As Exception
            WEB = ""
        End Try

        If WEB = "" Then
            resultado = ResultadoVerificacaoAtualizacaoAutomatica.ErroRede
        Else
            resultados = WEB.Split("|")
            If DescodificaSenha(resultados(0)) <> chave Then
                resultado = ResultadoVerificacaoAtualizacaoAutomatica.ErroAutenticacao
            Else
                temp = resultados(1)
                If temp = "0" Then
                    ' An empty version field, or one not newer than the version passed to
                    ' InformaVersao, gives SemAtualizacaoDisponivel.
                    If resultados(3) <> "" Then temAtualizacao = Me.VerificaVersaoAtual(resultados(3))
                    If temAtualizacao Then
                        ServicoID = CInt(resultados(2))

                        VersaoAtualizacao = resultados(3)
                        UrlAtualizacao = resultados(4)

                        resultado = ResultadoVerificacaoAtualizacaoAutomatica.OK
                    Else
                        resultado = ResultadoVerificacaoAtualizacaoAutomatica.SemAtualizacaoDisponivel
                    End If
                ElseIf temp = "1" Then
                    resultado = ResultadoVerificacaoAtualizacaoAutomatica.ValidadeExcedida
                ElseIf temp = "2" Then
                    resultado = ResultadoVerificacaoAtualizacaoAutomatica.EmpresaNaoEncontrada
                End If
            End If
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Compares "major.minor.revision" field by field against the stored version. With 2.5.3
    ''' stored, "2.6.0" gives True, while "2.5.3" and "2.4.9" give False. Text without exactly three
    ''' parts gives False, and parts that are not numbers count as 0.
    ''' </summary>
    Public Function VerificaVersaoAtual(ByVal Versao As String) As Boolean
        Dim versoes(2) As Integer
        Dim reg() As String = Versao.Split(".")

        If reg.Length <> 3 Then
            Return False
        End If

        For t As Integer = 0 To 2
            Integer.TryParse(reg(t), versoes(t))
        Next

        If versoes(0) > versao_major Then
            Return True
        ElseIf versoes(0) = versao_major Then
            If versoes(1) > versao_minor Then
                Return True
            ElseIf versoes(1) = versao_minor Then
                If versoes(2) > versao_revision Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Sends the log to the site and then always inserts it into the local servicos_logs table,
    ''' whatever the remote result. The returned value reflects only the remote call.
    ''' </summary>
    Public Function SalvarLog(ByVal ServicoID As Long, ByVal inicio As Date, ByVal Fim As Date, ByVal obs As String, ByVal tipo As TipoServicoOnline) As ResultadoSalvarLogRemoto
        Dim resultado As ResultadoSalvarLogRemoto
        Dim WEB As String
        Dim WebClient As WebClient = New WebClient
        Dim chave As String = Now.ToString(FORMATO_CHAVE)

        Try
            ' Dates are sent as ddMMyyyyHHmmss. The observation is URL-escaped, with Nothing sent
            ' as empty; the local insert stores obs as given.
            WEB = WebClient.DownloadString(URL_SITE_GALNELIA & "GravaServicoLog.aspx?Chave=" & chave & "&ServicoID=" & ServicoID & "&Inicio=" & inicio.ToString("ddMMyyyyHHmmss") & "&Fim=" & Fim.ToString("ddMMyyyyHHmmss") & "&Obs=" & Uri.EscapeDataString(If(obs, "")))
        Catch ex As Exception
            WEB = ""
        End Try

        If WEB = "" Then
            resultado = ResultadoSalvarLogRemoto.ErroRede
        ElseIf DescodificaSenha(WEB) <> chave Then
            resultado = ResultadoSalvarLogRemoto.ErroAutenticacao
        Else
            resultado = ResultadoSalvarLogRemoto.OK
        End If

        'salva aqui localmente
        Dim comando As Galnelia.DBA.IDBConnection = Cria_Database(DLLSessao)
        comando.Inicia_Insert("servicos_logs")
        comando.Insere_Campo("tipo", CInt(tipo), 1)
        comando.Insere_Campo("inicio", inicio, 3)
        comando.Insere_Campo("fim", Fim, 3)
        comando.Insere_Campo("obs", obs, 0)
        comando.Atualiza()

        Return resultado
    End Function

    ''' <summary>
    ''' Requires the HabilitaAtAuto setting to be exactly "True", a downloaded version newer than
    ''' the current one, and an existing file. CaminhoAtualizacao is set whenever the setting is on,
    ''' even if the result is False.
    ''' </summary>
    Public Function VerificaInstalarAtualizacao(ByRef CaminhoAtualizacao As String) As Boolean
        If DLLSessao.LerConfig("HabilitaAtAuto") = "True" Then
            Dim versao As String = DLLSessao.LerConfig("UltVersaoBaixada")
            CaminhoAtualizacao = DLLSessao.LerConfig("UltCaminhoVersaoBaixada")

            If Me.VerificaVersaoAtual(versao) And IO.File.Exists(CaminhoAtualizacao) Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Reply fields are: 0 encoded key, 1 status, 2 service id, 3 size in MB, 4 FTP address, 5
    ''' user, 6 encoded password, 7 file name. The ByRef outputs are set only on OK.
    ''' </summary>
    Public Function VerificaBackupRemoto(ByVal EmpresaCNPJ As String, ByRef ServicoID As Integer, ByRef QtdMBytes As Integer, ByRef EnderecoFTP As String, ByRef UsuarioFTP As String, ByRef SenhaFTP As String) As ResultadoVerificacaoBackupRemoto
        Dim temp As String
        Dim resultados() As String

        Dim resultado As ResultadoVerificacaoBackupRemoto

        Dim WEB As String = ""
        Dim chave As String = Now.ToString(FORMATO_CHAVE)
        Try
            WEB = New System.Net.WebClient().DownloadString(URL_SITE_GALNELIA & "VerificaBackupRemoto.aspx?Chave=" & chave & "&CodigoSistema=" & RetornaCodigoSistema() & "&EmpresaCNPJ=" & EmpresaCNPJ)
        Catch ex As Exception
            WEB = ""
        End Try

        If WEB = "" Then
            resultado = ResultadoVerificacaoBackupRemoto.ErroRede
        Else
            resultados = WEB.Split("|")
            If DescodificaSenha(resultados(0)) <> chave Then
                resultado = ResultadoVerificacaoBackupRemoto.ErroAutenticacao
            Else
                temp = resultados(1)
                If temp = "0" Then
                    If String.IsNullOrEmpty(resultados(3)) Then
                        resultado = ResultadoVerificacaoBackupRemoto.FaltaConfigFTP
                    Else
                        resultado = ResultadoVerificacaoBackupRemoto.OK
                        ServicoID = CInt(resultados(2))
                        QtdMBytes = CInt(resultados(3))

                        EnderecoFTP = resultados(4)
                        UsuarioFTP = resultados(5)
                        SenhaFTP = Me.DescodificaSenha(resultados(6))

                        Dim nomeArquivo As String = resultados(7)

                        If (Not EnderecoFTP.EndsWith("/") And Not EnderecoFTP.EndsWith("\")) Then
                            EnderecoFTP = EnderecoFTP & "/"
                        End If
                        EnderecoFTP = EnderecoFTP & nomeArquivo

                        If (Not EnderecoFTP.EndsWith("/") And Not EnderecoFTP.EndsWith("\")) Then
                            EnderecoFTP = EnderecoFTP & "/"
                        End If
                    End If
                ElseIf temp = "1" Then
                    resultado = ResultadoVerificacaoBackupRemoto.ValidadeExcedida
                ElseIf temp = "2" Then
                    resultado = ResultadoVerificacaoBackupRemoto.EmpresaNaoEncontrada
                End If
            End If
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Any failure leaves the reply empty, which gives False. Only a reply starting with "1" gives
    ''' True.
    ''' </summary>
    Public Function VerificaTabelaDesregistro(ByVal EmpresaCNPJ As String) As Boolean
        Dim WEB As String = ""

        Try
            WEB = New System.Net.WebClient().DownloadString(URL_SITE_GALNELIA & "VerificaDesregistro.aspx?CodigoSistema=" & RetornaCodigoSistema() & "&EmpresaCNPJ=" & EmpresaCNPJ)
        Catch ex As Exception
        End Try

        Return WEB.StartsWith("1")
    End Function

    ''' <summary>
    ''' The outputs are cleared first, so a failed download leaves them empty. A reply with fewer
    ''' than five fields throws inside the Try, and the fields assigned before that point keep their
    ''' values.
    ''' </summary>
    Public Sub RetornaDadosSuporteTecnicoRevenda(ByVal empresaCnpj As String, ByRef nome As String, ByRef email As String, ByRef endereco1 As String, ByRef endereco2 As String, ByRef telefone As String)
        Dim resultados() As String

        nome = ""
        email = ""
        endereco1 = ""
        endereco2 = ""
        telefone = ""

        Try
            Dim web As String
            Using WebClient As New WebClient
                ' Setting Proxy to Nothing makes the request skip any system proxy.
                WebClient.Proxy = Nothing
                web = WebClient.DownloadString(URL_SITE_GALNELIA & "RetornaDadosRevenda.aspx?CodigoSistema=" & RetornaCodigoSistema() & "&EmpresaCNPJ=" & empresaCnpj)
            End Using

            If web <> "" Then
                resultados = web.Split("|")
                nome = resultados(0) ''u.nome, u.email, u.endereco, u.endereco2, u.telefone
                email = resultados(1)
                endereco1 = resultados(2)
                endereco2 = resultados(3)
                telefone = resultados(4)
            End If
        Catch ex As Exception

        End Try
    End Sub

#Region "UTEIS"
    ''' <summary>
    ''' Reads the text in groups of three digits, subtracts 43 from each and appends that character
    ''' code; for example "100" becomes 57, which is "9". A trailing group shorter than three
    ''' characters is ignored. A non-numeric group returns "", which never equals a generated key.
    ''' </summary>
    Private Function DescodificaSenha(ByVal xTEXTO As String) As String
        Dim pd As New StringBuilder
        Dim valor As Integer
        While xTEXTO.Length >= 3
            If Not Integer.TryParse(xTEXTO.Substring(0, 3), valor) Then Return ""
            valor = valor - 43
            pd.Append(Chr(valor))
            xTEXTO = xTEXTO.Substring(3)
        End While
        Return pd.ToString
    End Function

    ''' <summary>
    ''' The CodigoSistema query value depends only on the session's TipoSistema.
    ''' </summary>
    Private Function RetornaCodigoSistema() As String
        If DLLSessao.TipoSistema = TiposSistema.ClubeNet Then
            Return "2082"
        ElseIf DLLSessao.TipoSistema = TiposSistema.AcademiaNet Then
            Return "2158"
        Else
            Return "1891"
        End If
    End Function
#End Region

#End Region

#Region "THREADS"
    ''' <summary>
    ''' Thread body started by SalvaClickPropaganda. It reads the first company's CNPJ the same way
    ''' VerificaPropaganda does and discards the reply.
    ''' </summary>
    Private Sub ThreadSalvaClickPropaganda(ByVal IDPropaganda As Object)
        Dim WEB As String
        Dim objCon As Consultas = New Consultas(DLLSessao)
        Dim dados As DataTable = objCon.RetornaTabela("select cnpj from empresas order by id", 1, False)
        If dados.Rows.Count = 0 Then
            Return
        End If

        If IsDBNull(dados.Rows(0).Item(0)) Then
            Return
        Else
            Dim cnpj As String = Somente_Numeros(dados.Rows(0).Item(0))

            Try
                WEB = New System.Net.WebClient().DownloadString(URL_SITE_GALNELIA & "GravaPropagandaClick.aspx?PropagandaID=" & CStr(IDPropaganda) & "&EmpresaCNPJ=" & cnpj)
            Catch ex As Exception
                WEB = ""
            End Try
        End If
    End Sub
#End Region
End Class
