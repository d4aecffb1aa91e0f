' Talks to access-control terminals over TCP. It holds the protocol command codes, configuration
' keys, connection settings and the state of a background online thread. IniciaOnline caches the
' equipment and its parsed configuration and starts FazPoolingOnline on a new thread.
' FinalizaOnline raises a stop flag and waits for that thread. RespostaOnline formats an access
' decision into _online_resposta, a field shared with that online state. The fingerprint methods
' connect with Conectar, issue RD or ED requests through EnviaComandoPadrao and then call
' Desconectar, checking _op_cancelada between requests so that AbortaOperacaoCorrente, called from
' another thread, can stop them.
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Partial Public Class HenryPrimmeAcesso
    Implements IEquipamentoOffline

    Private Const PC_STARTER_BYTE As Byte = &H2
    Private Const PC_ENDER_BYTE As Byte = &H3

    Private Const PC_INDICE_MSG_GALNELIA As String = "66"

    Private Const PC_SEPARADOR_BYTE As Byte = &H2B

#Region " COMANDOS DE ENVIO DO MICROCOMPUTADOR "

    Private Const PC_CMD_ENVIAR_CONFIG As String = "EC"
    Private Const PC_CMD_ENVIAR_EMPREGADOR As String = "EE"
    Private Const PC_CMD_ENVIAR_USUARIO As String = "EU"
    Private Const PC_CMD_ENVIAR_CARTAO As String = "ECAR"
    Private Const PC_CMD_ENVIAR_HORARIO As String = "EHOR"
    Private Const PC_CMD_ENVIAR_PERIODO As String = "EPER"
    Private Const PC_CMD_ENVIAR_MENSAGEM As String = "EMSG"
    Private Const PC_CMD_ENVIAR_DATA_HORA As String = "EH"
    Private Const PC_CMD_ENVIAR_REGISTROS_COLETADOS As String = "ER"
    ''' <summary>
    ''' ED is the fingerprint write command: ApagarDigitaisTodas sends it with body "C" and
    ''' ApagarDigitais sends it with body "E]id".
    ''' </summary>
    Private Const PC_CMD_ENVIAR_BIOMETRIA As String = "ED"

#End Region

#Region " COMANDOS DE RECEPÇÃO DO MICROCOMPUTADOR "

    Private Const PC_CMD_RECEBER_CONFIG As String = "RC"
    Private Const PC_CMD_RECEBER_EMPREGADOR As String = "RE"
    Private Const PC_CMD_RECEBER_CARTAO As String = "RCAR"
    Private Const PC_CMD_RECEBER_USUARIO As String = "RU"
    Private Const PC_CMD_RECEBER_STATUS As String = "RQ"
    Private Const PC_CMD_RECEBER_DATA_HORA As String = "RH"
    Private Const PC_CMD_RECEBER_REGISTROS As String = "RR"
    Private Const PC_CMD_RECEBER_MENSAGEM As String = "RMSG"
    ''' <summary>
    ''' RD is the fingerprint read command; RecebeListaDigitais sends it with body "L]count}offset"
    ''' to page through the stored list.
    ''' </summary>
    Private Const PC_CMD_RECEBER_BIOMETRIA As String = "RD"

#End Region

#Region " COMANDO PARA EVENTO ONLINE "

    ''' <summary>
    ''' The reply body built by RespostaOnline follows this prefix, as its inline comments show
    ''' (REON30]PING]MSG).
    ''' </summary>
    Private Const PC_CMD_EVENTO_ONLINE As String = "REON"

#End Region

#Region " PARAMETROS DE CONFIGURACAO "

    Private Const PC_CONFIG_NR_EQUIP As String = "NR_EQUIP"
    Private Const PC_CONFIG_MSG_DISPLAY As String = "MSG_DISPLAY"
    Private Const PC_CONFIG_BEEP_TECLADO As String = "BEEP_TECLADO"
    Private Const PC_CONFIG_VOLUME As String = "VOLUME"
    Private Const PC_CONFIG_GER_INTELIGENTE As String = "GER_INTELIGENTE"
    Private Const PC_CONFIG_SENHA_MENU As String = "SENHA_MENU"
    Private Const PC_CONFIG_LAYOUT_TECLADO_USB As String = "LAYOUT_TECLADO_USB"
    Private Const PC_CONFIG_LEITOR_VER_DIG As String = "LEITOR_VER_DIG"

    Private Const PC_CONFIG_MODELO As String = "MODELO"
    Private Const PC_CONFIG_LEITOR_CARTAO As String = "LEITOR_CARTAO"
    Private Const PC_CONFIG_VERSAO_PRODUTO As String = "VERSAO_PRODUTO"
    Private Const PC_CONFIG_VERSAO_PROTOCOLO As String = "VERSAO_PROTOCOLO"
    Private Const PC_CONFIG_MODO_CADASTRO As String = "MODO_CADASTRO"
    Private Const PC_CONFIG_TIPO_VALIDA As String = "TIPO_VALIDA"

    Private Const PC_CONFIG_ARMAZENA_REGISTRO As String = "ARMAZENA_REGISTRO"

    Private Const PC_CONFIG_VALIDACAO_OFF As String = "VALIDACAO_OFF"
    Private Const PC_CONFIG_TIMEOUT_ON As String = "TIMEOUT_ON"
    Private Const PC_CONFIG_LATENCIA_OFF As String = "ESPERA_OFF"
    Private Const PC_CONFIG_TEMPO_PASSBACK As String = "TEMPO_PASSBACK"
    Private Const PC_CONFIG_DIRECAO_PASSBACK As String = "DIRECAO_PASSBACK"
    Private Const PC_CONFIG_VERIF_VALIDADE As String = "VERIF_VALIDADE"
    Private Const PC_CONFIG_VERIF_HORARIO As String = "VERIF_HORARIO"
    Private Const PC_CONFIG_GRAVACAO_CICLICA As String = "GRAVACAO_CICLICA"
    Private Const PC_CONFIG_ACESSO_USUARIO As String = "ACESSO_USUARIO"

    Private Const PC_CONFIG_ATIVA_MASTER As String = "ATIVA_MASTER"

    Private Const PC_CONFIG_IP As String = "IP"
    Private Const PC_CONFIG_MASC_SUBREDE As String = "MASC_SUBREDE"
    Private Const PC_CONFIG_DNS As String = "DNS"
    Private Const PC_CONFIG_GATEWAY As String = "GATEWAY"
    Private Const PC_CONFIG_MAC As String = "MAC"
    Private Const PC_CONFIG_PORTA_TCP As String = "PORTA_TCP"
    Private Const PC_CONFIG_VEL_SERIAL As String = "VEL_SERIAL"
    Private Const PC_CONFIG_TIPO_COM As String = "TIPO_COM"
    Private Const PC_CONFIG_CON_SEGURA As String = "CON_SEGURA"
    Private Const PC_CONFIG_IP_CON_SEGURA As String = "IP_CON_SEGURA"
    Private Const PC_CONFIG_CRIPTO_EN As String = "CRIPTO_EN"
    Private Const PC_CONFIG_CRIPTO_KEY As String = "CRIPTO_KEY"
    Private Const PC_CONFIG_DHCP As String = "DHCP"

    Private Const PC_CONFIG_DSP_SENSIBILIDADE As String = "DSP_SENSIBILIDADE"
    Private Const PC_CONFIG_DSP_SEGURANCA As String = "DSP_SEGURANCA"
    Private Const PC_CONFIG_DSP_QLDE_IMG As String = "DSP_QLDE_IMG"
    Private Const PC_CONFIG_DSP_MODO_RAPIDO As String = "MODO_RAPIDO"
    Private Const PC_CONFIG_MIN_BIO_QUALITY As String = "MIN_BIO_QUALITY"

    Private Const PC_CONFIG_AUTO_ON As String = "AUTO_ON"
    Private Const PC_CONFIG_1N As String = "1:N"
    Private Const PC_CONFIG_LUMINOSIDADE As String = "LUMINOSIDADE"

    Private Const PC_CONFIG_LEITOR_1 As String = "LEITOR_1"
    Private Const PC_CONFIG_LEITOR_2 As String = "LEITOR_2"
    Private Const PC_CONFIG_LEITOR_3 As String = "LEITOR_3"
    Private Const PC_CONFIG_TECLADO As String = "TECLADO"
    Private Const PC_CONFIG_ENTRADA_DIGITAL1 As String = "ENTRADA_DIGITAL1"
    Private Const PC_CONFIG_ENTRADA_DIGITAL2 As String = "ENTRADA_DIGITAL2"
    Private Const PC_CONFIG_RELE1 As String = "RELE1"
    Private Const PC_CONFIG_RELE2 As String = "RELE2"
    Private Const PC_CONFIG_RELE3 As String = "RELE3"
    Private Const PC_CONFIG_TAMPER_EXTERNO As String = "TAMPER_EXTERNO"

#End Region

#Region " INDICES DE STATUS "

    Private Const PC_STATUS_DIGITAIS As String = "D"
    Private Const PC_STATUS_USUARIOS As String = "U"
    Private Const PC_STATUS_REGISTROS As String = "R"
    Private Const PC_STATUS_CARTOES As String = "C"

    Private Const PC_STATUS_BLOQUEADO As String = "TP"

#End Region

#Region " CONSTANTES ENVIO DE ARQUIVOS "

#Region " COMANDOS DE FORMATAÇÃO "

    ''' <summary>
    ''' Passed as the last argument of every EnviaComandoPadrao call in the fingerprint methods.
    ''' </summary>
    Private Const PC_ERRO_VAZIO As String = "00"

#End Region

    Private Const QTDE_REGISTROS_PACOTE As Byte = 50

#End Region

    ' O tamanho do template criado pelo Totalizer SDK
    Private Const TAMANHO_TEMPLATE As Integer = 384
    ''' <summary>
    ''' Number of fingerprint entries requested per RD page: ARGOS models get 10 per request, every
    ''' other model gets 50.
    ''' </summary>
    Private Const DIVISAO_PACOTE_ENVIO_PRIMME As Integer = 50
    Private Const DIVISAO_PACOTE_ENVIO_ARGOS As Integer = 10

    ' Constantes para o ping
    Private Const PING_N_VEZES As Integer = 3
    Private Const PING_TIMEOUT As Integer = 1000
    ''' <summary>
    ''' Also used by RespostaOnline as the display time when the caller leaves TempoMensagem at 0.
    ''' </summary>
    Private Const PING_INTERVALO_ONLINE As Integer = 3
    Private Const N_TENTATIVAS As Integer = 3
    Private myREMOTE_IP As String
    ''' <summary>
    ''' Default port, changeable through PortaRemota before connecting.
    ''' </summary>
    Private myREMOTE_PORT As UShort = 3000
    Private myTIMEOUT As Double = 20
    Private myUltimoCodigoErro As String

    Private myCLIENT As TcpClient
    Private mySTREAM As NetworkStream
    ''' <summary>
    ''' Checked by the fingerprint methods as a second guard after Conectar has already returned OK.
    ''' </summary>
    Private IsConnected As Boolean

    Private _sessao As Sessao
    Private _registrosOffline As List(Of stuDADOSOFFLINE) = New List(Of stuDADOSOFFLINE)
    ''' <summary>
    ''' Set by AbortaOperacaoCorrente and polled between requests by the RecebeListaDigitais and
    ''' ApagarDigitais loops.
    ''' </summary>
    Private _op_cancelada As Boolean

    ' Threads para coleta dos registros
    Private _online_thread As Thread
    Private _online_equip As Equipamentos.stuEQUIPAMENTO
    ''' <summary>
    ''' Parsed form of _online_equip.Config. It is kept in step by IniciaOnline and the
    ''' DadosEquipamentoOnline setter, and RespostaOnline reads its Modelo.
    ''' </summary>
    Private _online_equip_config As sDadosConfigs
    ''' <summary>
    ''' Stop flag for the online thread: IniciaOnline clears it and FinalizaOnline sets it before
    ''' joining.
    ''' </summary>
    Private _online_parar As Boolean
    ''' <summary>
    ''' Last formatted online reply; IniciaOnline resets it to an empty string and RespostaOnline
    ''' overwrites it.
    ''' </summary>
    Private _online_resposta As String

    ''' <summary>
    ''' Built once in the constructor; RespostaOnline uses them to recognise the standard allow and
    ''' deny texts at the start of a message.
    ''' </summary>
    Private MSG_LIBERADO As String
    Private MSG_NEGADO As String

    Private mHamSuprema As Suprema.UFScanner
    Private manSuprema As Suprema.UFScannerManager = Nothing
    Private mMatcher As Suprema.UFMatcher
    Public Const UF_TEMPLATE_SIZE As Integer = 384

    Public Event Mensagem As IEquipamentoOffline.MensagemEventHandler Implements IEquipamentoOffline.Mensagem
    Public Event RegistroOnline As RegistroOnlineEventHandler
    Public Event EventoOnline As EventoOnlineEventHandler
    Public Event MudouEstadoOnline As MudouEstadoOnlineEventHandler
    Public Event ExistemRegistrosOffline As ExistemRegistrosOfflineEventHandler
    Public Event GerouException As GerouExceptionEventHandler

    Public Property PortaRemota() As UShort
        Get
            Return Me.myREMOTE_PORT
        End Get
        Set(ByVal Value As UShort)
            Me.myREMOTE_PORT = Value
        End Set
    End Property

    Public Property TimeoutConexao() As Double
        Get
            Return Me.myTIMEOUT
        End Get
        Set(ByVal Value As Double)
            Me.myTIMEOUT = Value
        End Set
    End Property

    Public Property IPRemoto() As String
        Get
            Return Me.myREMOTE_IP
        End Get
        Set(ByVal Value As String)
            Me.myREMOTE_IP = Value
        End Set
    End Property

    Public Property DadosEquipamentoOnline() As Equipamentos.stuEQUIPAMENTO
        Get
            Return _online_equip
        End Get
        Set(value As Equipamentos.stuEQUIPAMENTO)
            ' Reparses the configuration so that _online_equip_config never describes a different
            ' equipment than _online_equip.
            _online_equip = value
            _online_equip_config = RetornaConfig(_online_equip.Config)
        End Set
    End Property

    ''' <summary>
    ''' Precomputes the translated, uppercased deny and allow texts, centered with width 16, before
    ''' any online reply can be formatted.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        _sessao = SessaoAtual

        MSG_NEGADO = CentralizaTexto(_sessao.TraduzPalavra("ACESSO", False, False).ToUpper & "  " & _sessao.TraduzPalavra("NEGADO", False, False).ToUpper, 16)
        MSG_LIBERADO = CentralizaTexto("** " & _sessao.TraduzPalavra("LIBERADO", False, False).ToUpper & " **", 16)

    End Sub

    ''' <summary>
    ''' Turns an access decision into the "code]time]text]" string stored in _online_resposta. It
    ''' adjusts the time, trims the text and narrows the release direction to what the model and
    ''' equipment support. Example: Entrada on a turnstile of a non-ARGOS model, TempoMensagem 0 and
    ''' Mensagem "BEM VINDO" give "5]3]BEM VINDO]".
    ''' </summary>
    Public Sub RespostaOnline(resposta As stuRESPOSTA_ONLINE)
        Dim StrResp As New Text.StringBuilder

        If resposta.TempoMensagem = 0 Then resposta.TempoMensagem = PING_INTERVALO_ONLINE

        Try
            If (resposta.Mensagem.StartsWith(MSG_NEGADO) Or resposta.Mensagem.StartsWith(MSG_LIBERADO)) Then
                ' A message starting with the standard deny or allow text keeps only characters 16
                ' to 31, its second 16-column line. A message shorter than 32 characters makes
                ' Substring throw, and the empty catch leaves it untouched.
                resposta.Mensagem = resposta.Mensagem.Substring(16, 16)
            Else
                ' Other messages are cut to 24 characters. "BEM VINDO" has only 9, so Substring
                ' throws and the text passes through whole.
                resposta.Mensagem = resposta.Mensagem.Substring(0, 24)
            End If
        Catch ex As Exception
        End Try

        ' ARGOS models get no text, and any non-deny decision becomes a release on both sides.
        If _online_equip_config.Modelo = TiposModelo.ARGOS Then
            If resposta.Liberacao <> TiposRespostaOnline.Negado Then resposta.Liberacao = TiposRespostaOnline.AmbosOsLados
            resposta.Mensagem = ""
        ElseIf Not _online_equip.Catraca And resposta.Liberacao <> TiposRespostaOnline.Negado Then
            resposta.Liberacao = TiposRespostaOnline.AmbosOsLados
        End If

        ' Codes: 30 deny, 1 both sides, 5 entry, 6 exit. If Liberacao matches none of these,
        ' nothing is appended and the string starts with "]".
        If resposta.Liberacao = TiposRespostaOnline.Negado Then
            StrResp.Append(30) 'REON30]PING]MSG'
        ElseIf resposta.Liberacao = TiposRespostaOnline.AmbosOsLados Then
            StrResp.Append(1) 'REON1]PING]MSG'
        ElseIf resposta.Liberacao = TiposRespostaOnline.Entrada Then
            StrResp.Append(5) 'REON5]PING]MSG'
        ElseIf resposta.Liberacao = TiposRespostaOnline.Saida Then
            StrResp.Append(6) 'REON6]PING]MSG'
        End If

        StrResp.Append("]")
        StrResp.Append(resposta.TempoMensagem)
        StrResp.Append("]")
        ' Accents are removed from the text before it goes into the reply.
        StrResp.Append(Tira_Acentos(resposta.Mensagem))
        StrResp.Append("]")

        Me._online_resposta = StrResp.ToString
    End Sub

    Public Sub AbortaOperacaoCorrente()
        _op_cancelada = True
    End Sub

    Public Sub IniciaOnline(DadosEquip As Equipamentos.stuEQUIPAMENTO)
        ' Starts a thread only when none exists or the previous one has finished. A call while the
        ' thread runs is ignored, and the old equipment stays in use.
        If _online_thread Is Nothing OrElse _online_thread.IsAlive = False Then
            _online_equip = DadosEquip
            _online_equip_config = RetornaConfig(DadosEquip.Config)
            _online_parar = False
            _online_resposta = ""
            _online_thread = New Thread(AddressOf FazPoolingOnline)
            _online_thread.Start()
        End If
    End Sub

    Public Sub FinalizaOnline()
        Try
            ' Join blocks the caller until the polling loop sees _online_parar. Any exception is
            ' swallowed, leaving the thread reference as it was.
            If _online_thread IsNot Nothing AndAlso _online_thread.IsAlive Then
                _online_parar = True
                _online_thread.Join()
                _online_thread = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pages through the terminal's fingerprint list and adds each entry to Lista. Each RD request
    ''' asks for a page of qtde_enviar entries starting at offset ultima_qtde, and the offset grows
    ''' by one per entry received. Example on a non-ARGOS model: "L]50}0" returns 50 entries, the
    ''' next request is "L]50}50", and an empty page ends the loop. The result is the last
    ''' EnviaComandoPadrao response, or the connection or decode error.
    ''' </summary>
    Public Function RecebeListaDigitais(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim DadosConfig As HenryPrimmeAcesso.sDadosConfigs
        Dim DadosLeitura As sDadosLeitura
        Dim RespostaOffline As stuRESPOSTA_OFFLINE = New stuRESPOSTA_OFFLINE
        Dim String_MontaLista As StringBuilder = New StringBuilder
        Dim ListaStr As String()
        Dim I As Integer
        Dim qtde_enviar As Integer
        Dim ultima_qtde As Integer = 0

        DadosConfig = RetornaConfig(DadosEquip.Config)

        If DadosConfig.Modelo = TiposModelo.ARGOS Then
            qtde_enviar = DIVISAO_PACOTE_ENVIO_ARGOS
        Else
            qtde_enviar = DIVISAO_PACOTE_ENVIO_PRIMME
        End If

        Dim ret As ResultadoConectar = Conectar(DadosEquip)

        If ret <> ResultadoConectar.OK Then
            RespostaOffline.ErroComunicacao = True
            RespostaOffline.MensagemErro = RetornaMensagemErro(ret)
        Else
            If Not IsConnected Then
                RespostaOffline.ErroComunicacao = True
                RespostaOffline.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.NaoConectado)
            Else
                Dim primeira As Boolean = True

                Do
                    DadosLeitura = New sDadosLeitura

                    Try
                        ' A communication error ends paging and keeps the entries already added to
                        ' Lista.
                        RespostaOffline = EnviaComandoPadrao(DadosEquip, "L]" & qtde_enviar & "}" & ultima_qtde, PC_CMD_RECEBER_BIOMETRIA, DadosLeitura, False, PC_ERRO_VAZIO)

                        If RespostaOffline.ErroComunicacao Then
                            Exit Do
                        End If
                    Catch ex As Exception
                        GravaErro(_sessao, ex)

                        RespostaOffline.ErroComunicacao = True
                        RespostaOffline.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.HouveErroComunicacao) & " " & ex.Message
                    End Try

                    Try
                        String_MontaLista.Length = 0

                        ' Skips the first two and last two bytes of the buffer and turns each
                        ' remaining byte into a character.
                        For I = 2 To DadosLeitura.BufferComu.Length - 3
                            String_MontaLista.Append(Chr(DadosLeitura.BufferComu(I)))
                        Next

                        ' Reset on every page: it stays True only when this page produced no
                        ' entries, which is the end-of-list signal checked below.
                        primeira = True

                        If String_MontaLista.Length <> 0 Then
                            ListaStr = String_MontaLista.ToString.Split("]"c)

                            For I = 0 To ListaStr.Length - 1
                                ' The digits of the entry become its id and the raw text is kept
                                ' alongside. Each entry also advances the offset for the next
                                ' page.
                                Lista.IncluirLinha(Somente_Numeros(ListaStr(I)), "A", False, False, ListaStr(I), ScannersDigitais.TiposBiometrias.PrimmeArgos)

                                ultima_qtde += 1
                                primeira = False
                            Next
                        End If
                    Catch ex As Exception
                        RespostaOffline.ErroComunicacao = True
                        RespostaOffline.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.HouveErroDecodificar)
                        ' A parse failure disconnects and returns at once with a decode error,
                        ' skipping the final Desconectar below.
                        Desconectar()
                        Return RespostaOffline
                    End Try

                    ' The loop ends on an empty page, or on a cancel requested through
                    ' AbortaOperacaoCorrente.
                    If primeira Then Exit Do

                    ' Se a operação foi cancelada setada por outra thread, devemos então sair s imediatamente
                    If Me._op_cancelada Then Exit Do
                Loop
            End If
        End If

        Desconectar()

        Return RespostaOffline
    End Function

    ''' <summary>
    ''' Sends one ED command with body "C" to erase all fingerprints. Unlike the looped methods, it
    ''' does not call Conectar or Desconectar itself, and it passes True where they pass False.
    ''' </summary>
    Public Function ApagarDigitaisTodas(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim DadosLeitura As New sDadosLeitura

        Return EnviaComandoPadrao(DadosEquip, "C", PC_CMD_ENVIAR_BIOMETRIA, DadosLeitura, True, PC_ERRO_VAZIO)
    End Function

    ''' <summary>
    ''' Erases fingerprints one by one over a single connection, one "E]id" request per array entry.
    ''' The array must hold at least one id, because the first entry is read before the length is
    ''' checked. The result is the last request's response; a communication error stops the
    ''' remaining deletions.
    ''' </summary>
    Public Function ApagarDigitais(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, ByRef ArrayDigitais() As String) As stuRESPOSTA_OFFLINE
        Dim RespostaOffline As New stuRESPOSTA_OFFLINE
        Dim DadosLeitura As New sDadosLeitura
        Dim contador = 0
        Dim IdDigital As String
        Dim ret As ResultadoConectar

        ret = Conectar(DadosEquip)

        If ret <> ResultadoConectar.OK Then
            RespostaOffline.ErroComunicacao = True
            RespostaOffline.MensagemErro = RetornaMensagemErro(ret)
        Else
            If Not IsConnected Then
                RespostaOffline.ErroComunicacao = True
                RespostaOffline.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.NaoConectado)
            Else
                Dim string_comando As New StringBuilder

                Do

                    '(E]2) Apaga somente a digital com o indice 2

                    string_comando.Length = 0
                    string_comando.Append("E]")

                    ' Anything from the first "-" onward is dropped, so "0012-1" becomes "0012".
                    If ArrayDigitais(contador).Contains("-") Then IdDigital = ArrayDigitais(contador).Substring(0, ArrayDigitais(contador).IndexOf("-"c)) Else IdDigital = ArrayDigitais(contador)

                    ' Leading zeros are removed, so "0012" becomes "12" and the command sent is
                    ' "E]12".
                    IdDigital = TiraZerosEsquerda(IdDigital)

                    string_comando.Append(IdDigital)

                    contador += 1

                    RespostaOffline = EnviaComandoPadrao(DadosEquip, string_comando.ToString, PC_CMD_ENVIAR_BIOMETRIA, DadosLeitura, False, PC_ERRO_VAZIO)

                    If RespostaOffline.ErroComunicacao Then Exit Do

                    ' The counter was already advanced, so this exit happens right after the last
                    ' id has been sent.
                    If contador = ArrayDigitais.Length Then Exit Do

                    ' Se a operação foi cancelada setada por outra thread, devemos então sair s imediatamente
                    If _op_cancelada Then Exit Do
                Loop
            End If
        End If

        ' Called on every path, including a failed connection.
        Desconectar()

        Return RespostaOffline
    End Function

End Class
