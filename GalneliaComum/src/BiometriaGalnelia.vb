' Drives fingerprint capture and turnstile control. One fingerprint core from the Griaule library
' reads the scanners, and turnstiles are switched through serial-port control lines or
' parallel-port registers. Settings are kept as pipe-separated text through the session: one
' general record for matching and one per equipment. IniciarOnline starts a worker that keeps the
' core initialized, loads every template into memory, refreshes them on a timer and polls
' turnstile sensors. Scanner images reach the event handlers, are matched in parallel slices and
' surface as AcessoOnline; the host answers with ResponderOnline, and PararOnline ends the loop.
Imports GriauleFingerprintLibrary
Imports GriauleFingerprintLibrary.Events
Imports GriauleFingerprintLibrary.Exceptions
Imports Galnelia.DBA
Imports System.Threading
Imports GriauleFingerprintLibrary.DataTypes
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Runtime.InteropServices
Imports System.IO.Ports

Public Class BiometriaGalnelia

    ''' <summary>
    ''' Session config key under which SalvarConfiguracaoGeral writes the general biometric settings
    ''' and RetornaConfiguracaoGeral reads them.
    ''' </summary>
    Private Const CONFIG_GERAL_BIO_GALNELIA As String = "GERAL_BIO_GALNELIA"

#Region "Enumeradores"
    ''' <summary>
    ''' Turnstile model. RetornaStringConfigs replaces the pin numbers for the three preset models.
    ''' Desativado turns control off for an equipment, and ConfiguracaoManual keeps the pins the
    ''' user entered.
    ''' </summary>
    Public Enum TipoCatraca As Byte
        Desativado = 0
        HenryCatracaSemiEletronica = 1
        TrixXPLite = 2
        TecnibraTcaBio = 3
        ConfiguracaoManual = 255
    End Enum

    Public Enum QualidadeBiometria As Byte
        Insuficiente = 0
        Baixa = 1
        Media = 2
        Alta = 3
        LimiteMaximoAtingido = 4
    End Enum

    Public Enum TipoComunicacao As Byte
        Serial = 0
        Lpt = 1
    End Enum

    Public Enum Sentido As Byte
        Ambos = 0
        Entrada = 1
        Saida = 2
    End Enum

    ''' <summary>
    ''' Each member is the data-register bit for one parallel connector pin, from pin 2 at bit 0 to
    ''' pin 9 at bit 7, so members can be ORed to drive several pins in one write. PINO_0 means no
    ''' pin and is written to switch all outputs off.
    ''' </summary>
    <Flags()> _
    Private Enum PinoAcionar As Byte
        PINO_0 = &H0
        PINO_2 = &H1
        PINO_3 = &H2
        PINO_4 = &H4
        PINO_5 = &H8
        PINO_6 = &H10
        PINO_7 = &H20
        PINO_8 = &H40
        PINO_9 = &H80
        TODOS = &HFF
    End Enum

    ''' <summary>
    ''' Addresses handed to Out32 when writing the data register.
    ''' </summary>
    Private Enum PortaLpt As Integer
        Lpt1 = 888
        Lpt2 = 632
    End Enum

    ''' <summary>
    ''' Addresses handed to Inp32; each is the matching data address plus one.
    ''' </summary>
    Private Enum RegistradorStatusLpt As Integer
        Lpt1 = 889
        Lpt2 = 633
    End Enum

    ''' <summary>
    ''' LiberarUm raises the pins and lowers them again. LiberarContinuo only raises them and leaves
    ''' them on. LiberarContinuoCancela only lowers them, which ends an earlier continuous release.
    ''' </summary>
    Public Enum TipoLiberacao As Byte
        LiberarUm = 0
        LiberarContinuo = 1
        LiberarContinuoCancela = 2
    End Enum

#End Region

#Region "Atributos"
    Private _sessao As Sessao
    Private WithEvents _griauleCore As FingerprintCore
    Private _configsGriaule As ConfiguracaoGeral
    ''' <summary>
    ''' Identifiers of the scanners currently plugged in. _griauleCore_onStatus maintains the list,
    ''' and FazerAlgoGriaule clears it each time it initializes the core.
    ''' </summary>
    Private _listaScanners As New List(Of String)
    ''' <summary>
    ''' While True, status events only update _listaScanners and do not raise EstadoComunicacao or
    ''' start capture.
    ''' </summary>
    Private _listandoScanners As Boolean
    ''' <summary>
    ''' Result shared by CapturarUmaDigital, which waits on it, and _griauleCore_onImage, which
    ''' fills it.
    ''' </summary>
    Private _dadosTemplate As ScannersDigitais.TemplateScanner
    ''' <summary>
    ''' Routes each image: True sends it to enrolment and False to online access matching. onImage
    ''' resets the flag after every image.
    ''' </summary>
    Private _capturandoTemplate As Boolean
    Private _cancelaCapturaTemplate As Boolean

    ''' <summary>
    ''' Tolerancia and RotacaoMaxima become the core's identify and verify parameters.
    ''' DesativarConferencia makes ConferirDigital always return False.
    ''' </summary>
    Public Structure ConfiguracaoGeral
        Dim QualidadeMinima As QualidadeBiometria
        Dim MinimoCapturaDigitais As Byte
        Dim DesativarConferencia As Boolean
        Dim Tolerancia As Byte
        Dim RotacaoMaxima As Byte
        Dim ChaveLicenca As String
    End Structure

    ''' <summary>
    ''' Per-equipment settings serialized by RetornaStringConfigs. Leitor1 and Leitor2 hold scanner
    ''' identifiers as the core reports them, and the pin fields hold connector pin numbers, with 0
    ''' meaning none.
    ''' </summary>
    Public Structure Configuracoes
        Dim Leitor1 As String
        Dim Leitor2 As String
        Dim SentidoLeitor1 As Sentido
        Dim SentidoLeitor2 As Sentido

        Dim TipoCatraca As TipoCatraca
        Dim PinoAcionaEntrada As Byte
        Dim PinoAcionaSaida As Byte
        Dim PinoSensorEntrada As Byte
        Dim PinoSensorSaida As Byte

        Dim TipoComunicacaoCatraca As TipoComunicacao
        Dim PortaComunicacaoCatraca As Integer
    End Structure

    ''' <summary>
    ''' Parallel collections: _listaEquipsConfigs, _ultimoScannerAcesso, _portasComunicacao and
    ''' _listaEstadoLPT all use the index each equipment has in this list.
    ''' </summary>
    Private _listaEquipsOnline As New List(Of Equipamentos.stuEQUIPAMENTO)
    Private _listaEquipsConfigs() As Configuracoes
    ''' <summary>
    ''' Last scanner that produced an accepted access, per equipment; ResponderOnline uses it to
    ''' choose the release direction. AdicionarEquipamentoOnline grows it so it stays in step with
    ''' the equipment list.
    ''' </summary>
    Private _ultimoScannerAcesso As New List(Of String)
    ''' <summary>
    ''' Serial port per equipment; slots of LPT or disabled equipment stay Nothing.
    ''' </summary>
    Private _portasComunicacao() As SerialPort
    ''' <summary>
    ''' Status register value read at startup for each LPT equipment; MonitoraGiroLpt compares
    ''' against it.
    ''' </summary>
    Private _listaEstadoLPT() As Byte

    Private Structure DadosTemplateOnline
        Dim DigitalId As Integer
        Dim PessoaId As Integer
        Dim Template As FingerprintTemplate

        Public Sub New(idDigital As Integer, idPessoa As Integer, templateDigital As FingerprintTemplate)
            Me.DigitalId = idDigital
            Me.PessoaId = idPessoa
            Me.Template = templateDigital
        End Sub
    End Structure

    ''' <summary>
    ''' In-memory templates searched by Match. The list is never changed in place, only replaced by
    ''' a new list, so a search holding the old reference sees a stable list.
    ''' </summary>
    Private _listaTemplates As New List(Of DadosTemplateOnline)
    Private _threadOnline As Thread
    Private _pararOnline As Boolean
    ''' <summary>
    ''' Fires every 10 seconds during the online loop to pick up added or removed templates.
    ''' </summary>
    Private _timerRecarregarDigitais As System.Threading.Timer
    ''' <summary>
    ''' Row count and highest id seen at the last load; the timer uses them to choose between a full
    ''' reload and appending newer rows.
    ''' </summary>
    Private _ultQuantidadeDigitais As Integer
    Private _ultIdDigitais As Integer
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Raised on the worker thread that processed the image, not on the thread that called
    ''' IniciarOnline.
    ''' </summary>
    Public Event AcessoOnline(pessoaId As Integer, matricula As String, equipamentoId As Integer, sentido As Sentido, semDigital As Boolean)
    ''' <summary>
    ''' sentido is Nothing for LPT equipment or when only one serial sensor is set; otherwise it is
    ''' 'E' or 'S'.
    ''' </summary>
    Public Event GirouBraco(equipamentoId As Integer, sentido As Char?)
    ''' <summary>
    ''' conectado is True when the scanner set as Leitor1 is plugged in and False when it is
    ''' removed.
    ''' </summary>
    Public Event EstadoComunicacao(equipamentoId As Integer, conectado As Boolean)
#End Region

    ''' <summary>
    ''' Serializes the settings into 11 pipe-separated fields, in the order RetornaConfigs reads
    ''' them. config is a structure passed ByVal, so the preset pins written below change only this
    ''' copy. Example: the third preset model on serial port 3 ends in "3|4|7|0|0|0|3" (type, four
    ''' pins, serial, port).
    ''' </summary>
    Public Shared Function RetornaStringConfigs(ByVal config As Configuracoes) As String
        Dim configs As New List(Of String)
        configs.Add(config.Leitor1)
        configs.Add(config.Leitor2)
        configs.Add(CByte(config.SentidoLeitor1).ToString())
        configs.Add(CByte(config.SentidoLeitor2).ToString())

        configs.Add(CByte(config.TipoCatraca).ToString())
        ' Preset models get fixed pins per medium. LPT values are data-pin numbers 2 and 3. Serial
        ' 4 and 7 are the lines LigaPinosSerial drives, and 6 and 8 the lines LeEstadoPinoSerial
        ' reads.
        If config.TipoCatraca = TipoCatraca.HenryCatracaSemiEletronica Then
            If config.TipoComunicacaoCatraca = TipoComunicacao.Lpt Then
                config.PinoAcionaEntrada = 2
                config.PinoAcionaSaida = 3
                config.PinoSensorEntrada = 9
                config.PinoSensorSaida = 0
            Else
                config.PinoAcionaEntrada = 4
                config.PinoAcionaSaida = 7
                config.PinoSensorEntrada = 8
                config.PinoSensorSaida = 0
            End If
        ElseIf config.TipoCatraca = TipoCatraca.TrixXPLite Then
            If config.TipoComunicacaoCatraca = TipoComunicacao.Lpt Then
                config.PinoAcionaEntrada = 2
                config.PinoAcionaSaida = 3
                config.PinoSensorEntrada = 9
                config.PinoSensorSaida = 10
            Else
                config.PinoAcionaEntrada = 4
                config.PinoAcionaSaida = 7
                config.PinoSensorEntrada = 6
                config.PinoSensorSaida = 8
            End If
        ElseIf config.TipoCatraca = TipoCatraca.TecnibraTcaBio Then
            If config.TipoComunicacaoCatraca = TipoComunicacao.Lpt Then
                config.PinoAcionaEntrada = 2
                config.PinoAcionaSaida = 3
                config.PinoSensorEntrada = 0
                config.PinoSensorSaida = 0
            Else
                config.PinoAcionaEntrada = 4
                config.PinoAcionaSaida = 7
                config.PinoSensorEntrada = 0
                config.PinoSensorSaida = 0
            End If
        End If

        configs.Add(config.PinoAcionaEntrada.ToString())
        configs.Add(config.PinoAcionaSaida.ToString())
        configs.Add(config.PinoSensorEntrada.ToString())
        configs.Add(config.PinoSensorSaida.ToString())

        configs.Add(CByte(config.TipoComunicacaoCatraca).ToString())
        configs.Add(config.PortaComunicacaoCatraca.ToString())

        Return String.Join("|", configs.ToArray())
    End Function

    ''' <summary>
    ''' Parses the format written by RetornaStringConfigs by position. Null or empty text gives
    ''' empty reader names and zero for everything else, which means Desativado, Ambos and Serial.
    ''' Text with fewer than 11 fields, or non-numeric fields, raises an exception.
    ''' </summary>
    Public Shared Function RetornaConfigs(configs As String) As Configuracoes
        Dim config As New Configuracoes
        config.Leitor1 = String.Empty
        config.Leitor2 = String.Empty

        If String.IsNullOrEmpty(configs) Then
            Return config
        End If

        Dim opcoes() As String = configs.Split("|"c)
        config.Leitor1 = opcoes(0)
        config.Leitor2 = opcoes(1)

        config.SentidoLeitor1 = CType(CByte(opcoes(2)), Sentido)
        config.SentidoLeitor2 = CType(CByte(opcoes(3)), Sentido)

        config.TipoCatraca = CType(CByte(opcoes(4)), TipoCatraca)
        config.PinoAcionaEntrada = CByte(opcoes(5))
        config.PinoAcionaSaida = CByte(opcoes(6))
        config.PinoSensorEntrada = CByte(opcoes(7))
        config.PinoSensorSaida = CByte(opcoes(8))

        config.TipoComunicacaoCatraca = CType(CByte(opcoes(9)), TipoComunicacao)
        config.PortaComunicacaoCatraca = CInt(opcoes(10))

        Return config
    End Function

    ''' <summary>
    ''' Display text for a quality value; any value outside the enum gives an empty string.
    ''' </summary>
    Public Shared Function TextoQualidadeBiometria(ByVal qualidade As QualidadeBiometria) As String
        Select Case qualidade
            Case QualidadeBiometria.Insuficiente
                Return "Insuficiente"
            Case QualidadeBiometria.Baixa
                Return "Baixa"
            Case QualidadeBiometria.Media
                Return "Média"
            Case QualidadeBiometria.Alta
                Return "Alta"
            Case QualidadeBiometria.LimiteMaximoAtingido
                Return "Limite Máximo Atingido"
        End Select

        Return String.Empty
    End Function

    ''' <summary>
    ''' Converts a pin number to its data-register bit as 2^(numero-2): pin 3 gives 2 (PINO_3) and
    ''' pin 9 gives 128. Numbers outside 2..9, including 0 for none, give PINO_0.
    ''' </summary>
    Private Function NumeroParaPino(ByVal numero As Byte) As PinoAcionar
        If numero >= 2 AndAlso numero <= 9 Then
            Dim i As Byte = CByte(Math.Pow(2.0, (numero - 2)))
            Return CType(i, PinoAcionar)
        Else
            Return PinoAcionar.PINO_0
        End If
    End Function

    ''' <summary>
    ''' Only pins 4 and 7 have an effect, set through DTR and RTS of the equipment's port; any other
    ''' number in pinos is ignored.
    ''' </summary>
    Private Sub LigaPinosSerial(indiceEquipamento As Integer, ByVal ligar As Boolean, ByVal ParamArray pinos() As Byte)
        If Array.IndexOf(pinos, CByte(4)) > -1 Then
            _portasComunicacao(indiceEquipamento).DtrEnable = ligar
        End If

        If Array.IndexOf(pinos, CByte(7)) > -1 Then
            _portasComunicacao(indiceEquipamento).RtsEnable = ligar
        End If
    End Sub

    ''' <summary>
    ''' Edge detector: returns True only when pin 6 (DSR) or pin 8 (CTS) has just changed to high
    ''' since the previous call. A steady level, a drop to low or any other pin number gives False.
    ''' The last levels seen are kept in the two fields below.
    ''' </summary>
    Private Function LeEstadoPinoSerial(indiceEquipamento As Integer, ByVal pino As Byte) As Boolean
        Select Case pino
            Case 6
                If _ultimo_estado_DsrHolding <> _portasComunicacao(indiceEquipamento).DsrHolding Then
                    _ultimo_estado_DsrHolding = _portasComunicacao(indiceEquipamento).DsrHolding
                    Return _portasComunicacao(indiceEquipamento).DsrHolding
                End If
            Case 8
                If Not _ultimo_estado_CtsHolding = _portasComunicacao(indiceEquipamento).CtsHolding Then
                    _ultimo_estado_CtsHolding = _portasComunicacao(indiceEquipamento).CtsHolding
                    Return _portasComunicacao(indiceEquipamento).CtsHolding
                End If
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Last DSR and CTS levels seen by LeEstadoPinoSerial.
    ''' </summary>
    Private _ultimo_estado_DsrHolding As Boolean
    Private _ultimo_estado_CtsHolding As Boolean
    ''' <summary>
    ''' Set by MonitoraGiroSerial when a sensor fires. AcionaSerial clears it before raising pins
    ''' and stops waiting once it is set.
    ''' </summary>
    Private _girou As Boolean

#Region "Win Api"
    ''' <summary>
    ''' Writes one byte to an I/O port address through inpout32; the byte sets all eight data pins
    ''' at once.
    ''' </summary>
    <DllImport("inpout32.dll", EntryPoint:="Out32", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Sub LigaPinosLpt(ByVal portaLpt As PortaLpt, ByVal pino As PinoAcionar)
    End Sub

    ''' <summary>
    ''' Reads one byte from an I/O port address through inpout32.
    ''' </summary>
    <DllImport("inpout32.dll", EntryPoint:="Inp32", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function LeEstadoLPT(ByVal enderecoLpt As RegistradorStatusLpt) As Byte
    End Function
#End Region

#Region "Construtor"
    ''' <summary>
    ''' Loads the general settings so the matching parameters are ready before the core is started.
    ''' </summary>
    Public Sub New(ByVal DLLSessao As Sessao)
        _sessao = DLLSessao
        _configsGriaule = RetornaConfiguracaoGeral()
    End Sub
#End Region

    ''' <summary>
    ''' Stores six pipe-separated fields. The Boolean is written as text that CBool reads back in
    ''' RetornaConfiguracaoGeral.
    ''' </summary>
    Public Sub SalvarConfiguracaoGeral(config As ConfiguracaoGeral)
        Dim listaConfigs As New List(Of String)
        listaConfigs.Add(CByte(config.QualidadeMinima).ToString())
        listaConfigs.Add(config.MinimoCapturaDigitais.ToString())
        listaConfigs.Add(config.DesativarConferencia.ToString())
        listaConfigs.Add(config.Tolerancia.ToString())
        listaConfigs.Add(config.RotacaoMaxima.ToString())
        listaConfigs.Add(config.ChaveLicenca)

        Dim configs As String = String.Join("|", listaConfigs.ToArray())
        _sessao.SalvarConfig(CONFIG_GERAL_BIO_GALNELIA, configs)
    End Sub

    ''' <summary>
    ''' Starts from defaults (medium quality, 3 captures, tolerance 70, rotation 90) that last only
    ''' when nothing is stored. A stored record needs at least five fields, and the license key is
    ''' read only when a sixth field exists.
    ''' </summary>
    Public Function RetornaConfiguracaoGeral() As ConfiguracaoGeral
        Dim config As New ConfiguracaoGeral
        config.QualidadeMinima = QualidadeBiometria.Media
        config.MinimoCapturaDigitais = 3
        config.DesativarConferencia = False
        config.Tolerancia = 70
        config.RotacaoMaxima = 90
        config.ChaveLicenca = String.Empty

        Dim configs As String = _sessao.LerConfig(CONFIG_GERAL_BIO_GALNELIA)
        If Not String.IsNullOrEmpty(configs) Then
            Dim opcoes() As String = configs.Split("|"c)

            config.QualidadeMinima = CType(CByte(opcoes(0)), QualidadeBiometria)
            config.MinimoCapturaDigitais = CByte(opcoes(1))
            config.DesativarConferencia = CBool(opcoes(2))
            config.Tolerancia = CByte(opcoes(3))
            config.RotacaoMaxima = CByte(opcoes(4))
            If opcoes.Length > 5 Then
                config.ChaveLicenca = opcoes(5)
            End If
        End If

        Return config
    End Function

    ''' <summary>
    ''' Runs the license installer from the application folder with the key as its argument.
    ''' CaminhoApp is concatenated directly, so it has to end with a separator. Failures to start
    ''' the installer are ignored.
    ''' </summary>
    Public Sub InstalarLicenca(chave As String)
        Try
            Process.Start(_sessao.CaminhoApp & "InstalaLicencaBioGalnelia.exe", chave)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists scanners by starting the core and pumping messages for 3 seconds so plug events can
    ''' fill _listaScanners. The core is shut down again when the wait ends. Errors are reported in
    ''' the returned structure, and lista receives whatever was collected, possibly nothing.
    ''' </summary>
    Public Function RetornaListaScanners(ByRef lista() As String) As stuRESPOSTA_OFFLINE
        Dim ret As New stuRESPOSTA_OFFLINE

        ' Stops onStatus from starting capture or raising events for these temporary plug
        ' notifications.
        _listandoScanners = True

        Dim acao As AcaoGriaule = Sub()
                                      Dim t0 As DateTime = Now
                                      Do While (Now - t0).TotalSeconds < 3
                                          Thread.Sleep(50)
                                          System.Windows.Forms.Application.DoEvents()
                                      Loop
                                  End Sub
        Try
            FazerAlgoGriaule(acao, True)
        Catch ex As FingerprintException
            ret.ErroComunicacao = True
            ret.MensagemErro = MensagemErro(ex.ErrorCode)
            GravaErro(_sessao, ex)
        Catch ex As Exception
            ret.ErroComunicacao = True
            ret.MensagemErro = _sessao.TraduzPalavra("Houve um erro inesperado") & vbNewLine & vbNewLine & _
                _sessao.TraduzPalavra("Mensagem") & ": " & ex.Message

            GravaErro(_sessao, ex)
        End Try

        _listandoScanners = False

        lista = _listaScanners.ToArray()
        Return ret
    End Function

    ''' <summary>
    ''' Does not initialize the core; it relies on the scanners already in _listaScanners and fails
    ''' at once when none is plugged in. The next image the core delivers goes to enrolment and ends
    ''' the wait. Otherwise the wait fails after 30 seconds or on CancelaCapturaUmaDigital.
    ''' </summary>
    Public Function CapturarUmaDigital(templateComparar() As Byte) As ScannersDigitais.TemplateScanner
        Try
            CriaGriauleCore()

            _dadosTemplate = New ScannersDigitais.TemplateScanner()

            If _listaScanners.Count = 0 Then
                _dadosTemplate.Falha = True
                _dadosTemplate.MensagemFalha = _sessao.TraduzPalavra("Não foi possível inicializar comunicação com o scanner")
                Return _dadosTemplate
            End If

            ' Enrolment is started only when no template to compare is given.
            If templateComparar Is Nothing Then
                _griauleCore.StartEnroll()
            End If

            _capturandoTemplate = True
            _cancelaCapturaTemplate = False

            Dim t0 As DateTime = Now
            ' Pumps the message queue so the UI and CancelaCapturaUmaDigital can run during the
            ' wait. _griauleCore_onImage clears the flag when an image arrives.
            Do While _capturandoTemplate
                Thread.Sleep(50)
                System.Windows.Forms.Application.DoEvents()

                If (Now - t0).TotalSeconds >= 30 Then
                    _dadosTemplate.Falha = True
                    _dadosTemplate.MensagemFalha = _sessao.TraduzPalavra("Tempo limite excedido")
                    Exit Do
                End If

                If _cancelaCapturaTemplate Then
                    _dadosTemplate.Falha = True
                    _dadosTemplate.MensagemFalha = _sessao.TraduzPalavra("Processo cancelado")
                    Exit Do
                End If
            Loop

            ' Clears the flag on timeout or cancel so later images go back to online matching.
            If _dadosTemplate.Falha Then
                _capturandoTemplate = False
                Return _dadosTemplate
            End If

        Catch ex As Exception
            GravaErro(_sessao, ex)

            _dadosTemplate.Falha = True
            _dadosTemplate.MensagemFalha = _sessao.TraduzPalavra("Houve um erro inesperado") & " " & _
                _sessao.TraduzPalavra("ao comunicar com o scanner")
        End Try

        Return _dadosTemplate
    End Function

    ''' <summary>
    ''' Sets the flag polled by the wait loop in CapturarUmaDigital, which sees it within about 50
    ''' ms.
    ''' </summary>
    Public Sub CancelaCapturaUmaDigital()
        _cancelaCapturaTemplate = True
    End Sub

    ''' <summary>
    ''' Reloads the settings on every call. Returns True when the template matches any loaded
    ''' template other than record digitalId, meaning the fingerprint already belongs to a stored
    ''' record. With checking disabled, or with no templates loaded, the result is False.
    ''' </summary>
    Public Function ConferirDigital(template() As Byte, digitalId As Integer) As Boolean
        _configsGriaule = RetornaConfiguracaoGeral()

        If _configsGriaule.DesativarConferencia Then
            Return False
        End If

        Dim t As New FingerprintTemplate()
        t.Buffer = template
        t.Size = template.Length

        Return Match(t, digitalId) <> 0
    End Function

    ''' <summary>
    ''' Equipment has to be added before IniciarOnline, which sizes the per-equipment arrays from
    ''' this list.
    ''' </summary>
    Public Sub AdicionarEquipamentoOnline(equip As Equipamentos.stuEQUIPAMENTO)
        _listaEquipsOnline.Add(equip)
        _ultimoScannerAcesso.Add(String.Empty)
    End Sub

    ''' <summary>
    ''' Starts the online worker only once; a call while it is running does nothing. Each equipment
    ''' record is reloaded and its settings parsed on the calling thread before the worker starts.
    ''' </summary>
    Public Sub IniciarOnline()
        Dim eq As New Equipamentos(_sessao)

        If _threadOnline IsNot Nothing Then
            Return
        End If

        _pararOnline = False

        ' Resized and cleared so the indexes match _listaEquipsOnline even after a restart.
        Array.Resize(_portasComunicacao, _listaEquipsOnline.Count)
        Array.Clear(_portasComunicacao, 0, _portasComunicacao.Length)

        Array.Resize(_listaEstadoLPT, _listaEquipsOnline.Count)
        Array.Clear(_listaEstadoLPT, 0, _listaEstadoLPT.Length)

        Array.Resize(_listaEquipsConfigs, _listaEquipsOnline.Count)
        Array.Clear(_listaEquipsConfigs, 0, _listaEquipsConfigs.Length)

        For i As Integer = 0 To _listaEquipsOnline.Count - 1
            eq.LocalizarEquipamento(_listaEquipsOnline(i).ID, _listaEquipsOnline(i))
            _listaEquipsConfigs(i) = RetornaConfigs(_listaEquipsOnline(i).Config)
        Next

        ' The whole online session runs inside FazerAlgoGriaule, so the core stays initialized and
        ' capturing until this action returns.
        Dim acao As AcaoGriaule = Sub()
                                      For i As Integer = 0 To _listaEquipsOnline.Count - 1
                                          If _listaEquipsConfigs(i).TipoCatraca <> TipoCatraca.Desativado Then
                                              Try
                                                  ' Serial ports are opened by the name "COM" plus the
                                                  ' configured number. LPT equipment has its data pins
                                                  ' switched off and its status register stored as the
                                                  ' baseline, and port numbers other than 1 and 2 are
                                                  ' left untouched. A failure is logged, and the
                                                  ' remaining equipment is still opened.
                                                  If _listaEquipsConfigs(i).TipoComunicacaoCatraca = TipoComunicacao.Serial Then
                                                      _portasComunicacao(i) = New SerialPort("COM" & _listaEquipsConfigs(i).PortaComunicacaoCatraca.ToString())
                                                      _portasComunicacao(i).Open()
                                                  Else
                                                      Select Case _listaEquipsConfigs(i).PortaComunicacaoCatraca
                                                          Case 1
                                                              LigaPinosLpt(PortaLpt.Lpt1, PinoAcionar.PINO_0)
                                                              _listaEstadoLPT(i) = LeEstadoLPT(RegistradorStatusLpt.Lpt1)
                                                          Case 2
                                                              LigaPinosLpt(PortaLpt.Lpt2, PinoAcionar.PINO_0)
                                                              _listaEstadoLPT(i) = LeEstadoLPT(RegistradorStatusLpt.Lpt2)
                                                      End Select
                                                  End If
                                              Catch ex As Exception
                                                  GravaErro(_sessao, ex)
                                              End Try
                                          End If
                                      Next

                                      Try
                                      ' Templates are loaded before polling starts; the timer
                                      ' first fires 10 seconds later.
                                      CarregarTemplates()
                                      _timerRecarregarDigitais = New System.Threading.Timer(AddressOf _timerRecarregarDigitais_Tick, Nothing, 10000, 10000)
                                      Thread.Sleep(1000)

                                      ' Polls every active equipment about every 50 ms until
                                      ' PararOnline sets the flag.
                                      Do While Not _pararOnline
                                          For i As Integer = 0 To _listaEquipsOnline.Count - 1
                                              If _listaEquipsConfigs(i).TipoCatraca <> TipoCatraca.Desativado Then
                                                  If _listaEquipsConfigs(i).TipoComunicacaoCatraca = TipoComunicacao.Serial Then
                                                      MonitoraGiroSerial(i)
                                                  Else
                                                      MonitoraGiroLpt(i)
                                                  End If
                                              End If
                                          Next

                                          Thread.Sleep(50)
                                          System.Windows.Forms.Application.DoEvents()
                                      Loop

                                      Finally
                                      ' Part of the Finally block, so the timer stops and the
                                      ' serial ports are released even when loading or polling
                                      ' throws.
                                      If _timerRecarregarDigitais IsNot Nothing Then _timerRecarregarDigitais.Dispose()

                                      For i As Integer = 0 To _listaEquipsOnline.Count - 1
                                          If _listaEquipsConfigs(i).TipoCatraca <> TipoCatraca.Desativado Then
                                              If _listaEquipsConfigs(i).TipoComunicacaoCatraca = TipoComunicacao.Serial Then
                                                  _portasComunicacao(i).Dispose()
                                              End If
                                          End If
                                      Next
                                      End Try
                                  End Sub

        ' Exceptions from FazerAlgoGriaule end the thread here and are only logged.
        _threadOnline = New Thread(Sub()
                                       Try
                                           FazerAlgoGriaule(acao, True)
                                       Catch exc As Exception
                                           GravaErro(_sessao, exc)
                                       End Try
                                   End Sub)
        _threadOnline.Start()
    End Sub

    ''' <summary>
    ''' Blocks until the worker has finished and the core is finalized, then clears the thread so
    ''' IniciarOnline can start again.
    ''' </summary>
    Public Sub PararOnline()
        _pararOnline = True
        If _threadOnline IsNot Nothing Then
            _threadOnline.Join()
            _threadOnline = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Answers an AcessoOnline event. Unknown equipment, disabled equipment and denied answers are
    ''' ignored.
    ''' </summary>
    Public Sub ResponderOnline(equipamentoId As Integer, resposta As stuRESPOSTA_ONLINE)
        Dim indiceEquipamento As Integer = -1
        For i As Integer = 0 To _listaEquipsOnline.Count - 1
            If _listaEquipsOnline(i).ID = equipamentoId Then
                indiceEquipamento = i
                Exit For
            End If
        Next

        If indiceEquipamento = -1 Then
            Return
        End If

        If _listaEquipsConfigs(indiceEquipamento).TipoCatraca = TipoCatraca.Desativado Then
            Return
        End If

        If resposta.Liberacao <> TiposRespostaOnline.Negado Then
            Dim sentidoLiberacao As Sentido
            ' With automatic side, the direction follows the answer, and any other answer value
            ' leaves the default, Ambos. Otherwise the reader of the last access decides: Leitor2
            ' uses SentidoLeitor2, and anything else uses SentidoLeitor1.
            If _listaEquipsOnline(indiceEquipamento).LadoAutomatico Then
                Select Case resposta.Liberacao
                    Case TiposRespostaOnline.Entrada
                        sentidoLiberacao = Sentido.Entrada
                    Case TiposRespostaOnline.Saida
                        sentidoLiberacao = Sentido.Saida
                    Case TiposRespostaOnline.AmbosOsLados
                        sentidoLiberacao = Sentido.Ambos
                End Select
            Else
                If _ultimoScannerAcesso(indiceEquipamento) = _listaEquipsConfigs(indiceEquipamento).Leitor2 Then
                    sentidoLiberacao = _listaEquipsConfigs(indiceEquipamento).SentidoLeitor2
                Else
                    sentidoLiberacao = _listaEquipsConfigs(indiceEquipamento).SentidoLeitor1
                End If
            End If


            ' Actuation runs on its own thread because AcionaSerial can wait up to 10 seconds for
            ' the arm to turn.
            If _listaEquipsConfigs(indiceEquipamento).TipoComunicacaoCatraca = TipoComunicacao.Lpt Then
                Dim rt As New Thread(Sub() AcionaLpt(indiceEquipamento, sentidoLiberacao, TipoLiberacao.LiberarUm))
                rt.Start()
            Else
                Dim rt As New Thread(Sub() AcionaSerial(indiceEquipamento, sentidoLiberacao, TipoLiberacao.LiberarUm))
                rt.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' True only when the id is in the online list and its turnstile type is not Desativado.
    ''' </summary>
    Public Function AcionamentoAtivado(equipamentoId As Integer) As Boolean
        Dim indiceEquipamento As Integer = -1
        For i As Integer = 0 To _listaEquipsOnline.Count - 1
            If _listaEquipsOnline(i).ID = equipamentoId Then
                indiceEquipamento = i
                Exit For
            End If
        Next

        If indiceEquipamento = -1 Then
            Return False
        End If

        Return _listaEquipsConfigs(indiceEquipamento).TipoCatraca <> TipoCatraca.Desativado
    End Function

    ''' <summary>
    ''' Releases both directions on the calling thread, so the call blocks for the pulse or the
    ''' sensor wait. It needs the config array that IniciarOnline builds.
    ''' </summary>
    Public Sub LiberarAcesso(equipamentoId As Integer, tipoLiberacao As TipoLiberacao)
        Dim indiceEquipamento As Integer = -1
        For i As Integer = 0 To _listaEquipsOnline.Count - 1
            If _listaEquipsOnline(i).ID = equipamentoId Then
                indiceEquipamento = i
                Exit For
            End If
        Next

        If indiceEquipamento = -1 Then
            Return
        End If

        If _listaEquipsConfigs(indiceEquipamento).TipoCatraca <> TipoCatraca.Desativado Then
            If _listaEquipsConfigs(indiceEquipamento).TipoComunicacaoCatraca = TipoComunicacao.Serial Then
                AcionaSerial(indiceEquipamento, Sentido.Ambos, tipoLiberacao)
            Else
                AcionaLpt(indiceEquipamento, Sentido.Ambos, tipoLiberacao)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One core object is created on first use and then reused. Because it is declared WithEvents,
    ''' its image and status events reach the handlers below.
    ''' </summary>
    Private Sub CriaGriauleCore()
        If _griauleCore Is Nothing Then
            _griauleCore = New FingerprintCore()
        End If
    End Sub

    ''' <summary>
    ''' Maps the library's negative error codes to translated messages; any other code is shown with
    ''' its number.
    ''' </summary>
    Private Function MensagemErro(codigo_erro As Integer) As String
        Select Case codigo_erro
            Case -1
                Return _sessao.TraduzPalavra("Falha na inicialização")
            Case -2
                Return _sessao.TraduzPalavra("Biblioteca não foi inicializada")
            Case -3
                Return _sessao.TraduzPalavra("Licença não foi encontrada")
            Case -4
                Return _sessao.TraduzPalavra("Licença inválida")
            Case -5
                Return _sessao.TraduzPalavra("Parâmetro não foi informado")
            Case -6
                Return _sessao.TraduzPalavra("Falha inesperada na biblioteca")
            Case -7
                Return _sessao.TraduzPalavra("Falha ao alocar memória")
            Case -8
                Return _sessao.TraduzPalavra("Parâmetros incorretos foram informados")
            Case -9
                Return _sessao.TraduzPalavra("Licença de demonstração da biometria está vencida")
            Case Else
                Return _sessao.TraduzPalavra("Houve um erro inesperado") & " - " & _
                    _sessao.TraduzPalavra("Código") & ": " & codigo_erro.ToString()
        End Select
    End Function

    Private Delegate Sub AcaoGriaule()

    ''' <summary>
    ''' Initializes the core and, when asked, starts capture with tolerance and rotation from
    ''' _configsGriaule. It then runs acao and always finalizes, even when acao throws. Anything
    ''' that needs a live core therefore has to run inside acao.
    ''' </summary>
    Private Sub FazerAlgoGriaule(ByVal acao As AcaoGriaule, ByVal iniciarCaptura As Boolean)
        'inicializa o core biometrico
        CriaGriauleCore()

        ' Cleared before Initialize because the plug status events rebuild the list.
        _listaScanners.Clear()
        _griauleCore.Initialize()

        If iniciarCaptura Then
            _griauleCore.CaptureInitialize()

            _griauleCore.SetIdentifyParameters(CInt(_configsGriaule.Tolerancia), _
                                               CInt(_configsGriaule.RotacaoMaxima))

            _griauleCore.SetVerifyParameters(CInt(_configsGriaule.Tolerancia), _
                                             CInt(_configsGriaule.RotacaoMaxima))
        End If

        'faz algo!
        Try
            If acao IsNot Nothing Then acao.Invoke()
        Finally
            If iniciarCaptura Then
                'finaliza a captura
                _griauleCore.CaptureFinalize()
            End If

            _griauleCore.Finalizer()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a worker thread for each image. It finds the equipment that owns the scanner,
    ''' checking Leitor1 before Leitor2 for each equipment. Images from scanners not assigned to any
    ''' equipment are ignored.
    ''' </summary>
    Private Sub ProcessaAcessoOnline(scanner As String, template As FingerprintTemplate)
        Dim indiceEquipamento As Integer = -1
        Dim sentidoAcesso As Sentido
        Dim cons As New Consultas(_sessao)

        For i As Integer = 0 To _listaEquipsOnline.Count - 1
            If _listaEquipsConfigs(i).Leitor1.Equals(scanner) Then
                indiceEquipamento = i
                sentidoAcesso = _listaEquipsConfigs(i).SentidoLeitor1
                Exit For
            End If

            If _listaEquipsConfigs(i).Leitor2.Equals(scanner) Then
                indiceEquipamento = i
                sentidoAcesso = _listaEquipsConfigs(i).SentidoLeitor2
                Exit For
            End If
        Next

        If indiceEquipamento = -1 Then
            Exit Sub
        End If

        ' Ignoring id 0 excludes no real record; a result of 0 means no match.
        Dim pessoaId As Integer = Match(template, 0)
        If pessoaId = 0 Then
            SalvaRegistroEvento(_sessao.TraduzPalavra("Digital não encontrada"))
        Else
            Dim matricula As String = ""
            Dim semDigital As Boolean = False

            ' Reads the person's identifier and the sem_digital flag, with the id passed as a
            ' parameter.
            cons.PreparaSelectComando("select n_identificador, sem_digital from pessoas where id = @id", 0)
            cons.Insere_Parametro("@id", pessoaId, TiposCampos.Inteiro)

            Dim t As DataTable = cons.RetornaSelectComando()
            Try
                If t.Rows.Count > 0 Then
                    If Not t.Rows(0)("n_identificador") Is DBNull.Value Then
                        matricula = t.Rows(0)("n_identificador").ToString()
                    End If

                    semDigital = CBool(t.Rows(0)("sem_digital"))
                End If
            Finally
                If t IsNot Nothing Then
                    t.Dispose()
                End If
            End Try


            ' An access without an identifier is logged instead of raised, and the last scanner is
            ' left unchanged.
            If String.IsNullOrEmpty(matricula) Then
                SalvaRegistroEvento(_sessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") & " " & _
                                    _sessao.TraduzPalavra("não encontrado").ToLower())
            Else
                ' Stored before raising the event so that ResponderOnline, called from the
                ' handler, sees this scanner.
                _ultimoScannerAcesso(indiceEquipamento) = scanner
                RaiseEvent AcessoOnline(pessoaId, matricula, _listaEquipsOnline(indiceEquipamento).ID, sentidoAcesso, semDigital)
            End If
        End If
    End Sub

    Private Sub SalvaRegistroEvento(descricao As String)
        SalvaRegistroEvento(descricao, 0)
    End Sub

    ''' <summary>
    ''' Logs an urgent event dated today, with the time passed to Segundos as HH:mm:ss text.
    ''' </summary>
    Private Sub SalvaRegistroEvento(ByVal descricao As String, pessoaId As Integer)
        Dim eventoReg As New EventosRegistros(_sessao, False)
        Dim reg As New EventosRegistros.stuREGISTRO
        reg.Descricao = descricao
        reg.Data = Now.Date
        reg.Hora = Segundos(Now.ToString("HH:mm:ss"))
        reg.ProcessoID = 0
        reg.PessoaID = pessoaId
        reg.Tipo = EventosRegistros.TipoEventoRegistro.Urgente
        eventoReg.IncluirRegistro(reg)
    End Sub

    ''' <summary>
    ''' Returns the PessoaId of a template that Verify accepts, or 0. Above 200 templates the list
    ''' is cut into one slice per processor: 1000 templates on 4 processors give ceil(1000/4)=250
    ''' per slice, from 0-249 to 750-999. A slice starting past the end runs no iterations. Every
    ''' slice stops once any slice has stored a match.
    ''' </summary>
    Private Function Match(ByVal template As FingerprintTemplate, digitalIdIgnorar As Integer) As Integer
        ' Local reference, so a reload that swaps _listaTemplates does not change the list during
        ' the search.
        Dim lista As List(Of DadosTemplateOnline) = _listaTemplates
        Dim encontrado As Integer = 0
        Dim dividir As Integer = 1
        If lista.Count > 200 Then
            dividir = Environment.ProcessorCount
        End If

        Dim threads As New List(Of Thread)
        For x As Integer = 1 To dividir
            Dim idx As Integer = x - 1

            Dim threadMatch As Thread = New Thread(Sub()
                                                       Try
                                                           Dim a As Integer = CInt(Math.Ceiling(lista.Count / dividir))
                                                           Dim inicio As Integer = a * idx
                                                           ' The last slice is clipped: 201 templates in 8
                                                           ' slices give 26 per slice, and the eighth slice
                                                           ' runs from 182 to 200.
                                                           Dim final As Integer = If(inicio + a >= lista.Count, lista.Count - 1, inicio + a - 1)

                                                           For i As Integer = inicio To final
                                                               If encontrado > 0 Then Exit For
                                                               ' Skips the caller's own record so ConferirDigital
                                                               ' does not match a fingerprint against itself.
                                                               If lista(i).DigitalId = digitalIdIgnorar Then Continue For

                                                               Dim score As Integer
                                                               If _griauleCore.Verify(lista(i).Template, template, score) = 1 Then
                                                                   encontrado = lista(i).PessoaId
                                                               End If
                                                           Next
                                                       Catch exc As Exception
                                                           GravaErro(_sessao, exc)
                                                       End Try
                                                   End Sub)

            threads.Add(threadMatch)
        Next

        ' The Join loop below blocks until all slices finish.
        For Each t As Thread In threads
            t.Start()
        Next

        For Each t As Thread In threads
            If t IsNot Nothing Then
                t.Join()
            End If
        Next

        Return encontrado
    End Function

    ''' <summary>
    ''' Full reload of tipo_biometria 7 templates ordered by id, so the last row holds the highest
    ''' id. A null quality becomes Integer.MinValue. The new list is built separately and swapped in
    ''' with one assignment.
    ''' </summary>
    Private Sub CarregarTemplates()
        Dim cons As New Consultas(_sessao)

        Dim novaLista As New List(Of DadosTemplateOnline)
        Dim t As DataTable = cons.RetornaTabela("select id, pessoa_id, template, template_qualidade from pessoas_digitais where tipo_biometria = " & CStr(7) & " order by id", 0, False)
        Try
            _ultQuantidadeDigitais = t.Rows.Count
            If _ultQuantidadeDigitais > 0 Then
                _ultIdDigitais = CInt(t.Rows(t.Rows.Count - 1)("id"))
            Else
                _ultIdDigitais = 0
            End If

            For Each dr As DataRow In t.Rows
                Dim template As New FingerprintTemplate()
                template.Buffer = CType(dr("template"), Byte())
                template.Size = template.Buffer.Length
                template.Quality = If(IsDBNull(dr("template_qualidade")), Integer.MinValue, CInt(dr("template_qualidade")))
                novaLista.Add(New DadosTemplateOnline(CInt(dr("id")), CInt(dr("pessoa_id")), template))
            Next
            _listaTemplates = novaLista
        Finally
            If t IsNot Nothing Then
                t.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a timer thread. A drop in the row count, from deletions, forces a full reload;
    ''' otherwise only rows with an id above the last one seen are appended. Example: last count 120
    ''' and last id 450, plus three new rows with ids 451 to 453, give count 123 and last id 453.
    ''' </summary>
    Private Sub _timerRecarregarDigitais_Tick(state As Object)
        Dim cons As New Consultas(_sessao)
        Dim t As DataTable = cons.RetornaTabela("select count(id) as c from pessoas_digitais where tipo_biometria = " & _
                                                CStr(7), 0, False)
        Try
            If CInt(t.Rows(0)("c")) < _ultQuantidadeDigitais Then
                CarregarTemplates()
                Exit Sub
            End If
        Finally
            If t IsNot Nothing Then
                t.Dispose()
            End If
        End Try

        Dim t1 As DataTable = cons.RetornaTabela("select id, pessoa_id, template, template_qualidade from " & _
                                                 "pessoas_digitais where tipo_biometria = " & CStr(7) & _
                                                 " and id > " & CStr(_ultIdDigitais) & "order by id", 0, False)
        Try
            If t1.Rows.Count > 0 Then
                _ultQuantidadeDigitais += t1.Rows.Count
                _ultIdDigitais = CInt(t1.Rows(t1.Rows.Count - 1)("id"))

                ' Copies the current list and appends to the copy, so Match keeps using the old
                ' list until the assignment.
                Dim novaLista As New List(Of DadosTemplateOnline)(_listaTemplates)
                For Each dr As DataRow In t1.Rows
                    Dim template As New FingerprintTemplate()
                    template.Buffer = CType(dr("template"), Byte())
                    template.Size = template.Buffer.Length
                    template.Quality = If(IsDBNull(dr("template_qualidade")), Integer.MinValue, CInt(dr("template_qualidade")))
                    novaLista.Add(New DadosTemplateOnline(CInt(dr("id")), CInt(dr("pessoa_id")), template))
                Next
                _listaTemplates = novaLista
            End If
        Finally
            If t1 IsNot Nothing Then
                t1.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the pin mask to the data register of LPT1 or LPT2; other port numbers do nothing.
    ''' Ambos ORs both masks: entry pin 2 and exit pin 3 give 1 Or 2 = 3.
    ''' </summary>
    Private Sub AcionaLpt(indiceEquipamento As Integer, sentidoAcionar As Sentido, liberacao As TipoLiberacao)
        Try
            Dim pino As PinoAcionar = PinoAcionar.PINO_0
            Dim porta As PortaLpt

            Select Case _listaEquipsConfigs(indiceEquipamento).PortaComunicacaoCatraca
                Case 1
                    porta = PortaLpt.Lpt1
                Case 2
                    porta = PortaLpt.Lpt2
                Case Else
                    Exit Sub
            End Select

            Select Case sentidoAcionar
                Case Sentido.Entrada
                    pino = NumeroParaPino(_listaEquipsConfigs(indiceEquipamento).PinoAcionaEntrada)
                Case Sentido.Saida
                    pino = NumeroParaPino(_listaEquipsConfigs(indiceEquipamento).PinoAcionaSaida)
                Case Sentido.Ambos
                    pino = NumeroParaPino(_listaEquipsConfigs(indiceEquipamento).PinoAcionaEntrada) Or _
                        NumeroParaPino(_listaEquipsConfigs(indiceEquipamento).PinoAcionaSaida)
            End Select

            ' Each write sets all eight data pins, so the later PINO_0 write switches off
            ' everything on that port. LiberarUm therefore gives a 100 ms pulse.
            If liberacao = TipoLiberacao.LiberarUm Or liberacao = TipoLiberacao.LiberarContinuo Then
                LigaPinosLpt(porta, pino)
            End If

            Thread.Sleep(100)

            If liberacao = TipoLiberacao.LiberarUm Or liberacao = TipoLiberacao.LiberarContinuoCancela Then
                LigaPinosLpt(porta, PinoAcionar.PINO_0)
            End If
        Catch ex As Exception
            GravaErro(_sessao, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the status register with the baseline read at startup. A difference raises
    ''' GirouBraco, without direction, on a new thread so that handlers do not hold up the polling
    ''' loop.
    ''' </summary>
    Private Sub MonitoraGiroLpt(indiceEquipamento As Integer)
        Try
            Dim portaSelecionada As RegistradorStatusLpt
            Select Case _listaEquipsConfigs(indiceEquipamento).PortaComunicacaoCatraca
                Case 1
                    portaSelecionada = RegistradorStatusLpt.Lpt1
                Case 2
                    portaSelecionada = RegistradorStatusLpt.Lpt2
                Case Else
                    Exit Sub
            End Select

            Dim leituraAtual As Byte = LeEstadoLPT(portaSelecionada)
            If leituraAtual <> _listaEstadoLPT(indiceEquipamento) Then
                Dim rt As New Thread(Sub() RaiseEvent GirouBraco(_listaEquipsOnline(indiceEquipamento).ID, Nothing))
                rt.Start()
            End If
        Catch ex As Exception
            GravaErro(_sessao, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Raises the serial pins for the direction, waits, and then lowers them for LiberarUm and
    ''' LiberarContinuoCancela.
    ''' </summary>
    Private Sub AcionaSerial(indiceEquipamento As Integer, sentidoAcionar As Sentido, liberacao As TipoLiberacao)
        Try
            Dim lista As New List(Of Byte)

            Select Case sentidoAcionar
                Case Sentido.Entrada
                    lista.Add(_listaEquipsConfigs(indiceEquipamento).PinoAcionaEntrada)
                Case Sentido.Saida
                    lista.Add(_listaEquipsConfigs(indiceEquipamento).PinoAcionaSaida)
                Case Sentido.Ambos
                    lista.Add(_listaEquipsConfigs(indiceEquipamento).PinoAcionaEntrada)
                    lista.Add(_listaEquipsConfigs(indiceEquipamento).PinoAcionaSaida)
            End Select

            _girou = False
            If liberacao = TipoLiberacao.LiberarUm Or liberacao = TipoLiberacao.LiberarContinuo Then
                LigaPinosSerial(indiceEquipamento, True, lista.ToArray())
            End If

            ' The first preset model waits up to 60 × 100 ms (6 seconds) and manual configuration
            ' up to 100 × 100 ms (10 seconds). Both stop early once MonitoraGiroSerial reports a
            ' turn. Other models hold the pins for 100 ms.
            If _listaEquipsConfigs(indiceEquipamento).TipoCatraca = TipoCatraca.HenryCatracaSemiEletronica Then
                Dim i As Integer = 1
                Do
                    Thread.Sleep(100)

                    If _girou Then
                        Exit Do
                    End If

                    i += 1
                Loop While i <= 60
            ElseIf _listaEquipsConfigs(indiceEquipamento).TipoCatraca = TipoCatraca.ConfiguracaoManual Then
                Dim i As Integer = 1
                Do
                    Thread.Sleep(100)

                    If _girou Then
                        Exit Do
                    End If

                    i += 1
                Loop While i <= 100
            Else
                Thread.Sleep(100)
            End If

            If liberacao = TipoLiberacao.LiberarUm Or liberacao = TipoLiberacao.LiberarContinuoCancela Then
                LigaPinosSerial(indiceEquipamento, False, lista.ToArray())
            End If
        Catch ex As Exception
            GravaErro(_sessao, ex)
        End Try
    End Sub

    ''' <summary>
    ''' With one sensor pin set and the other 0, any rising edge counts as a turn without direction.
    ''' With both 0, pin 0 never reads True, so no turn is reported. With both set, entry gives 'E'
    ''' and exit gives 'S', and the same pin for both reports 'E'.
    ''' </summary>
    Private Sub MonitoraGiroSerial(indiceEquipamento As Integer)
        Try
            Dim sensorEntrada As Byte = _listaEquipsConfigs(indiceEquipamento).PinoSensorEntrada
            Dim sensorSaida As Byte = _listaEquipsConfigs(indiceEquipamento).PinoSensorSaida

            If sensorEntrada = 0 Or sensorSaida = 0 Then
                Dim pinoValido As Byte = If(sensorEntrada = 0, sensorSaida, sensorEntrada)
                If LeEstadoPinoSerial(indiceEquipamento, pinoValido) Then
                    _girou = True
                    Dim rt As New Thread(Sub() RaiseEvent GirouBraco(_listaEquipsOnline(indiceEquipamento).ID, Nothing))
                    rt.Start()
                End If
            Else
                If LeEstadoPinoSerial(indiceEquipamento, sensorEntrada) Then
                    _girou = True
                    Dim rt As New Thread(Sub() RaiseEvent GirouBraco(_listaEquipsOnline(indiceEquipamento).ID, "E"c))
                    rt.Start()
                End If

                If LeEstadoPinoSerial(indiceEquipamento, sensorSaida) Then
                    _girou = True
                    Dim rt As New Thread(Sub() RaiseEvent GirouBraco(_listaEquipsOnline(indiceEquipamento).ID, _
                                                                     If(sensorEntrada <> sensorSaida, "S"c, "E"c)))
                    rt.Start()
                End If
            End If
        Catch ex As Exception
            GravaErro(_sessao, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Raised by the core for each captured image. During enrolment, the Enroll state becomes
    ''' Qualidade and the template buffer and image are stored. Otherwise a template is extracted
    ''' and matched on a new thread, with the source's text as the scanner identifier.
    ''' </summary>
    Private Sub _griauleCore_onImage(source As Object, ie As ImageEventArgs) Handles _griauleCore.onImage
        Try
            Dim templateLido As New FingerprintTemplate()

            If _capturandoTemplate Then
                Dim resp As GrEnrollState = _griauleCore.Enroll(ie.RawImage, templateLido, GrTemplateFormat.Default)

                _dadosTemplate.Imagem = ie.RawImage.Image
                _dadosTemplate.Qualidade = CInt(resp)
                _dadosTemplate.Template = templateLido.Buffer
            Else
                _griauleCore.Extract(ie.RawImage, templateLido)

                Dim rt As New Thread(Sub() ProcessaAcessoOnline(source.ToString(), templateLido))
                rt.Start()
            End If
        Catch ex As Exception
            GravaErro(_sessao, ex)
        End Try

        ' Cleared after every image, even one that failed, which ends the wait in
        ' CapturarUmaDigital.
        _capturandoTemplate = False
    End Sub

    ''' <summary>
    ''' Keeps _listaScanners in step with plug and unplug events, skipping the "File" source.
    ''' Outside scanner listing, it also reports state changes of Leitor1 scanners and starts or
    ''' stops capture on the scanner.
    ''' </summary>
    Private Sub _griauleCore_onStatus(source As Object, se As StatusEventArgs) Handles _griauleCore.onStatus
        If source.Equals("File") Then
            Return
        End If

        If se.StatusEventType = StatusEventType.SENSOR_PLUG Then
            _listaScanners.Add(source.ToString())
        ElseIf _listaScanners.Contains(source.ToString()) Then
            _listaScanners.Remove(source.ToString())
        End If

        If Not _listandoScanners Then
            If _listaEquipsOnline.Count > 0 Then
                For i As Integer = 0 To _listaEquipsOnline.Count - 1
                    ' Only Leitor1 is checked, and only the first equipment using that scanner is
                    ' reported.
                    If _listaEquipsConfigs(i).Leitor1 = source.ToString() Then
                        Dim rt As New Thread(Sub() RaiseEvent EstadoComunicacao(_listaEquipsOnline(i).ID, se.StatusEventType = StatusEventType.SENSOR_PLUG))
                        rt.Start()
                        Exit For
                    End If
                Next
            End If

            If se.StatusEventType = StatusEventType.SENSOR_PLUG Then
                _griauleCore.StartCapture(source)
            Else
                _griauleCore.StopCapture(source)
            End If
        End If
    End Sub

End Class
