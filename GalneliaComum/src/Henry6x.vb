' Drives an access-control terminal over a serial port or a TCP socket using a framed binary
' protocol. Every exchange is built by RetornaComandoHenry6x, written by Envia, read back by
' Recebe into the same byte array, and checked by TestaRetorno before any payload byte from offset
' 8 is used. Public operations follow one pattern: AbrirComunicacao opens the transport named in
' the equipment record, then one or more command/reply pairs run with short pauses, the first
' failure stops the chain, and FecharComunicacao runs at the Fim label. Configuration is stored as
' a pipe-delimited string built by ConfiguracoesParaString and is packed into fixed byte layouts
' for the device. DadosEquipamento and the two transport fields are shared by every operation and
' by the online polling thread, so calls on one instance must not overlap, and the polling thread
' is stopped through parar_online.
Imports System.Threading
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Text
Imports Galnelia.Comum.Equipamentos

Partial Public Class Henry6x
    Implements IEquipamentoOffline

    ''' <summary>
    ''' Session used for every TraduzPalavra message and for GravaErro logging; it is set once in
    ''' the constructor.
    ''' </summary>
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Equipment currently in use; AbrirComunicacao and IniciarPoolingOnline set it, the frame
    ''' builder reads its Codigo, and FecharComunicacao, Envia, Recebe and TemDados read its
    ''' TipoComunicacao to pick the transport.
    ''' </summary>
    Private DadosEquipamento As stuEQUIPAMENTO
    ''' <summary>
    ''' Only one of these two transports is used per connection, chosen by
    ''' DadosEquipamento.TipoComunicacao; AbrirComunicacao creates a new instance on each open.
    ''' </summary>
    Private comSerial As SerialPort
    Private comTcpIp As TcpClient

    ''' <summary>
    ''' RetornaListaDadosOffline hands out this same list object, so callers see later changes, and
    ''' ApagaListaDadosOffline empties the list they hold as well.
    ''' </summary>
    Private lstDADOS_OFF As New List(Of stuDADOSOFFLINE)

    ''' <summary>
    ''' Thread running Pooling; IniciarPoolingOnline starts it and PararPoolingOnline joins it.
    ''' </summary>
    Private thrONLINE As Thread
    ''' <summary>
    ''' Last state reported through MudouEstado, 1 for connected and 0 for not; it starts at 0, so
    ''' the first successful check raises the event.
    ''' </summary>
    Private _conectado As Integer
    ''' <summary>
    ''' Consecutive failed checks counted by TestaMudouEstado; any success resets it to 0.
    ''' </summary>
    Private _cont_conectado As Integer
    ''' <summary>
    ''' Set by PararPoolingOnline; Recebe tests it in each wait and read loop, so a pending read
    ''' ends within about 100 ms and reports "Processo cancelado".
    ''' </summary>
    Private parar_online As Boolean = False

    ''' <summary>
    ''' Command codes go into byte 1 of every frame, and TestaRetorno requires the reply to echo the
    ''' same code. Most receive codes are the matching send code plus &amp;H10: &amp;H81 sends
    ''' configurations and &amp;H91 reads them.
    ''' </summary>
    Private Const CMD_ENVIAR_VELOCIDADE As Byte = &H80
    Private Const CMD_ENVIAR_CONFIGURACOES As Byte = &H81
    Private Const CMD_ENVIAR_DATA_HORA As Byte = &H82
    Private Const CMD_ENVIAR_LISTA_ACESSO As Byte = &H83
    Private Const CMD_ENVIAR_HORARIOS As Byte = &H84
    Private Const CMD_RECUPERAR_BATIDAS As Byte = &H85
    Private Const CMD_ENVIAR_ACIONAMENTOS As Byte = &H86
    Private Const CMD_ENVIAR_MSG_PADRAO As Byte = &H87
    Private Const CMD_ENVIAR_MSG_ESPECIFICA As Byte = &H88
    Private Const CMD_ENVIAR_FUNCOES As Byte = &H89
    Private Const CMD_DSP As Byte = &H8A
    Private Const CMD_ENVIAR_TIPO_CATRACA As Byte = &H8B
    Private Const CMD_ENVIAR_FERIADOS As Byte = &H8C
    Private Const CMD_POOLING_ONLINE As Byte = &H90
    Private Const CMD_RECEBER_CONFIGURACOES As Byte = &H91
    Private Const CMD_RECEBER_DATA_HORA As Byte = &H92
    Private Const CMD_RECEBER_LISTA_ACESSO As Byte = &H93
    Private Const CMD_RECEBER_HORARIOS As Byte = &H94
    Private Const CMD_RECEBER_BATIDAS As Byte = &H95
    Private Const CMD_RECEBER_ACIONAMENTOS As Byte = &H96
    Private Const CMD_RECEBER_MSG_PADRAO As Byte = &H97
    Private Const CMD_RECEBER_MSG_ESPECIFICA As Byte = &H98
    Private Const CMD_RECEBER_FUNCOES As Byte = &H99
    Private Const CMD_RECEBER_TIPO_CATRACA As Byte = &H9B
    Private Const CMD_RECEBER_FERIADOS As Byte = &H9C
    ''' <summary>
    ''' Written into byte 2 of every outgoing frame; the device reports a mismatch through status
    ''' &amp;H02 or &amp;H12.
    ''' </summary>
    Private Const VERSAO_FIRMWARE As Byte = &H65
    ''' <summary>
    ''' Milliseconds. It is the TCP send and receive timeout and also the wait limit in Recebe,
    ''' which polls every 100 ms.
    ''' </summary>
    Private Const TIMEOUT_COMUNICACAO As Integer = 10000

    ''' <summary>
    ''' The byte values of these enums are written straight into the configuration payload and cast
    ''' back from replies, so changing any value changes what the device receives.
    ''' </summary>
    Public Enum EstadoTeclado As Byte
        Desativado = 0
        PerguntaES = 1
        Leitor1 = 2
        Leitor2 = 3
    End Enum

    Public Enum EstadoLeitor As Byte
        Desativado = 0
        EntradaSaida = 1
        Entrada = 2
        Saida = 3
        SaidaEntrada = 4
        Automatico = 5
    End Enum

    Public Enum EstadoRele As Byte
        Desativado = 0
        Sirene = 1
        PortaEletrica = 2
        Outros = 3
    End Enum

    Public Enum TipoControle As Byte
        LivreParaTodos = 0
        LivreParaNaoCadastrados = 1
        BloquearNaoCadastrados = 2
    End Enum

    ''' <summary>
    ''' GravacaoRegistros occupies the low two bits of configuration byte 10, so these values must
    ''' stay within 0 to 3.
    ''' </summary>
    Public Enum ControleRegistros As Byte
        GravarTodos = 0
        GravarBloqueados = 1
        GravarLiberados = 2
        NaoGravarRegistros = 3
    End Enum

    Public Enum TipoCodigoBarras As Byte
        Livre = 0
        Automatico = 1
        PadraoHenry = 2
    End Enum

    Public Enum TipoRevista As Byte
        Desativado = 0
        Porcentagem = 1
        Aleatoria = 2
    End Enum

    ''' <summary>
    ''' These values are sent as the message type byte and cast back on receive. Personalizada (0)
    ''' sends characters 0 to 31, Desativada sends no text, and the other types carry only
    ''' characters 16 to 31.
    ''' </summary>
    Public Enum TipoMensagemPadrao As Byte
        Desativada = 190
        Matricula = 189
        DataHora = 169
        Personalizada = 0
    End Enum

    ''' <summary>
    ''' Sent as the single data byte of CMD_ENVIAR_TIPO_CATRACA and read back from Comando(8) of the
    ''' reply.
    ''' </summary>
    Public Enum TipoCatraca As Byte
        Normal = 0
        LiberadoEntrada = 1
        LiberadoSaida = 2
        LiberadoAmbos = 3
    End Enum

    ''' <summary>
    ''' In-memory form of the equipment configuration. ConfiguracoesParaString stores it as text,
    ''' and EnviaConfiguracoes and RecebeConfiguracoes map it to the 50-byte configuration block
    ''' plus the separate message and turnstile commands.
    ''' </summary>
    Public Structure stuConfig
        Public Online As Boolean
        Public TrabalharOffline As Boolean
        Public ControlarAcessoOff As Boolean
        Public Teclado As EstadoTeclado
        Public Leitor1 As EstadoLeitor
        Public Leitor2 As EstadoLeitor
        Public Rele1 As EstadoRele
        Public Rele2 As EstadoRele
        Public TempoRele1 As Byte
        Public TempoRele2 As Byte
        Public CatracaInvertida As Boolean
        Public ControleAcesso As TipoControle
        Public GravacaoRegistros As ControleRegistros
        Public PadraoCodigoBarras As TipoCodigoBarras
        Public QuantidadeDigitos As Byte
        ''' <summary>
        ''' String of '0' and '1' characters; character i controls bit i of a 24-bit mask in
        ''' configuration bytes 19 to 21.
        ''' </summary>
        Public DigitosSelecionados As String
        Public HabilitarMaster As Boolean
        Public SinalizarMemoria As Boolean
        Public SenhaAcesso As Boolean
        Public Revista As TipoRevista
        Public PercentualRevista As Byte
        ''' <summary>
        ''' Sent as two bytes, low byte first, so any UShort value fits.
        ''' </summary>
        Public SenhaEquipamento As UShort
        Public TipoMsgPadrao As TipoMensagemPadrao
        Public MsgPadrao As String
        Public TipoMsgEntrada As TipoMensagemPadrao
        Public MsgEntrada As String
        Public TempoMsgEntrada As Byte
        Public TipoMsgSaida As TipoMensagemPadrao
        Public MsgSaida As String
        Public TempoMsgSaida As Byte
        Public VeraoInicio As Date
        Public VeraoFim As Date
        Public LiberacaoCatraca As TipoCatraca
        Public PortaTCP As Integer
    End Structure

    ''' <summary>
    ''' Parallel lists: Horarios(i) is a start time written as hours and minutes around a colon, and
    ''' Tolerancias(i) is its length in minutes, capped at 255. AdicionaFaixaHorario keeps both
    ''' lists the same length.
    ''' </summary>
    Private Structure stuFaixaHorario
        Public Horarios As List(Of String)
        Public Tolerancias As List(Of Byte)
    End Structure

    ''' <summary>
    ''' One schedule: seven weekdays plus a holiday set. EnviaListaAcesso writes them in the order
    ''' Domingo, Segunda and so on through Sabado, then Feriado.
    ''' </summary>
    Private Structure stuHorario
        Public Segunda As stuFaixaHorario
        Public Terca As stuFaixaHorario
        Public Quarta As stuFaixaHorario
        Public Quinta As stuFaixaHorario
        Public Sexta As stuFaixaHorario
        Public Sabado As stuFaixaHorario
        Public Domingo As stuFaixaHorario
        Public Feriado As stuFaixaHorario
    End Structure

    ''' <summary>
    ''' Mensagem carries progress text while EnviaListaAcesso runs.
    ''' </summary>
    Public Event Mensagem As IEquipamentoOffline.MensagemEventHandler Implements IEquipamentoOffline.Mensagem
    Public Event RegistroOnline(ByVal Equip As stuEQUIPAMENTO, ByVal Matricula As String, ByVal Saida As Boolean, ByVal Master As Boolean, ByVal Funcao As Byte)
    ''' <summary>
    ''' Raised through DisparaEventoRegistrosOff.
    ''' </summary>
    Public Event ExistemRegistrosOff(ByVal DadosEquip As stuEQUIPAMENTO)
    ''' <summary>
    ''' Raised by TestaMudouEstado only when the reported connection state changes.
    ''' </summary>
    Public Event MudouEstado(ByVal Equip As stuEQUIPAMENTO, ByVal Conectado As Boolean)
    Public Event GirouBraço(ByVal Equip As stuEQUIPAMENTO, ByVal Saida As Boolean)

    Public ReadOnly Property EquipamentoID As Integer
        Get
            ' Reads the equipment last stored by AbrirComunicacao or IniciarPoolingOnline; before
            ' either call it is the structure's default value.
            Return DadosEquipamento.ID
        End Get
    End Property

    ''' <summary>
    ''' No connection is opened here; each operation opens and closes its own.
    ''' </summary>
    Public Sub New(ByVal DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    ' Função que converte o Objeto de Configurações em um string para ser armazenado no banco de dados
    Public Function ConfiguracoesParaString(ByVal configs As stuConfig) As String
        ' Produces 34 fields joined by '|' in a fixed order that is the stored format, so fields
        ' must not be reordered; Online and PortaTCP come last even though they lead the
        ' structure. Booleans become "True"/"False", enums their numeric value and dates
        ' dd/MM/yyyy. Inside the three message texts '|' becomes a space so the field count stays
        ' 34, and null or empty strings become "".
        Return String.Join("|", {
             CStr(configs.TrabalharOffline),
             CStr(configs.ControlarAcessoOff),
             CStr(configs.Teclado),
             CStr(configs.Leitor1),
             CStr(configs.Leitor2),
             CStr(configs.Rele1),
             CStr(configs.Rele2),
             CStr(configs.TempoRele1),
             CStr(configs.TempoRele2),
             CStr(configs.CatracaInvertida),
             CStr(configs.ControleAcesso),
             CStr(configs.GravacaoRegistros),
             CStr(configs.PadraoCodigoBarras),
             CStr(configs.QuantidadeDigitos),
             If(String.IsNullOrEmpty(configs.DigitosSelecionados), "", configs.DigitosSelecionados),
             CStr(configs.HabilitarMaster),
             CStr(configs.SinalizarMemoria),
             CStr(configs.SenhaAcesso),
             CStr(configs.Revista),
             CStr(configs.PercentualRevista),
             CStr(configs.SenhaEquipamento),
             CStr(configs.TipoMsgPadrao),
             If(String.IsNullOrEmpty(configs.MsgPadrao), "", configs.MsgPadrao.Replace("|"c, " "c)),
             CStr(configs.TipoMsgEntrada),
             If(String.IsNullOrEmpty(configs.MsgEntrada), "", configs.MsgEntrada.Replace("|"c, " "c)),
             CStr(configs.TempoMsgEntrada),
             CStr(configs.TipoMsgSaida),
             If(String.IsNullOrEmpty(configs.MsgSaida), "", configs.MsgSaida.Replace("|"c, " "c)),
             CStr(configs.TempoMsgSaida),
             configs.VeraoInicio.ToString("dd/MM/yyyy"),
             configs.VeraoFim.ToString("dd/MM/yyyy"),
             CStr(configs.LiberacaoCatraca),
             CStr(configs.Online),
             CStr(configs.PortaTCP)
        })
    End Function

    ' Envia data e hora do equipamento separadamente
    Public Function EnviaDataHora(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
        ' Opens the connection and sends the current clock with zeroed summer-time dates, because
        ' the private overload receives Nothing for both. The connection is then closed even when
        ' opening failed.
        Dim Resp As New stuRESPOSTA_OFFLINE
        Resp = AbrirComunicacao(DadosEquip)
        If Not Resp.ErroComunicacao Then
            Resp = EnviaDataHora(Nothing, Nothing)
        End If

        FecharComunicacao()
        Return Resp
    End Function

    ' Envia Configurações do equipamento
    Public Function EnviaConfiguracoes(ByVal DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        ' Runs the clock with summer-time dates, then the turnstile release mode (only when
        ' DadosEquip.Catraca), then the default messages, then the 50-byte configuration block,
        ' pausing 500 ms between steps. Each step runs only if the previous one succeeded, and the
        ' returned Resp is the result of the last step that ran.
        Dim Resp As New stuRESPOSTA_OFFLINE
        Resp = AbrirComunicacao(DadosEquip)

        ' When opening fails, control jumps straight to Fim, so whatever was partly opened is
        ' closed and the open error is returned.
        If Resp.ErroComunicacao Then GoTo Fim

        Try
            Dim Comando As Byte()
            Dim retorno As String
            Dim i As Integer
            ' The configuration fields come from the stored string, while Tipo and Catraca are
            ' taken from DadosEquip itself.
            Dim configs As stuConfig = StringParaConfiguracoes(DadosEquip.Config)

            ' One-byte payload used for the turnstile command, later grown to 50 bytes for the
            ' configuration block.
            Dim dados As Byte() = New Byte(0) {}
            Resp = EnviaDataHora(configs.VeraoInicio, configs.VeraoFim)

            If Not Resp.ErroComunicacao And DadosEquip.Catraca Then
                '' Envia liberação do braço da catraca
                Thread.Sleep(500)
                dados(0) = configs.LiberacaoCatraca

                ' Record size 1 and count 1 give the 8 header bytes plus one payload byte, 9 bytes
                ' in all.
                Comando = RetornaComandoHenry6x(CMD_ENVIAR_TIPO_CATRACA, dados, 1, 1)

                Resp = Envia(Comando)
                If Resp.ErroComunicacao Then GoTo Fim
                ' Recebe replaces Comando with the reply, so TestaRetorno checks the device's
                ' answer, not the frame that was sent.
                Resp = Recebe(Comando)
                If Not Resp.ErroComunicacao Then
                    retorno = TestaRetorno(CMD_ENVIAR_TIPO_CATRACA, Comando)
                    If Not String.IsNullOrEmpty(retorno) Then
                        Resp.ErroComunicacao = True
                        Resp.MensagemErro = retorno
                    End If
                End If
            End If

            '' Envia Mensagens Padrão
            If Not Resp.ErroComunicacao Then
                Thread.Sleep(500)
                Resp = EnviaMensagensPadrao(configs)
            End If

            ' Configurações
            If Not Resp.ErroComunicacao Then
                Thread.Sleep(500)
                ' Array.Clear zeroes all 50 bytes, so every byte not set below, including 22 to
                ' 49, goes out as 0.
                Array.Resize(dados, 50)
                Array.Clear(dados, 0, dados.Length)

                If configs.Online Then
                    dados(0) = 1
                Else
                    dados(0) = 0
                End If

                ' These offsets must match RecebeConfiguracoes, which reads each field at the same
                ' index plus the 8-byte header; dados(2) comes back as Comando(10).
                dados(1) = (DadosEquip.Tipo)
                dados(2) = configs.Teclado
                dados(3) = configs.Rele1
                dados(4) = configs.Rele2
                dados(5) = 0
                dados(6) = configs.Leitor1
                dados(7) = configs.Leitor2
                dados(8) = 0
                dados(9) = configs.ControleAcesso
                ' GravacaoRegistros fills the low two bits and the flags take &H4 to &H80.
                ' GravarBloqueados with master and offline enabled gives 1 Or &H4 Or &H8 = &HD.
                dados(10) = configs.GravacaoRegistros
                If configs.HabilitarMaster Then dados(10) = dados(10) Or &H4
                If configs.TrabalharOffline Then dados(10) = dados(10) Or &H8
                If configs.SinalizarMemoria Then dados(10) = dados(10) Or &H10
                If configs.SenhaAcesso Then dados(10) = dados(10) Or &H20
                If DadosEquip.Catraca Then dados(10) = dados(10) Or &H40
                If configs.CatracaInvertida Then dados(10) = dados(10) Or &H80
                dados(11) = 1
                dados(12) = 0
                ' Barcode mode uses two bits: &H10 clear means PadraoHenry, &H10 alone means
                ' Livre, and &H10 with &H20 means Automatico. RecebeConfiguracoes decodes the same
                ' bits.
                If configs.PadraoCodigoBarras <> TipoCodigoBarras.PadraoHenry Then dados(12) = dados(12) Or &H10
                If configs.PadraoCodigoBarras = TipoCodigoBarras.Automatico Then dados(12) = dados(12) Or &H20
                If configs.ControlarAcessoOff Then dados(12) = dados(12) Or &H80
                ' Digit-count byte: fixed at 14 for PadraoHenry, 20 for Automatico, otherwise the
                ' configured QuantidadeDigitos.
                Select Case configs.PadraoCodigoBarras
                    Case TipoCodigoBarras.PadraoHenry
                        dados(13) = 14
                    Case TipoCodigoBarras.Automatico
                        dados(13) = 20
                    Case Else
                        dados(13) = configs.QuantidadeDigitos
                End Select
                ' A relay time is sent only when the relay is in Outros mode; any other mode sends
                ' 0.
                If configs.Rele1 = EstadoRele.Outros Then dados(14) = configs.TempoRele1 Else dados(14) = 0
                If configs.Rele2 = EstadoRele.Outros Then dados(15) = configs.TempoRele2 Else dados(15) = 0
                ' Revista byte: 0 when off, the percentage itself, or 200 for Aleatoria.
                ' RecebeConfiguracoes maps 0 and 200 back the same way and treats any other value
                ' as a percentage.
                Select Case configs.Revista
                    Case TipoRevista.Desativado
                        dados(16) = 0
                    Case TipoRevista.Porcentagem
                        dados(16) = configs.PercentualRevista
                    Case TipoRevista.Aleatoria
                        dados(16) = 200
                End Select
                ' Password low byte then high byte: 1234 gives 210 and 4, and on receive 210 + 4 *
                ' 256 = 1234.
                dados(17) = (configs.SenhaEquipamento Mod 256)
                dados(18) = configs.SenhaEquipamento \ 256

                Dim y As Integer = 0
                Dim X As Integer

                ' Builds the selected-digit mask: character i equal to '1' sets bit i, and any
                ' other character leaves it clear. "101" gives 1 + 4 = 5 in byte 19 and zero in
                ' bytes 20 and 21.
                If Not String.IsNullOrEmpty(configs.DigitosSelecionados) Then

                    For i = 0 To configs.DigitosSelecionados.Length - 1

                        If configs.DigitosSelecionados.Chars(i) = "1"c Then
                            y = y Or CInt(2 ^ i)
                        End If
                    Next

                End If

                ' The mask is split low byte first over bytes 19 to 21, covering 24 digit
                ' positions.
                dados(19) = (y Mod 256)
                dados(20) = (y \ 256) Mod 256
                dados(21) = (y \ 65536)

                For X = 22 To 36
                    dados(X) = 0
                Next

                For X = 37 To 49
                    dados(X) = 0
                Next

                ' Configuration frame with record size 50 and count 1, 58 bytes in total.
                Comando = RetornaComandoHenry6x(CMD_ENVIAR_CONFIGURACOES, dados, 50, 1)

                Resp = Envia(Comando)
                If Resp.ErroComunicacao Then GoTo Fim
                Resp = Recebe(Comando)

                If Not Resp.ErroComunicacao Then
                    retorno = TestaRetorno(CMD_ENVIAR_CONFIGURACOES, Comando)
                    If Not String.IsNullOrEmpty(retorno) Then
                        Resp.ErroComunicacao = True
                        Resp.MensagemErro = retorno
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any exception is logged and turned into one generic translated error; control then
            ' falls through to Fim, which closes the transport.
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível enviar configurações ao equipamento", False, False)
        End Try

' Every path ends here, including early GoTo exits from inside the Try, so the transport is closed
' before returning.
Fim:
        FecharComunicacao()

        Return Resp
    End Function

    ' Recebe Configurações do equipamento
    Public Function RecebeConfiguracoes(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        ' Mirrors EnviaConfiguracoes. It starts from the stored configuration and overwrites what
        ' the device reports: summer-time dates via RecebeDataHora, turnstile mode, default
        ' messages and the configuration block. Only when every step succeeded is the result
        ' written back into DadosEquip.Config through ByRef. Fields the device does not report,
        ' such as PortaTCP, keep their stored values.
        Dim Comando As Byte()
        Dim configs As stuConfig = StringParaConfiguracoes(DadosEquip.Config)
        Dim Resp As New stuRESPOSTA_OFFLINE
        Dim retorno As String
        Dim i As Integer
        Dim j As Integer

        Resp = AbrirComunicacao(DadosEquip)
        If Resp.ErroComunicacao Then GoTo Fim

        Try
            Resp = RecebeDataHora(Nothing, configs.VeraoInicio, configs.VeraoFim, 0)
            ' DadosEquipamento is the copy AbrirComunicacao just stored, so this tests the same
            ' Catraca flag as DadosEquip.
            If Not Resp.ErroComunicacao And DadosEquipamento.Catraca Then
                '' Recebe liberação do braço da catraca
                Thread.Sleep(500)
                ' Request frames carry no data, so RetornaComandoHenry6x writes count 0 even
                ' though a record size is given, and the request is 8 bytes long.
                Comando = RetornaComandoHenry6x(CMD_RECEBER_TIPO_CATRACA, Nothing, 1, 0)

                Resp = Envia(Comando)
                If Resp.ErroComunicacao Then GoTo Fim
                Resp = Recebe(Comando)

                If Not Resp.ErroComunicacao Then
                    retorno = TestaRetorno(CMD_RECEBER_TIPO_CATRACA, Comando)
                    If Not String.IsNullOrEmpty(retorno) Then
                        Resp.ErroComunicacao = True
                        Resp.MensagemErro = retorno
                    Else
                        ' After Recebe, Comando holds the reply, whose payload starts at index 8,
                        ' so the single mode byte is Comando(8).
                        configs.LiberacaoCatraca = Comando(8)
                    End If
                End If
            End If

            '' Recebe Mensagens Padrão
            If Not Resp.ErroComunicacao Then
                Thread.Sleep(500)
                Resp = RecebeMensagensPadrao(configs)
            End If

            If Not Resp.ErroComunicacao Then
                '' Recebe Configurações
                Thread.Sleep(500)
                Comando = RetornaComandoHenry6x(CMD_RECEBER_CONFIGURACOES, Nothing, 50, 0)

                Resp = Envia(Comando)
                If Resp.ErroComunicacao Then GoTo Fim
                Resp = Recebe(Comando)

                If Not Resp.ErroComunicacao Then
                    retorno = TestaRetorno(CMD_RECEBER_CONFIGURACOES, Comando)
                    If Not String.IsNullOrEmpty(retorno) Then
                        Resp.ErroComunicacao = True
                        Resp.MensagemErro = retorno
                    Else
                        ' Each offset is the payload index plus 8. Comando(18) is byte 10
                        ' (recording mode and flags), Comando(20) is byte 12 (barcode flags) and
                        ' Comando(25) and Comando(26) hold the password.
                        configs.Online = (Comando(8) = 1)
                        configs.Teclado = Comando(10)
                        configs.Rele1 = Comando(11)
                        configs.Rele2 = Comando(12)
                        configs.Leitor1 = Comando(14)
                        configs.Leitor2 = Comando(15)
                        configs.ControleAcesso = Comando(17)
                        ' Only the low two bits form the recording mode; the &H40 bit that
                        ' EnviaConfiguracoes sets from Catraca is not read back into stuConfig.
                        configs.GravacaoRegistros = (Comando(18) And &H3)
                        configs.HabilitarMaster = Not (Comando(18) And &H4) = 0
                        configs.TrabalharOffline = Not (Comando(18) And &H8) = 0
                        configs.SinalizarMemoria = Not (Comando(18) And &H10) = 0
                        configs.SenhaAcesso = Not (Comando(18) And &H20) = 0
                        configs.CatracaInvertida = Not (Comando(18) And &H80) = 0
                        ' Starts at Livre and lets the two barcode bits override it: &H10 clear
                        ' gives PadraoHenry, and &H20 set gives Automatico.
                        configs.PadraoCodigoBarras = TipoCodigoBarras.Livre
                        If (Comando(20) And &H10) = 0 Then configs.PadraoCodigoBarras = TipoCodigoBarras.PadraoHenry
                        If Not (Comando(20) And &H20) = 0 Then configs.PadraoCodigoBarras = TipoCodigoBarras.Automatico
                        configs.ControlarAcessoOff = Not (Comando(20) And &H80) = 0
                        configs.QuantidadeDigitos = Comando(21)
                        configs.TempoRele1 = Comando(22)
                        configs.TempoRele2 = Comando(23)
                        If Comando(24) = 0 Then
                            configs.Revista = TipoRevista.Desativado
                        ElseIf Comando(24) = 200 Then
                            configs.Revista = TipoRevista.Aleatoria
                        Else
                            configs.Revista = TipoRevista.Porcentagem
                            configs.PercentualRevista = Comando(24)
                        End If
                        ' Little-endian password: bytes 210 and 4 give 210 + 4 * 256 = 1234.
                        configs.SenhaEquipamento = Comando(25) + Comando(26) * 256
                        ' Rebuilds the digit mask as exactly 24 characters: bit j of byte 27 + i
                        ' becomes character 8 * i + j. A value of 5 in byte 27 gives "10100000"
                        ' followed by 16 zeros.
                        configs.DigitosSelecionados = String.Empty
                        For i = 0 To 2
                            For j = 0 To 7
                                If Not (Comando(27 + i) And CByte(2 ^ j)) = 0 Then
                                    configs.DigitosSelecionados &= "1"
                                Else
                                    configs.DigitosSelecionados &= "0"
                                End If
                            Next
                        Next
                    End If
                End If
            End If

            If Not Resp.ErroComunicacao Then
                ' Only a fully successful read replaces the stored string; on any error
                ' DadosEquip.Config is left as it was.
                DadosEquip.Config = ConfiguracoesParaString(configs)
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível receber configurações do equipamento", False, False)
        End Try

Fim:
        FecharComunicacao()

        Return Resp
    End Function

    ' Apaga todos os registros que estão na lista de dados offline
    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        lstDADOS_OFF.Clear()
    End Sub

    ' Retorna a lista todos os registros que estão na lista de dados offline
    Public Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
        Return lstDADOS_OFF
    End Function

    ' Recebe quantidade de registros offline
    Public Function RecebeQuantidadeRegistros(ByVal DadosEquip As stuEQUIPAMENTO, ByRef Quantidade As UShort) As stuRESPOSTA_OFFLINE
        ' Opens a connection only for RecebeDataHora, passing Nothing for its other arguments and
        ' Quantidade as the last one. The connection is closed at Fim whatever the outcome.
        Dim Resp As New stuRESPOSTA_OFFLINE

        Resp = AbrirComunicacao(DadosEquip)

        If Resp.ErroComunicacao Then GoTo Fim

        Resp = RecebeDataHora(Nothing, Nothing, Nothing, Quantidade)

        ' Fecha a conexão com o equipamento
Fim:
        FecharComunicacao()

        Return Resp
    End Function

    ' Recupera os registros offline que estão no equipamento
    Public Function RecuperaRegistros(ByVal DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        ' Sends CMD_RECUPERAR_BATIDAS with no data, an 8-byte frame. With Codigo 1 it is FE 85 65
        ' 00 00 00 00 1E, where the last byte is the XOR of the first seven. The result reports
        ' whether TestaRetorno accepted the reply.
        Dim Resp As New stuRESPOSTA_OFFLINE

        Resp = AbrirComunicacao(DadosEquip)

        If Resp.ErroComunicacao Then GoTo Fim

        Try
            Dim Comando As Byte()
            Dim retorno As String
            Comando = RetornaComandoHenry6x(CMD_RECUPERAR_BATIDAS, Nothing, 0, 0)

            Resp = Envia(Comando)
            If Resp.ErroComunicacao Then GoTo Fim
            Resp = Recebe(Comando)

            If Not Resp.ErroComunicacao Then
                retorno = TestaRetorno(CMD_RECUPERAR_BATIDAS, Comando)
                If Not String.IsNullOrEmpty(retorno) Then
                    Resp.ErroComunicacao = True
                    Resp.MensagemErro = retorno
                End If
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível recuperar registros offline", False, False)
        End Try

        ' Fecha a conexão com o equipamento
Fim:
        FecharComunicacao()

        Return Resp
    End Function

    ' Envia a lista de acesso do equipamento
    Public Function EnviaListaAcesso(ByVal DadosEquip As stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean, Optional ByVal SomenteMasters As Boolean = False) As stuRESPOSTA_OFFLINE

        ' Builds two payloads from the database and sends them in order: the person list, one
        ' record per person holding a packed BCD identifier and a status byte, and then the
        ' schedule table. Exceeding a limit returns before anything is sent, and a failed person
        ' send skips the schedules.
        Dim Resp As New stuRESPOSTA_OFFLINE

        Dim bytes_pis As Integer

        Dim Comando As Byte()
        Dim horarios As New List(Of Byte)
        Dim PISs As New List(Of Byte)
        Dim i As Integer

        Dim tblHORARIOS_ITENS As DataTable
        Dim tblNIVEIS_ITENS As DataTable
        Dim tblPESSOAS As DataTable
        Dim lines As StringBuilder = New StringBuilder()

        Dim qtd_pis As UShort = 0
        Dim retorno As String
        Dim dadorelogio As stuHorario
        Dim nivel As Integer

        ' Converte string com configurações para objeto de configurações
        Dim configs_equip As stuConfig = StringParaConfiguracoes(DadosEquip.Config)

        Dim MontaSQL As New Consultas(minhaSESSAO)

        Resp = AbrirComunicacao(DadosEquip)

        If Resp.ErroComunicacao Then GoTo Fim

        Try

            ' Identifier width in bytes is 3 for PadraoHenry and otherwise half the digit count
            ' rounded up. 11 digits give Math.Ceiling(5.5) = 6 bytes, which hold 12 BCD digits.
            If configs_equip.PadraoCodigoBarras = TipoCodigoBarras.PadraoHenry Then
                bytes_pis = 3
            Else
                bytes_pis = CInt(Math.Ceiling(configs_equip.QuantidadeDigitos / 2))
            End If

            Dim DigitosPIS As Integer = bytes_pis * 2

            ' SELECT tabela de niveis
            tblNIVEIS_ITENS = MontaSQL.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " & DadosEquip.ID.ToString, 0, False)


            ' The session's system type decides which schedule ids are sent: ids above 2 for these
            ' four types, every id except 1 otherwise. Schedule id 1 is treated below as free
            ' access and is never sent as a table.
            If minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineClubeNet Or minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Or
              minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineAcademiaNet Or minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
                tblHORARIOS_ITENS = MontaSQL.RetornaTabela("select id from horarios where id > 2 order by id", 0, False)
            Else
                tblHORARIOS_ITENS = MontaSQL.RetornaTabela("select id from horarios where id <> 1 order by id", 0, False)
            End If

            ' Persons need an identifier and an estado other than 3, and the optional arguments
            ' add the sem_digital, estado <> 1 and master conditions. Ordering casts the
            ' identifier to BIGINT, so "9" sorts before "10".
            lines.Append($"SELECT id, n_identificador, estado, horario_id, sem_digital, master FROM pessoas")
            lines.Append($" WHERE n_identificador IS NOT NULL")
            lines.Append(" AND estado <> 3")

            If SomenteSemDigital Then
                lines.Append($" AND sem_digital = {MontaSQL.BooleanSQL(True)}")
            End If

            If IgnorarBloqueados Then
                lines.Append(" AND estado <> 1")
            End If

            If SomenteMasters Then
                lines.Append($" AND master = {MontaSQL.BooleanSQL(True)}")
            End If

            lines.Append($" ORDER BY CAST(n_identificador AS BIGINT)")

            tblPESSOAS = MontaSQL.RetornaTabela(lines.ToString, 0, False)

            Dim MaxHorariosLista As Byte

            ' Equipment Tipo 0 holds 20 schedules and any other type 50. The schedule payload is
            ' always padded to exactly this many records.
            If DadosEquip.Tipo = 0 Then
                MaxHorariosLista = 20
            Else
                MaxHorariosLista = 50
            End If

            ' *** verifica limite de horários do equipamento
            If tblHORARIOS_ITENS.Rows.Count > MaxHorariosLista Then

                Resp.ErroComunicacao = True
                Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Número de horários maior do que o permitido", False, False) & ". " & minhaSESSAO.TraduzPalavra("Atual", False, False) & " " & tblHORARIOS_ITENS.Rows.Count.ToString & ". " & minhaSESSAO.TraduzPalavra("Permitido", False, False) & " " & MaxHorariosLista.ToString & "."

                GoTo Fim
            End If

            ' Tabela de horarios
            ' a tabela de Horarios do relógio tem tamanho fixo
            ' esta tabela deve ter tamanho variavel
            For i = 0 To tblHORARIOS_ITENS.Rows.Count - 1

                If i >= MaxHorariosLista Then Exit For

                ' Each schedule record starts with its position in tblHORARIOS_ITENS (0, 1, 2 and
                ' so on), not its database id. Persons refer to schedules by that same position
                ' below.
                horarios.Add(CByte(i))

                ' Fresh lists for every day keep ranges from one schedule out of the next, and the
                ' lists must exist before AdicionaFaixaHorario adds to them.
                dadorelogio = New stuHorario
                dadorelogio.Domingo.Horarios = New List(Of String)
                dadorelogio.Domingo.Tolerancias = New List(Of Byte)
                dadorelogio.Segunda.Horarios = New List(Of String)
                dadorelogio.Segunda.Tolerancias = New List(Of Byte)
                dadorelogio.Terca.Horarios = New List(Of String)
                dadorelogio.Terca.Tolerancias = New List(Of Byte)
                dadorelogio.Quarta.Horarios = New List(Of String)
                dadorelogio.Quarta.Tolerancias = New List(Of Byte)
                dadorelogio.Quinta.Horarios = New List(Of String)
                dadorelogio.Quinta.Tolerancias = New List(Of Byte)
                dadorelogio.Sexta.Horarios = New List(Of String)
                dadorelogio.Sexta.Tolerancias = New List(Of Byte)
                dadorelogio.Sabado.Horarios = New List(Of String)
                dadorelogio.Sabado.Tolerancias = New List(Of Byte)
                dadorelogio.Feriado.Horarios = New List(Of String)
                dadorelogio.Feriado.Tolerancias = New List(Of Byte)

                ' Each horarios_itens row is a start/end pair with day flags. Rows with a null
                ' start or end are skipped, and a row flagged for several days adds the same range
                ' to each of them.
                Using tabela = MontaSQL.RetornaTabela($"select inicio, fim, dom, seg, ter, qua, qui, sex, sab, fer from horarios_itens where horario_id = {tblHORARIOS_ITENS.Rows(i).Item("id").ToString}", 0, False)
                    For Each rowEncotrado As DataRow In tabela.Rows
                        If Not rowEncotrado.Item("inicio") Is System.DBNull.Value And Not rowEncotrado.Item("fim") Is System.DBNull.Value Then

                            If CBool(rowEncotrado.Item("dom")) Then AdicionaFaixaHorario(rowEncotrado.Item("inicio").ToString, rowEncotrado.Item("fim").ToString, dadorelogio.Domingo)
                            If CBool(rowEncotrado.Item("seg")) Then AdicionaFaixaHorario(rowEncotrado.Item("inicio").ToString, rowEncotrado.Item("fim").ToString, dadorelogio.Segunda)
                            If CBool(rowEncotrado.Item("ter")) Then AdicionaFaixaHorario(rowEncotrado.Item("inicio").ToString, rowEncotrado.Item("fim").ToString, dadorelogio.Terca)
                            If CBool(rowEncotrado.Item("qua")) Then AdicionaFaixaHorario(rowEncotrado.Item("inicio").ToString, rowEncotrado.Item("fim").ToString, dadorelogio.Quarta)
                            If CBool(rowEncotrado.Item("qui")) Then AdicionaFaixaHorario(rowEncotrado.Item("inicio").ToString, rowEncotrado.Item("fim").ToString, dadorelogio.Quinta)
                            If CBool(rowEncotrado.Item("sex")) Then AdicionaFaixaHorario(rowEncotrado.Item("inicio").ToString, rowEncotrado.Item("fim").ToString, dadorelogio.Sexta)
                            If CBool(rowEncotrado.Item("sab")) Then AdicionaFaixaHorario(rowEncotrado.Item("inicio").ToString, rowEncotrado.Item("fim").ToString, dadorelogio.Sabado)
                            If CBool(rowEncotrado.Item("fer")) Then AdicionaFaixaHorario(rowEncotrado.Item("inicio").ToString, rowEncotrado.Item("fim").ToString, dadorelogio.Feriado)
                        End If
                    Next
                End Using

                ' Eight days of 18 bytes follow the index byte, so a record is 1 + 8 * 18 = 145
                ' bytes, the record size used for CMD_ENVIAR_HORARIOS.
                InsereBytesFaixaHorario(horarios, dadorelogio.Domingo)
                InsereBytesFaixaHorario(horarios, dadorelogio.Segunda)
                InsereBytesFaixaHorario(horarios, dadorelogio.Terca)
                InsereBytesFaixaHorario(horarios, dadorelogio.Quarta)
                InsereBytesFaixaHorario(horarios, dadorelogio.Quinta)
                InsereBytesFaixaHorario(horarios, dadorelogio.Sexta)
                InsereBytesFaixaHorario(horarios, dadorelogio.Sabado)
                InsereBytesFaixaHorario(horarios, dadorelogio.Feriado)
            Next

            ' completa intervalos de horários até o máximo reservado no relógio
            For i = tblHORARIOS_ITENS.Rows.Count To (MaxHorariosLista - 1)
                ' Pads with empty schedules up to MaxHorariosLista. With 3 schedules on a Tipo 0
                ' device, records 3 to 19 are added with filler bytes only, giving 20 * 145 = 2900
                ' bytes.
                horarios.Add(CByte(i))
                InsereBytesFaixaHorario(horarios, New stuFaixaHorario)
                InsereBytesFaixaHorario(horarios, New stuFaixaHorario)
                InsereBytesFaixaHorario(horarios, New stuFaixaHorario)
                InsereBytesFaixaHorario(horarios, New stuFaixaHorario)
                InsereBytesFaixaHorario(horarios, New stuFaixaHorario)
                InsereBytesFaixaHorario(horarios, New stuFaixaHorario)
                InsereBytesFaixaHorario(horarios, New stuFaixaHorario)
                InsereBytesFaixaHorario(horarios, New stuFaixaHorario)
            Next

            ' *** Envio de P.I.S's
            For Each rowPESSOAS As DataRow In tblPESSOAS.Rows
                ' Left-pads the identifier to the BCD width and, if it is still longer, keeps its
                ' rightmost DigitosPIS characters. With width 6, "42" becomes "000042" and
                ' "1234567" becomes "234567".
                Dim RowTXT As String = rowPESSOAS.Item("n_identificador").ToString.PadLeft(DigitosPIS, "0"c)
                Dim Estado As TipoEstadoPessoa
                Dim horario_id As Integer
                Dim DigitoCodigoBarras As Byte

                If Len(RowTXT) > DigitosPIS Then
                    RowTXT = Mid(RowTXT, RowTXT.Length - DigitosPIS + 1)
                End If

                ' A person with estado 0 on schedule 1 takes access from the level linked to this
                ' equipment. No level rows means Bloqueado, a level on schedule 1 means Livre, and
                ' otherwise the level's schedule id is used when it is among those being sent. Any
                ' other person keeps their own estado and horario_id.
                If CByte(rowPESSOAS.Item("estado")) = 0 And CInt(rowPESSOAS.Item("horario_id")) = 1 Then

                    nivel = RetornaNivelIDPorPessoaEquipamento(CInt(rowPESSOAS.Item("id")), DadosEquip.ID, minhaSESSAO)

                    ' RowFilter on the table's DefaultView narrows tblNIVEIS_ITENS to this level,
                    ' and only the first matching row is consulted.
                    tblNIVEIS_ITENS.DefaultView.RowFilter = "nivel_id = " & nivel.ToString

                    If tblNIVEIS_ITENS.DefaultView.Count = 0 Then
                        Estado = TipoEstadoPessoa.Bloqueado
                    Else
                        If CInt(tblNIVEIS_ITENS.DefaultView(0).Item("horario_id")) = 1 Then
                            Estado = TipoEstadoPessoa.Livre
                        Else
                            Estado = CType(rowPESSOAS.Item("estado"), TipoEstadoPessoa)
                            For Each VirtualHorario As DataRow In tblHORARIOS_ITENS.Rows
                                If CInt(tblNIVEIS_ITENS.DefaultView(0).Item("horario_id")) = CInt(VirtualHorario.Item("id")) Then
                                    horario_id = CInt(VirtualHorario.Item("id"))
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Else
                    Estado = CType(rowPESSOAS.Item("estado"), TipoEstadoPessoa)
                    horario_id = CInt(rowPESSOAS.Item("horario_id"))
                End If

                ' With IgnorarBloqueados, persons whose resulting state is Bloqueado are left out
                ' of both the list and the count.
                If Not IgnorarBloqueados Or Not Estado = TipoEstadoPessoa.Bloqueado Then
                    ' Packs two decimal digits per byte, high nibble first, so "234567" becomes
                    ' &H23, &H45, &H67. The loop advances two characters per pass because i is
                    ' also incremented inside the body. A non-digit character makes CByte throw,
                    ' which ends the whole send through the Catch.
                    For i = 0 To RowTXT.Length - 1
                        DigitoCodigoBarras = CByte(RowTXT(i).ToString)
                        DigitoCodigoBarras *= 16
                        DigitoCodigoBarras = DigitoCodigoBarras Or CByte(RowTXT(i + 1).ToString)
                        PISs.Add(DigitoCodigoBarras)

                        ' pula segundo digito hex do PIS
                        i += 1
                    Next

                    '' Verifica se é bloqueada
                    Select Case CByte(Estado)
                        ' Status byte: estado 2 sends &H3E, estado 0 sends the schedule's position
                        ' in tblHORARIOS_ITENS, and any other estado sends &H3F.
                        Case 2
                            DigitoCodigoBarras = &H3E
                        Case 0
                            For i = 0 To tblHORARIOS_ITENS.Rows.Count - 1
                                If horario_id = CInt(tblHORARIOS_ITENS.Rows(i).Item("id")) Then
                                    DigitoCodigoBarras = CByte(i)
                                    Exit For
                                End If
                            Next
                        Case Else
                            DigitoCodigoBarras = &H3F
                    End Select

                    ' &H80 marks persons flagged sem_digital. Schedule positions stay at most 49
                    ' (&H31), below &H3E, so the low bits never reach that flag.
                    If CBool(rowPESSOAS.Item("sem_digital")) Then
                        DigitoCodigoBarras = DigitoCodigoBarras Or &H80
                    End If

                    PISs.Add(DigitoCodigoBarras)

                    ' Counts only persons actually written; this becomes the record count in the
                    ' frame header.
                    qtd_pis += 1US
                End If

            Next

            tblNIVEIS_ITENS.Dispose()
            tblHORARIOS_ITENS.Dispose()
            tblPESSOAS.Dispose()

            ' The limit is on payload bytes, not persons. With PadraoHenry each record is 4 bytes,
            ' so at most 2250 persons pass.
            If PISs.Count > 9000 Then
                Resp.ErroComunicacao = True
                Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Quantidade de pessoas maior do que o suportado", False, False)

                GoTo Fim
            End If

            ' Record size is the identifier bytes plus the status byte, and the header's count
            ' times size equals the payload length.
            Comando = RetornaComandoHenry6x(CMD_ENVIAR_LISTA_ACESSO, PISs.ToArray, bytes_pis + 1, qtd_pis)

            RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando pessoas...", False, False))

            Resp = Envia(Comando)

            If Resp.ErroComunicacao Then GoTo Fim

            Resp = Recebe(Comando)

            If Not Resp.ErroComunicacao Then
                retorno = TestaRetorno(CMD_ENVIAR_LISTA_ACESSO, Comando)
                If Not String.IsNullOrEmpty(retorno) Then
                    Resp.ErroComunicacao = True
                    Resp.MensagemErro = retorno
                Else
                    RaiseEvent Mensagem(qtd_pis.ToString & " " & minhaSESSAO.TraduzPalavra("pessoa(s) enviadas", False, False).ToLower)
                End If
            End If


            ' *** Salva índice dos Horários
            If Not Resp.ErroComunicacao Then
                ' Schedules are sent only after the device accepted the person list, after a 500
                ' ms pause.
                Thread.Sleep(500)

                ' The header count is MaxHorariosLista because the table was padded to exactly
                ' that many 145-byte records.
                Comando = RetornaComandoHenry6x(CMD_ENVIAR_HORARIOS, horarios.ToArray, 145, MaxHorariosLista)

                RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Enviando horários...", False, False))

                Resp = Envia(Comando)

                If Resp.ErroComunicacao Then GoTo Fim
                Resp = Recebe(Comando)
                If Not Resp.ErroComunicacao Then
                    retorno = TestaRetorno(CMD_ENVIAR_HORARIOS, Comando)
                    If Not String.IsNullOrEmpty(retorno) Then
                        Resp.ErroComunicacao = True
                        Resp.MensagemErro = retorno
                    Else
                        RaiseEvent Mensagem(minhaSESSAO.TraduzPalavra("Horários enviados", False, False))
                    End If
                End If

            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível enviar lista de acesso", False, False)
        End Try

Fim:
        ' Fecha a conexão com o equipamento
        FecharComunicacao()

        Return Resp
    End Function

    ' Envia mensagens específicas para o equipamento
    Public Function EnviaMensagensEspecificas(ByVal DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        ' Sends up to 30 per-person messages in one frame of 56-byte (&H38) records. Each record
        ' holds 32 text bytes, a type byte, day, month and two-digit year, then a 20-byte
        ' identifier area with the BCD identifier followed by zeros.
        Dim Resp As New stuRESPOSTA_OFFLINE
        Dim configs As stuConfig = StringParaConfiguracoes(DadosEquip.Config)
        Dim Lista As New List(Of Byte)
        Dim Qtd As UShort = 0

        Dim MontaSQL As New Consultas(minhaSESSAO)
        Dim lines As StringBuilder = New StringBuilder()

        ' Abre a comunicação com o relógio
        Resp = AbrirComunicacao(DadosEquip)
        If Resp.ErroComunicacao Then GoTo Fim

        Try

            ' The equipamentos column is matched as ";id;" inside a semicolon-delimited list, so
            ' ID 4 matches ";4;" but not ";14;". A null column applies the message to every
            ' equipment.
            lines.Append("select p.n_identificador, m.data, m.mensagem from mensagens m ")
            lines.Append("inner join pessoas p on m.pessoa_id = p.id ")
            lines.Append("where p.n_identificador is not null ")
            lines.Append("and p.estado <> ")
            lines.Append("3")
            lines.Append(" and (m.equipamentos like '%;")
            lines.Append(DadosEquip.ID.ToString)
            lines.Append(";%' or m.equipamentos is null)")

            Dim tblMensagens As DataTable = MontaSQL.RetornaTabela(lines.ToString, 0, False)

            ' More than 30 rows aborts before anything is sent, and the message reports the
            ' current count against the limit.
            If tblMensagens.Rows.Count > 30 Then
                ' *** verifica limite de mensagens específicas 
                Resp.ErroComunicacao = True
                Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Número de mensagens específicas maior do que o permitido", False, False) & ". " & minhaSESSAO.TraduzPalavra("Atual", False, False) & " " & tblMensagens.Rows.Count.ToString & ". " & minhaSESSAO.TraduzPalavra("Permitido", False, False) & " 30."

                GoTo Fim
            End If

            Dim bytes_pis As Integer
            Dim digito As Byte

            If configs.PadraoCodigoBarras = TipoCodigoBarras.PadraoHenry Then
                bytes_pis = 3
            Else
                bytes_pis = CInt(Math.Ceiling(configs.QuantidadeDigitos / 2))
            End If

            Dim DigitosPIS As Integer = bytes_pis * 2
            Dim Comando As Byte()

            For Each rowMensagem As DataRow In tblMensagens.Rows
                Dim RowTXT As String = rowMensagem.Item("n_identificador").ToString
                Dim Data As Date
                Dim mensagem As String
                Dim i As Integer

                Data = If(rowMensagem.Item("data") Is DBNull.Value, Nothing, CDate(rowMensagem.Item("data")))
                mensagem = If(rowMensagem.Item("mensagem") Is DBNull.Value, String.Empty, rowMensagem.Item("mensagem").ToString)
                ' Pads the text to 32 characters before Tira_Acentos; longer texts are cut because
                ' only characters 0 to 31 are copied.
                mensagem = Tira_Acentos(mensagem.PadRight(32))

                ' Mensagem
                For i = 0 To 31
                    Lista.Add(Asc(mensagem.Chars(i)))
                Next

                ' Tipo do dado (3 = texto + data / 5 = texto)
                Lista.Add(5)

                ' Data
                If Not Data = Nothing Then
                    ' A null data column gives Nothing (Date.MinValue), which sends 0, 0, 0;
                    ' otherwise the year is reduced to two digits with Mod 100.
                    Lista.Add(Data.Day)
                    Lista.Add(Data.Month)
                    Lista.Add(CByte(Data.Year Mod 100))
                Else
                    Lista.Add(0)
                    Lista.Add(0)
                    Lista.Add(0)
                End If

                ' *** PIS
                RowTXT = RowTXT.PadLeft(DigitosPIS, "0"c)

                If Len(RowTXT) > DigitosPIS Then
                    RowTXT = Mid(RowTXT, RowTXT.Length - DigitosPIS + 1)
                End If

                ' Same packed BCD as EnviaListaAcesso: two digits per byte, high nibble first.
                For i = 0 To RowTXT.Length - 1
                    digito = CByte(RowTXT.Chars(i).ToString)
                    digito *= 16
                    digito = digito Or CByte(RowTXT.Chars(i + 1).ToString)
                    Lista.Add(digito)

                    ' pula segundo digito hex do PIS
                    i += 1
                Next

                ' Pads the identifier area to 20 bytes. With 3 identifier bytes this adds 17
                ' zeros, keeping every record at 32 + 1 + 3 + 20 = 56 bytes.
                For i = bytes_pis + 1 To 20
                    Lista.Add(0)
                Next

                Qtd += 1US
            Next

            '' Envia as mensagens 
            Comando = RetornaComandoHenry6x(CMD_ENVIAR_MSG_ESPECIFICA, Lista.ToArray, &H38S, Qtd)
            ' With no matching messages the frame still goes out, with count 0 and only the 8-byte
            ' header.
            Resp = Envia(Comando)
            If Resp.ErroComunicacao Then GoTo Fim
            Resp = Recebe(Comando)
            If Not Resp.ErroComunicacao Then
                Dim retorno As String = TestaRetorno(CMD_ENVIAR_MSG_ESPECIFICA, Comando)
                If Not String.IsNullOrEmpty(retorno) Then
                    Resp.ErroComunicacao = True
                    Resp.MensagemErro = retorno
                End If
            End If

            tblMensagens.Dispose()
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível enviar mensagens específicas", False, False)
        End Try

Fim:
        ' Fecha a comunicação com o relógio
        FecharComunicacao()

        Return Resp
    End Function

    Public Sub ResponderOnline(ByVal Resposta As stuRESPOSTA_ONLINE)
        ' Builds a 34-byte reply without the framed header. Byte 0 is the release direction:
        ' Negado 0, Entrada 1, Saida 2, and AmbosOsLados also 1. Bytes 1 to 32 hold the text,
        ' padded to 32 and passed through Tira_Acentos, and byte 33 the display time, where 0
        ' becomes 3.
        Dim Comando(33) As Byte
        Dim i As Integer

        If Resposta.TempoMensagem = 0 Then Resposta.TempoMensagem = 3
        Resposta.Mensagem = Tira_Acentos(Resposta.Mensagem.PadRight(32))

        Select Case Resposta.Liberacao
            Case TiposRespostaOnline.Negado
                Comando(0) = 0
            Case TiposRespostaOnline.Entrada
                Comando(0) = 1
            Case TiposRespostaOnline.Saida
                Comando(0) = 2
            Case TiposRespostaOnline.AmbosOsLados
                Comando(0) = 1
        End Select

        For i = 1 To 32
            Comando(i) = Asc(Resposta.Mensagem.Chars(i - 1))
        Next i
        Comando(33) = Resposta.TempoMensagem

        ' The results of Envia and Recebe are not inspected here, and Recebe overwrites Comando
        ' with whatever arrives.
        Envia(Comando)
        Recebe(Comando)
    End Sub

    ' Inicia o pooling de eventos online
    Public Sub IniciarPoolingOnline(ByVal DadosEquip As stuEQUIPAMENTO)
        ' Clears the stop flag first so a previous PararPoolingOnline does not end the new thread
        ' at once. Then stores the equipment whose code and transport the thread's exchanges will
        ' use.
        parar_online = False
        DadosEquipamento = DadosEquip

        thrONLINE = New Thread(AddressOf Pooling)
        thrONLINE.Start()

    End Sub

    Public Sub PararPoolingOnline()
        ' Raising the flag makes Recebe leave its wait and read loops. The thread then gets up to
        ' 30 seconds before it is aborted, and the transport is closed last.
        parar_online = True
        thrONLINE.Join(30000)
        If thrONLINE.IsAlive Then thrONLINE.Abort()
        FecharComunicacao()
    End Sub

    ' Abre a comunicação com o equipamento
    Private Function AbrirComunicacao(ByRef DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim Resp As New stuRESPOSTA_OFFLINE

        Try
            ' Closes the previous connection before DadosEquipamento is replaced, so
            ' FecharComunicacao still sees the old transport type.
            FecharComunicacao()
            DadosEquipamento = DadosEquip
            Dim configs As stuConfig = StringParaConfiguracoes(DadosEquip.Config)

            Select Case DadosEquip.TipoComunicacao
                Case TipoComunicacao.Serial
                    comSerial = New SerialPort

                    With comSerial
                        .PortName = $"COM{DadosEquip.PortaCOM}"
                        .BaudRate = DadosEquip.Velocidade
                        .DataBits = 8
                        .Parity = Parity.None
                        .ReadBufferSize = 4096
                        .WriteBufferSize = 2048
                        ' Reads never block: Recebe polls BytesToRead in 100 ms steps and applies
                        ' TIMEOUT_COMUNICACAO itself.
                        .ReadTimeout = SerialPort.InfiniteTimeout
                        .WriteTimeout = SerialPort.InfiniteTimeout
                        .RtsEnable = False
                        .DtrEnable = False
                        .DiscardNull = False
                        .Open()
                    End With
                Case TipoComunicacao.TcpIP
                    comTcpIp = New TcpClient

                    ' TCP uses TIMEOUT_COMUNICACAO (10 s) for socket sends and receives. The port
                    ' comes from the configuration string and the address from DadosEquip.IP.
                    comTcpIp.ReceiveTimeout = TIMEOUT_COMUNICACAO
                    comTcpIp.SendTimeout = TIMEOUT_COMUNICACAO

                    comTcpIp.Connect(DadosEquip.IP, configs.PortaTCP)
                ' Unknown transport types return an error without opening anything.
                Case Else
                    Resp.ErroComunicacao = True
                    Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Tipo de comunicação inválido", False, False)
            End Select
        Catch ex As Exception
            ' Connection failures are logged and reported as one generic message; callers test
            ' ErroComunicacao before sending anything.
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível conectar ao equipamento", False, False)
        End Try

        Return Resp
    End Function

    ' Fecha a comunicação com o equipamento
    Private Sub FecharComunicacao()
        ' Chooses by DadosEquipamento's transport type, so it closes whatever AbrirComunicacao
        ' last opened. The fields are not cleared, so a repeated call closes the same object
        ' again.
        Select Case DadosEquipamento.TipoComunicacao
            Case TipoComunicacao.Serial
                If Not comSerial Is Nothing Then
                    comSerial.Close()
                    comSerial.Dispose()
                End If
            Case TipoComunicacao.TcpIP
                If Not comTcpIp Is Nothing Then
                    comTcpIp.Close()                        'Não vou destruir senão a thread online deixa de funcionar 
                End If
        End Select
    End Sub

    ' Envia data e hora, com o horário de verão, ao equipamento
    Private Function EnviaDataHora(ByVal VeraoIni As Date, ByVal VeraoFim As Date) As stuRESPOSTA_OFFLINE
        ' Sends a 14-byte record: two-digit year, month, day, hour and minute of the local clock.
        ' Then come summer-time start and end, each as two-digit year, month and day, and three
        ' zero bytes.
        Dim Resp As New stuRESPOSTA_OFFLINE

        Try
            Dim Comando As Byte()
            Dim retorno As String
            Dim buf_data As Byte() = New Byte(13) {}
            buf_data(0) = Now.Year Mod 100
            buf_data(1) = Now.Month
            buf_data(2) = Now.Day
            buf_data(3) = Now.Hour
            buf_data(4) = Now.Minute

            ' Nothing for a Date is Date.MinValue, so any set date passes this test and an unset
            ' one sends three zero bytes.
            If VeraoIni > Nothing Then
                buf_data(5) = CByte(VeraoIni.Year Mod 100)
                buf_data(6) = VeraoIni.Month
                buf_data(7) = VeraoIni.Day
            Else
                buf_data(5) = 0
                buf_data(6) = 0
                buf_data(7) = 0
            End If

            If VeraoFim > Nothing Then
                buf_data(8) = CByte(VeraoFim.Year Mod 100)
                buf_data(9) = VeraoFim.Month
                buf_data(10) = VeraoFim.Day
            Else
                buf_data(8) = 0
                buf_data(9) = 0
                buf_data(10) = 0
            End If

            buf_data(11) = 0
            buf_data(12) = 0
            buf_data(13) = 0

            ' Record size 14 and count 1 give a 22-byte frame.
            Comando = RetornaComandoHenry6x(CMD_ENVIAR_DATA_HORA, buf_data, 14, 1)
            Resp = Envia(Comando)
            If Resp.ErroComunicacao Then Return Resp
            Resp = Recebe(Comando)
            If Not Resp.ErroComunicacao Then
                retorno = TestaRetorno(CMD_ENVIAR_DATA_HORA, Comando)
                If Not String.IsNullOrEmpty(retorno) Then
                    Resp.ErroComunicacao = True
                    Resp.MensagemErro = retorno
                End If
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível enviar data e hora ao equipamento", False, False)
        End Try

        Return Resp
    End Function

    ''' <summary>
    ''' Packs three 33-byte records (standby, entry, exit) into a 99-byte payload, each starting at
    ''' 33 * k with its type byte first and a display time in its last byte. The standby record's
    ''' last byte is always 0. configs is ByRef, so the padded texts are written back into the
    ''' caller's structure.
    ''' </summary>
    Private Function EnviaMensagensPadrao(ByRef configs As stuConfig) As stuRESPOSTA_OFFLINE
        Dim Resp As New stuRESPOSTA_OFFLINE

        Try
            Dim Comando As Byte()
            Dim retorno As String
            Dim buf_data As Byte() = New Byte(98) {}
            Dim i As Integer

            ' Null texts become empty so PadRight and Chars never see Nothing. After padding, each
            ' text has at least 32 characters for the copy loops.
            If configs.MsgPadrao Is Nothing Then configs.MsgPadrao = String.Empty
            If configs.MsgEntrada Is Nothing Then configs.MsgEntrada = String.Empty
            If configs.MsgSaida Is Nothing Then configs.MsgSaida = String.Empty

            configs.MsgPadrao = Tira_Acentos(configs.MsgPadrao.PadRight(32))
            configs.MsgEntrada = Tira_Acentos(configs.MsgEntrada.PadRight(32))
            configs.MsgSaida = Tira_Acentos(configs.MsgSaida.PadRight(32))

            buf_data(0) = configs.TipoMsgPadrao
            If configs.TipoMsgPadrao = TipoMensagemPadrao.Personalizada Then
                ' Monta mensagem personalizada
                For i = 0 To 31
                    buf_data(i) = Asc(configs.MsgPadrao.Chars(i))
                Next
            ElseIf Not configs.TipoMsgPadrao = TipoMensagemPadrao.Desativada Then
                ' Monta mensagem normal
                For i = 16 To 31
                    buf_data(i) = Asc(configs.MsgPadrao.Chars(i))
                Next
            End If
            buf_data(32) = 0

            buf_data(33) = configs.TipoMsgEntrada
            If configs.TipoMsgEntrada = TipoMensagemPadrao.Personalizada Then
                ' Monta mensagem personalizada
                For i = 0 To 31
                    buf_data(33 + i) = Asc(configs.MsgEntrada.Chars(i))
                Next
            ElseIf Not configs.TipoMsgEntrada = TipoMensagemPadrao.Desativada Then
                ' Monta mensagem normal
                For i = 16 To 31
                    buf_data(33 + i) = Asc(configs.MsgEntrada.Chars(i))
                Next
            End If
            buf_data(65) = configs.TempoMsgEntrada

            buf_data(66) = configs.TipoMsgSaida
            If configs.TipoMsgSaida = TipoMensagemPadrao.Personalizada Then
                ' Monta mensagem personalizada
                For i = 0 To 31
                    buf_data(66 + i) = Asc(configs.MsgSaida.Chars(i))
                Next
            ElseIf Not configs.TipoMsgSaida = TipoMensagemPadrao.Desativada Then
                ' Monta mensagem normal
                For i = 16 To 31
                    buf_data(66 + i) = Asc(configs.MsgSaida.Chars(i))
                Next
            End If
            buf_data(98) = configs.TempoMsgSaida

            ' Record size 33 and count 3 give 99 payload bytes, 107 bytes in total.
            Comando = RetornaComandoHenry6x(CMD_ENVIAR_MSG_PADRAO, buf_data, 33, 3)
            Resp = Envia(Comando)
            If Resp.ErroComunicacao Then Return Resp
            Resp = Recebe(Comando)
            If Not Resp.ErroComunicacao Then
                retorno = TestaRetorno(CMD_ENVIAR_MSG_PADRAO, Comando)
                If Not String.IsNullOrEmpty(retorno) Then
                    Resp.ErroComunicacao = True
                    Resp.MensagemErro = retorno
                End If
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível enviar mensagens padrão ao equipamento", False, False)
        End Try

        Return Resp
    End Function

    ''' <summary>
    ''' Reads the three 33-byte records back. The payload starts at Comando(8), so records begin at
    ''' 8, 41 and 74, and the display times sit at 73 and 106.
    ''' </summary>
    Private Function RecebeMensagensPadrao(ByRef configs As stuConfig) As stuRESPOSTA_OFFLINE
        Dim Resp As New stuRESPOSTA_OFFLINE

        Try
            Dim Comando As Byte()
            Dim retorno As String
            Dim i As Integer

            Comando = RetornaComandoHenry6x(CMD_RECEBER_MSG_PADRAO, Nothing, 33, 0)

            Resp = Envia(Comando)
            If Resp.ErroComunicacao Then Return Resp
            Resp = Recebe(Comando)
            If Not Resp.ErroComunicacao Then
                retorno = TestaRetorno(CMD_RECEBER_MSG_PADRAO, Comando)
                If Not String.IsNullOrEmpty(retorno) Then
                    Resp.ErroComunicacao = True
                    Resp.MensagemErro = retorno
                Else
                    configs.MsgPadrao = String.Empty
                    configs.MsgEntrada = String.Empty
                    configs.MsgSaida = String.Empty

                    configs.TipoMsgPadrao = CType(Comando(8), TipoMensagemPadrao)
                    If configs.TipoMsgPadrao = TipoMensagemPadrao.Personalizada Then
                        ' Monta mensagem personalizada
                        For i = 0 To 31
                            configs.MsgPadrao &= Chr(Comando(i + 8))
                        Next
                    ElseIf Not configs.TipoMsgPadrao = TipoMensagemPadrao.Desativada Then
                        ' Monta mensagem normal
                        configs.MsgPadrao = Space(16)
                        ' Non-custom types carry only characters 16 to 31, so the first 16 are
                        ' filled with spaces to rebuild a 32-character text.
                        For i = 16 To 31
                            configs.MsgPadrao &= Chr(Comando(i + 8))
                        Next
                    End If

                    configs.TipoMsgEntrada = CType(Comando(41), TipoMensagemPadrao)
                    If configs.TipoMsgEntrada = TipoMensagemPadrao.Personalizada Then
                        ' Monta mensagem personalizada
                        For i = 0 To 31
                            configs.MsgEntrada &= Chr(Comando(i + 41))
                        Next
                    ElseIf Not configs.TipoMsgEntrada = TipoMensagemPadrao.Desativada Then
                        ' Monta mensagem normal
                        configs.MsgEntrada = Space(16)
                        For i = 16 To 31
                            configs.MsgEntrada &= Chr(Comando(i + 41))
                        Next
                    End If
                    configs.TempoMsgEntrada = Comando(73)

                    configs.TipoMsgSaida = CType(Comando(74), TipoMensagemPadrao)
                    If configs.TipoMsgSaida = TipoMensagemPadrao.Personalizada Then
                        ' Monta mensagem personalizada
                        For i = 0 To 31
                            configs.MsgSaida &= Chr(Comando(i + 74))
                        Next
                    ElseIf Not configs.TipoMsgSaida = TipoMensagemPadrao.Desativada Then
                        ' Monta mensagem normal
                        configs.MsgSaida = Space(16)
                        For i = 16 To 31
                            configs.MsgSaida &= Chr(Comando(i + 74))
                        Next
                    End If
                    configs.TempoMsgSaida = Comando(106)
                End If
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível receber mensagens padrão do equipamento", False, False)
        End Try
        Return Resp
    End Function


    ' *** Retorna comando para o Henry 6x
    Private Function RetornaComandoHenry6x(Comando As Byte, dados As Byte(), Tamanho As Byte, ByVal QuantidadeRegistros As UShort) As Byte()
        ' Frame layout: byte 0 is the equipment code Xor 255, byte 1 the command, byte 2
        ' VERSAO_FIRMWARE, byte 3 a status of 0 and byte 4 the record size. Bytes 5 and 6 hold the
        ' record count low byte first (0 when dados is Nothing), byte 7 is the XOR of bytes 0 to
        ' 6, and dados follows from byte 8, for 8 + dados.Length bytes.
        Dim Lista_Comando As Byte()
        Dim tmp As Integer
        Dim i As Integer

        If dados IsNot Nothing Then
            tmp = dados.Length
        Else
            tmp = 0
        End If

        ' New Byte(7 + tmp) holds 8 + tmp zeroed elements, so the XOR into byte 7 starts from
        ' zero.
        Lista_Comando = New Byte(7 + tmp) {}

        ' CByte throws for codes above 255. Code 1 gives &HFE here, while replies carry the code
        ' unchanged in byte 0, which is what TestaRetorno checks.
        Lista_Comando(0) = CByte(DadosEquipamento.Codigo) Xor 255
        Lista_Comando(1) = Comando
        Lista_Comando(2) = VERSAO_FIRMWARE
        Lista_Comando(3) = &H0S
        Lista_Comando(4) = Tamanho

        If dados IsNot Nothing Then
            Lista_Comando(5) = CInt(QuantidadeRegistros Mod 256US)
            Lista_Comando(6) = CInt(QuantidadeRegistros \ 256US)
        Else
            Lista_Comando(5) = &H0S
            Lista_Comando(6) = &H0S
        End If

        ' For a CMD_RECUPERAR_BATIDAS frame to code 1 the checksum is &HFE Xor &H85 Xor &H65 =
        ' &H1E.
        For i = 0 To 6
            Lista_Comando(7) = Lista_Comando(7) Xor CInt(Lista_Comando(i))
        Next i

        If dados IsNot Nothing Then
            dados.CopyTo(Lista_Comando, 8)
        End If

        Return Lista_Comando
    End Function


    ' Testa retorno do comando
    Private Function TestaRetorno(Comando As Byte, buffer As Byte()) As String
        ' Returns an empty string when the reply passes; otherwise it returns the translated
        ' message of the first failing check. Checks run in this order: minimum length, command
        ' echo, code, checksum, declared size, status byte.
        Dim Check_Comando As Byte = 0
        Dim tmp As Integer
        Dim i As Integer

        ' Verifica se recebeu tamanho mínimo          
        If buffer.Length < 8 Then Return minhaSESSAO.TraduzPalavra("Dados recebidos são insuficientes", False, False)

        ' Verifica comando
        If Not buffer(1) = Comando Then Return minhaSESSAO.TraduzPalavra("Comando diferente do enviado foi recebido", False, False)

        ' Verifica Código
        If Not buffer(0) = CByte(DadosEquipamento.Codigo) Then Return minhaSESSAO.TraduzPalavra("Código do equipamento diferente foi recebido", False, False)

        ' Verifica Check sum do código
        For i = 0 To 6
            Check_Comando = Check_Comando Xor buffer(i)
        Next i

        If Not Check_Comando = buffer(7) Then Return minhaSESSAO.TraduzPalavra("Relógio enviou cabeçalho com erro de check sum", False, False)

        '' Verifica tamanho de dados da resposta 
        tmp = buffer(5) + (buffer(6) * 256)
        ' The declared length is count * record size + 8. A reply with count 1 and size 14 must be
        ' exactly 22 bytes, and one with count 0 exactly 8.
        tmp *= CInt(buffer(4))
        tmp += 8

        If Not tmp = buffer.Length Then Return minhaSESSAO.TraduzPalavra("Tamanho de dados diferente foi recebido", False, False)

        ' Any status not listed below, 0 included, counts as success.
        Select Case buffer(3)
            ' comandos recebido do por PC
            Case &H1S
                Return minhaSESSAO.TraduzPalavra("Comando inválido foi recebido pelo relógio", False, False)

            Case &H2S
                Return minhaSESSAO.TraduzPalavra("Versão incompatível com o relógio", False, False)

            Case &H3S
                Return minhaSESSAO.TraduzPalavra("Status errado foi recebido pelo relógio", False, False)

            Case &H4S
                Return minhaSESSAO.TraduzPalavra("Tamanho dos Reg. diferentes foi recebido pelo relógio", False, False)

            Case &H5S
                Return minhaSESSAO.TraduzPalavra("Número dos Reg. inválido foi recebido pelo relógio", False, False)

            Case &H6S
                Return minhaSESSAO.TraduzPalavra("Relógio recebeu cabeçalho com erro de check sum", False, False)

                ' Comando recebido enviados pelo relógio
            Case &H11S
                Return minhaSESSAO.TraduzPalavra("Comando diferente do enviado foi recebido", False, False)

            Case &H12S
                Return minhaSESSAO.TraduzPalavra("Relógio Retornou uma Versão diferente da enviada", False, False)

            Case &H14S
                Return minhaSESSAO.TraduzPalavra("Tamanho dos Reg. diferentes foi recebido", False, False)

            Case &H15S
                Return minhaSESSAO.TraduzPalavra("Número dos Reg. inválido foi recebido", False, False)

            Case &H16S
                Return minhaSESSAO.TraduzPalavra("Relógio enviou cabeçalho com erro de check sum", False, False)

            Case &H21S ' falha de comunicação
                Return minhaSESSAO.TraduzPalavra("Relógio não respondeu", False, False)

            Case &H22S
                Return minhaSESSAO.TraduzPalavra("Houve uma quebra na Comunicação", False, False)

            Case &H31S  ' erro
                Return minhaSESSAO.TraduzPalavra("Não conseguiu abrir a porta", False, False)

            Case &H32S
                Return minhaSESSAO.TraduzPalavra("Porta é Modem e não foi configurado ou vice versa", False, False)

            Case &H41S
                Return minhaSESSAO.TraduzPalavra("Horário no Banco de Dados Difere do Horário no Relógio", False, False)
        End Select

        Return String.Empty
    End Function

    Private Function RetornaAno4Digitos(Ano2Digitos As Integer) As Integer

        ' Two-digit years above 79 map to the 1900s and the rest to the 2000s: 85 gives 1985 and
        ' 12 gives 2012.
        If Ano2Digitos > 79 Then
            Return Ano2Digitos + 1900
        Else
            Return Ano2Digitos + 2000
        End If
    End Function

    Private Sub InsereBytesFaixaHorario(ByRef dados As List(Of Byte), faixa As stuFaixaHorario)
        ' Appends exactly 18 bytes every time: up to six ranges as hour, minute and tolerance,
        ' then &H5F, &H5F, 0 for each unused slot. Ranges beyond the sixth are dropped.
        Dim i As Integer = 0

        If faixa.Horarios IsNot Nothing Then
            For i = 0 To faixa.Horarios.Count - 1
                If i = 6 Then Exit For

                ' Splits the time at the colon, so "08:30" gives 8 and 30. A time with no colon
                ' makes IndexOf return -1 and Substring throw.
                dados.Add(CByte(faixa.Horarios(i).Substring(0, faixa.Horarios(i).IndexOf(":"))))
                dados.Add(CByte(faixa.Horarios(i).Substring(faixa.Horarios(i).IndexOf(":") + 1)))
                dados.Add(faixa.Tolerancias(i))
            Next
        End If
        ' After the first loop, i equals the number of slots written (6 after Exit For), so this
        ' loop fills only the remaining slots. With Horarios Nothing, i stays 0 and all six slots
        ' are filler.
        For i = i To 5
            dados.Add(&H5FS)
            dados.Add(&H5FS)
            dados.Add(&H0S)
        Next
    End Sub

    Private Sub AdicionaFaixaHorario(ByVal Inicio As String, ByVal Fim As String, ByRef faixa As stuFaixaHorario)
        ' Splits a range into slots of at most 255 minutes because a tolerance is one byte. A
        ' 360-minute range gives a slot of 255 followed by one starting 255 minutes later with
        ' 105. The loop runs at least once, so a zero-length range still adds one slot with
        ' tolerance 0, while a negative length makes CByte throw.
        Dim duracao As Integer = modPUBLICO.Minutos(Fim) - modPUBLICO.Minutos(Inicio)

        Do
            faixa.Horarios.Add(Inicio)
            faixa.Tolerancias.Add(CByte(If(duracao > 255, 255, duracao)))
            Inicio = modPUBLICO.HoraMinutos(modPUBLICO.Minutos(Inicio) + 255)
            duracao -= 255
        Loop While duracao > 0
    End Sub

    Private Sub TestaMudouEstado(ByVal Conectado As Boolean)
        ' A success resets the failure counter and is reported at once if the last reported state
        ' was not connected. A disconnection is reported only after 30 consecutive failures: from
        ' a connected state, failures 1 to 29 raise nothing and the 30th raises
        ' MudouEstado(False). _conectado then records the reported state so repeats raise nothing.
        If Conectado Then
            _cont_conectado = 0
        Else
            _cont_conectado += 1
        End If

        If (Conectado And Not _conectado = 1) _
        Or (Not Conectado And Not _conectado = 0) Then
            If Conectado Or _cont_conectado >= 30 Then
                RaiseEvent MudouEstado(DadosEquipamento, Conectado)
                _conectado = If(Conectado, 1, 0)
            End If
        End If
    End Sub

    ' Envia para o equipamento
    Private Function Envia(ByVal buffer As Byte(), Optional ByVal DeixarParidadeMark As Boolean = False) As stuRESPOSTA_OFFLINE
        ' On serial, the first byte is written with mark parity, then after 50 ms the rest with
        ' space parity, and parity returns to None. With DeixarParidadeMark the whole frame and
        ' the following read keep mark parity, and Recebe resets it after the first byte. TCP
        ' writes the buffer in one Send call.
        Dim Resp As New stuRESPOSTA_OFFLINE

        Try
            Select Case DadosEquipamento.TipoComunicacao
                Case TipoComunicacao.Serial
                    With comSerial
                        ' Dropping stale input first makes Recebe collect only bytes that arrive
                        ' after this frame.
                        .DiscardInBuffer()
                        .DiscardOutBuffer()

                        .Parity = Parity.Mark
                        .Write(buffer, 0, 1)

                        Thread.Sleep(50)

                        If Not DeixarParidadeMark Then .Parity = Parity.Space
                        .Write(buffer, 1, buffer.Length - 1)

                        Thread.Sleep(50)

                        If Not DeixarParidadeMark Then .Parity = Parity.None
                    End With
                Case TipoComunicacao.TcpIP
                    With comTcpIp.Client
                        .Send(buffer)
                    End With
            End Select
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível enviar dados ao equipamento", False, False)
        End Try

        Return Resp
    End Function

    ' Recebe do equipamento
    Private Function Recebe(ByRef buffer As Byte()) As stuRESPOSTA_OFFLINE
        ' Waits for the first byte, polling every 100 ms; after 101 empty polls (101 * 100 >
        ' TIMEOUT_COMUNICACAO) it reports a timeout. It then reads whatever is available, pausing
        ' 50 ms between reads, and stops at the first pause after which nothing new arrived. The
        ' collected bytes replace the caller's buffer, which is why callers test the same Comando
        ' array afterwards.
        Dim ultimo_pacote As Byte()
        Dim lstCOMANDO As New List(Of Byte)
        Dim qtd_vezes As Integer = 0

        Dim Resp As New stuRESPOSTA_OFFLINE

        Try
            ultimo_pacote = New Byte(0) {}

            Select Case DadosEquipamento.TipoComunicacao
                Case TipoComunicacao.Serial
                    With comSerial
                        Do While .BytesToRead = 0 And qtd_vezes * 100 <= TIMEOUT_COMUNICACAO And Not parar_online
                            Thread.Sleep(100)
                            qtd_vezes += 1
                        Loop

                        If qtd_vezes * 100 > TIMEOUT_COMUNICACAO Then
                            Resp.ErroComunicacao = True
                            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Tempo de espera excedido no recebimento", False, False)
                        Else
                            ' When Envia left mark parity on, the first byte is read alone under
                            ' mark parity, and parity then returns to None for the rest.
                            If .Parity = Parity.Mark And Not parar_online Then
                                lstCOMANDO.Add(CByte(.ReadByte))
                                .Parity = Parity.None
                            End If

                            Do While Not .BytesToRead = 0 And Not parar_online
                                Array.Resize(ultimo_pacote, .BytesToRead)
                                .Read(ultimo_pacote, 0, ultimo_pacote.Length)
                                lstCOMANDO.AddRange(ultimo_pacote)

                                Thread.Sleep(50)
                            Loop
                        End If
                    End With
                Case TipoComunicacao.TcpIP
                    With comTcpIp.Client
                        ' Same wait-then-drain scheme on the socket, using Available instead of
                        ' BytesToRead.
                        Do While (.Available = 0) And qtd_vezes * 100 <= TIMEOUT_COMUNICACAO And Not parar_online
                            Thread.Sleep(100)
                            qtd_vezes += 1
                        Loop

                        If qtd_vezes * 100 > TIMEOUT_COMUNICACAO Then
                            Resp.ErroComunicacao = True
                            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Tempo de espera excedido no recebimento", False, False)
                        Else
                            Do While Not .Available = 0 And Not parar_online
                                Array.Resize(ultimo_pacote, .Available)
                                .Receive(ultimo_pacote, 0, ultimo_pacote.Length, SocketFlags.None)
                                lstCOMANDO.AddRange(ultimo_pacote)

                                Thread.Sleep(50)
                            Loop
                        End If
                    End With
            End Select

            ' After a timeout the caller's buffer becomes an empty array; after a stop request it
            ' holds only what was read so far.
            buffer = lstCOMANDO.ToArray()
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Não foi possível enviar dados ao equipamento", False, False)
        End Try

        ' A stop request overrides any result, so callers see an error even when bytes did arrive.
        If parar_online Then
            Resp.ErroComunicacao = True
            Resp.MensagemErro = minhaSESSAO.TraduzPalavra("Processo cancelado", False, False)
        End If

        Return Resp
    End Function

    ' Testa se a linha de comunicação tem dados a serem lidos
    Private Function TemDados() As Boolean
        ' Non-blocking check of waiting bytes; an unknown transport type reports none.
        Select Case DadosEquipamento.TipoComunicacao
            Case TipoComunicacao.Serial
                Return Not comSerial.BytesToRead = 0
            Case TipoComunicacao.TcpIP
                Return Not comTcpIp.Available = 0
        End Select

        Return False
    End Function

    ' Testa se o cliente TCP foi desconectado
    Private Function TestaConexaoTcp() As Boolean
        ' Only TCP is checked. When the socket is no longer connected it closes, waits 5 seconds
        ' and reopens with the same DadosEquipamento, returning whether the reopen worked; serial
        ' always returns True.
        If DadosEquipamento.TipoComunicacao = TipoComunicacao.TcpIP Then
            If Not comTcpIp.Client.Connected Then
                FecharComunicacao()

                Thread.Sleep(5000)

                Return Not AbrirComunicacao(DadosEquipamento).ErroComunicacao
            End If
        End If

        Return True
    End Function

    ' Evento que avisa que existem registros não enviados
    Private Sub DisparaEventoRegistrosOff(ByVal DadosEquip As Object)
        ' Takes an Object so it fits a callback that receives a single Object argument; anything
        ' other than a stuEQUIPAMENTO makes DirectCast throw.
        RaiseEvent ExistemRegistrosOff(DirectCast(DadosEquip, stuEQUIPAMENTO))
    End Sub

End Class
