Imports System.Runtime.InteropServices
Imports System.Drawing

''' <summary>
''' Classe de acesso a impressora Diebold
''' </summary>
Public Class Diebold

    Private Const MECAFCOD_RET_DLLNOTLOAD As Integer = -1
    Private Const MECAFCOD_RET_SUCESSO As Integer = 0
    Private Const MECAFCOD_RET_FALHA As Integer = 1
    Private Const MECAFCOD_RET_ARGINVAL As Integer = 2
    Private Const MECAFCOD_RET_ERRALOCMEM As Integer = 3
    Private Const MECAFCOD_RET_ERRLOCKMEM As Integer = 4
    Private Const MECAFCOD_RET_TIMEOUT As Integer = 5
    Private Const MECAFCOD_RET_ERRCOMUNICACAO As Integer = 6
    Private Const MECAFCOD_RET_CMDEXEC As Integer = 7
    Private Const MECAFCOD_RET_ARQINIINVAL As Integer = 8
    Private Const MECAFCOD_RET_DISPNOTOPEN As Integer = 9
    Private Const MECAFCOD_RET_ERROPENSER As Integer = 10
    Private Const MECAFCOD_RET_ERRCONF As Integer = 11
    Private Const MECAFCOD_RET_PROGSER As Integer = 12
    Private Const MECAFCOD_RET_DEFTAMBUF As Integer = 13
    Private Const MECAFCOD_RET_PROGTIMEOUTS As Integer = 14
    Private Const MECAFCOD_RET_EVENTREAD As Integer = 15
    Private Const MECAFCOD_RET_EVENTWRITE As Integer = 16
    Private Const MECAFCOD_RET_ARGPORTA As Integer = 20
    Private Const MECAFCOD_RET_ARGVELOC As Integer = 21
    Private Const MECAFCOD_RET_ARGPARID As Integer = 22
    Private Const MECAFCOD_RET_ARGNUMBITS As Integer = 23
    Private Const MECAFCOD_RET_ARGSTOPBITS As Integer = 24
    Private Const MECAFCOD_RET_DISPOPEN As Integer = 80
    Private Const MECAFCOD_RET_NUMDISPINVAL As Integer = 81
    Private Const MECAFCOD_RET_CMDNOTFOUND As Integer = 82
    Private Const MECAFCOD_RET_DRIVERBUSY As Integer = 83
    Private Const MECAFCOD_RET_EOP As Integer = 84
    Private Const ESC As Char = Chr(27)
    Private Const HT As String = Chr(9)
    Private Const LF As String = Chr(10)
    Private Const VT As String = Chr(11)
    Private Const FF As String = Chr(12)
    Private Const SO As String = Chr(14)
    Private Const SI As String = Chr(15)
    Private Const GUIL As String = Chr(17)

    Private _Porta As String
    Private minhaSESSAO As Sessao

    Public Enum TEstiloFonte
        Normal
        Condensado
        Expandido
        Italico
        Enfatizado
        Sublinhado
        AlturaDupla
    End Enum

    Public Enum TLogNivel
        Padrao = &H0
        Basico = &H1
        Medio = &H2
        Avancado = &H3
        Maximo = &H4
    End Enum

    Public Enum TLogCamada
        CamadaGenerica = &H0
        CamadaSerial = &H1
        CamadaParalela = &H2
        TodasCamdas = &H3
        CamadaUSB = &H4
    End Enum

    Public Enum TComunicacao
        Serial
        LPT
        USB
    End Enum

    Public Enum TCtrlFluxo
        Nenhum
        CTS_RTS
        XOn_XOff
    End Enum

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_AbrirDispositivo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String, ByVal Baudrate As Integer, ByVal Paridade As Char, ByVal NumBits As Integer, ByVal NumStopbits As Integer, ByVal CtrlFluxo As Integer) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_FecharDispositivo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_ConfigurarTimeoutsRXTX(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String, ByVal TimeOutRX As Integer, ByVal TimeOutTX As Integer) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_EscrevernoDispositivo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Buffer As String, ByVal NumBytes As Integer, ByRef BytesEscritos As Integer) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_LeroDispositivo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Buffer As String, ByVal NumBytes As Integer, ByRef BytesLidos As Integer) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_PreparaImpressao(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_AguardaImpressao(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String, ByVal Timeout As Integer) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_AguardaImpressaoStr(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Timeout As String) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_StatusDoDispositivo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Porta As String, ByRef Status As Byte) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_AtivarLOG(ByVal Camada As Integer, ByVal Nivel As Integer) As Integer
    End Function

    <DllImport("MEGENCOM32.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)>
    Private Shared Function MEGENCOM32_DesativarLOG(ByVal Camada As Integer) As Integer
    End Function

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Verifica se foi copiado o arquivo MEGENCOM32.dll
    ''' </summary>
    Public Function FaltaArquivoComu() As String
        ' CaminhoApp is joined to the file name with no separator, so it must end with a path
        ' separator or the check always fails.
        If Not System.IO.File.Exists(minhaSESSAO.CaminhoApp & "MEGENCOM32.dll") Then
            Return "Pacote Diebold" & vbNewLine & "Arquivo MEGENCOM32.dll não encontrado"
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Abre uma conexão com a impressora
    ''' </summary>
    ''' <param name="Tipo">Tipo da porta a ser aberta</param>
    ''' <param name="Porta">Número da porta.</param>
    Public Function AbrirComunicacao(Tipo As TComunicacao, Porta As Integer) As String
        ' Speed, data bits and stop bits go as 0, and Nothing as a Char goes as Chr(0).
        Return AbrirComunicacao(Tipo, Porta, 0, Nothing, 0, 0, TCtrlFluxo.Nenhum)
    End Function

    ''' <summary>
    ''' Abre uma conexão com uma impressora.
    ''' </summary>
    ''' <param name="Tipo">Tipo da porta a ser aberta.</param>
    ''' <param name="Porta">Número da porta.</param>
    ''' <param name="Velocidade">Velocidade de operação do dispositivo (apenas para serial)</param>
    ''' <param name="Paridade">Paridade da conexão serial</param>
    ''' <param name="NumBits">Número de bits de dados trafegados na conexão</param>
    ''' <param name="NumStopBits">Número de stop bits da conexão</param>
    ''' <param name="CtrlFluxo">Método de controle de fluxo de dados</param>
    Public Function AbrirComunicacao(Tipo As TComunicacao, Porta As Integer, Velocidade As Integer, Paridade As Char, NumBits As Integer, NumStopBits As Integer, CtrlFluxo As TCtrlFluxo) As String
        Dim stRetorno As String
        Dim intRetorno As Integer

        ' Every operation runs this check first. A missing DLL then comes back as a message
        ' instead of failing at the first native call.
        stRetorno = FaltaArquivoComu()

        If stRetorno.Length <> 0 Then Return stRetorno

        ' _Porta is set before the open call, so it keeps the new name even when opening
        ' fails, and later calls use that name.
        _Porta = PegaNomePorta(Tipo, Porta)

        intRetorno = MEGENCOM32_AbrirDispositivo(_Porta, Velocidade, Paridade, NumBits, NumStopBits, CtrlFluxo)

        ' Only return code 0 is treated as success. Every other code, including the named ones
        ' above, becomes this method's single fixed message, and the numeric code is not
        ' passed on.
        If intRetorno = MECAFCOD_RET_SUCESSO Then
            Return ""
        End If

        Return "Erro ao abrir comunicação"
    End Function

    ''' <summary>
    ''' Fecha uma conexão com a impressora.
    ''' </summary>
    Public Function FecharDispositivo() As String
        Dim stRetorno As String
        Dim intRetorno As Integer

        stRetorno = FaltaArquivoComu()

        If stRetorno.Length <> 0 Then Return stRetorno

        intRetorno = MEGENCOM32_FecharDispositivo(_Porta)

        If intRetorno = MECAFCOD_RET_SUCESSO Then
            ' The port name is cleared only after a successful close, so a failed close leaves
            ' it in place for another attempt.
            _Porta = ""
            Return ""
        End If

        Return "Erro ao fechar comunicação"
    End Function


    ''' <summary>
    ''' Configura os Timeouts de recepção e transmissão no canal de comunicação informado.
    ''' </summary>
    ''' <param name="TimeoutRX">Timeout de recepção em milisegundos.</param>
    ''' <param name="TimeoutTX">Timeout de transmissão em milisegundos.</param>
    Public Function ConfigurarTimeout(TimeoutRX As Integer, TimeoutTX As Integer) As String
        Dim stRetorno As String
        Dim intRetorno As Integer

        stRetorno = FaltaArquivoComu()

        If stRetorno.Length <> 0 Then Return stRetorno

        intRetorno = MEGENCOM32_ConfigurarTimeoutsRXTX(_Porta, TimeoutRX, TimeoutTX)

        If intRetorno = MECAFCOD_RET_SUCESSO Then
            Return ""
        End If

        Return "Erro ao configurar timeout de envio e recepção"
    End Function

    ''' <summary>
    ''' Ativa a geração de logs para a camada de comunicação.
    ''' </summary>
    ''' <param name="Camada">Tipo da camada a ser selecionada para geração de log.</param>
    ''' <param name="Nivel">Nível de log desejado.</param>
    Public Function AtivarLog(Camada As TLogCamada, Nivel As TLogNivel) As String
        Dim stRetorno As String
        Dim intRetorno As Integer

        stRetorno = FaltaArquivoComu()

        If stRetorno.Length <> 0 Then Return stRetorno

        ' The enum values are passed to the library unchanged as integers. TodasCamdas is 3,
        ' while CamadaUSB is 4.
        intRetorno = MEGENCOM32_AtivarLOG(Camada, Nivel)

        If intRetorno = MECAFCOD_RET_SUCESSO Then
            Return ""
        End If

        Return "Erro ao ativar o log"
    End Function

    ''' <summary>
    ''' Desativa a geração de logs para a camada de comunicação.
    ''' </summary>
    ''' <param name="Camada">Tipo da camada a ser desativada para geração de log.</param>
    Public Function DesativarLog(Camada As TLogCamada) As String
        Dim stRetorno As String
        Dim intRetorno As Integer

        stRetorno = FaltaArquivoComu()

        If stRetorno.Length <> 0 Then Return stRetorno

        intRetorno = MEGENCOM32_DesativarLOG(Camada)

        If intRetorno = MECAFCOD_RET_SUCESSO Then
            Return ""
        End If

        Return "Erro ao desativar o log"
    End Function

    Public Function IniciaImpressao() As String
        Dim stRetorno As String
        Dim intRetorno As Integer

        stRetorno = FaltaArquivoComu()

        If stRetorno.Length <> 0 Then Return stRetorno

        intRetorno = MEGENCOM32_PreparaImpressao(_Porta)

        If intRetorno = MECAFCOD_RET_SUCESSO Then
            Return ""
        End If

        Return "Erro ao preparar impressão"
    End Function

    Public Function FinalizaImpressao() As String
        Dim stRetorno As String
        Dim intRetorno As Integer

        stRetorno = FaltaArquivoComu()

        If stRetorno.Length <> 0 Then Return stRetorno

        ' The wait gives up after 5000 ms. GUIL is sent only when the wait succeeds, and the
        ' write result becomes this method's return value.
        intRetorno = MEGENCOM32_AguardaImpressao(_Porta, 5000)

        If intRetorno = MECAFCOD_RET_SUCESSO Then
            Return Escrever(GUIL)
        End If

        Return "Erro ao finalizar impressão"
    End Function

    Public Function Escrever(Buffer As String) As String
        Dim stRetorno As String
        Dim intRetorno As Integer, intEscritos As Integer

        stRetorno = FaltaArquivoComu()

        If stRetorno.Length <> 0 Then Return stRetorno

        ' NumBytes counts characters, which matches the bytes sent only while each character
        ' converts to one ANSI byte. A Nothing Buffer throws here, after the file check.
        intRetorno = MEGENCOM32_EscrevernoDispositivo(_Porta, Buffer, Buffer.Length, intEscritos)

        If intRetorno = MECAFCOD_RET_SUCESSO Then
            Return ""
        End If

        Return "Erro ao escrever no dispositivo"
    End Function

    Public Function Escrever(Buffer As String, Estilo As TEstiloFonte) As String
        Dim stInicio As String, stFim As String

        stInicio = ""

        ' Only one style applies per call, and Normal adds no prefix.
        Select Case Estilo
            Case TEstiloFonte.AlturaDupla
                stInicio += ESC & "V"
            Case TEstiloFonte.Condensado
                stInicio += ESC & SI
            Case TEstiloFonte.Enfatizado
                stInicio += ESC & "E"
            Case TEstiloFonte.Expandido
                stInicio += ESC & SO
            Case TEstiloFonte.Italico
                stInicio += ESC & "4"
            Case TEstiloFonte.Sublinhado
                stInicio += ESC & "-1"
        End Select

        ' The same ESC "H" suffix follows the text for every style, Normal included.
        stFim = ESC & "H"

        Return Escrever(stInicio & Buffer & stFim)
    End Function

    Public Function NovaLinha() As String
        Return Escrever(LF)
    End Function

    Public Function CodigoBarras(Numero As String) As String
        ' The array holds 7 header characters plus one per digit. For example, "012345678905"
        ' gives 19 characters.
        Dim arrBuffer(6 + Numero.Length) As Char      ' cria um array de chars com o numero de bytes que vou mandar pra impressora

        arrBuffer(0) = ESC      ' primeiro byte é o ESC
        arrBuffer(1) = "|"
        arrBuffer(2) = "1"      ' força a utilização do set A ao invés de escolha automática (padrão)
        arrBuffer(3) = "x"      ' O código de barras será impresso na horizontal
        arrBuffer(4) = Chr(5)   ' codigo de barras UPC_A 
        arrBuffer(5) = Chr(0)   ' todos os códigos de barras UPC_A tem 12 posições
        ' The digit count travels as one character, so Numero must be short enough for its
        ' length to fit in a single byte. A Nothing Numero throws before anything is sent.
        arrBuffer(6) = Chr(Numero.Length)

        ' Digit i of Numero goes to position 7 + i.
        For Pos = 7 To Numero.Length + 6
            arrBuffer(Pos) = Numero(Pos - 7)
        Next

        Return Escrever(arrBuffer)
    End Function

    ''' <summary>
    ''' Imprime uma imagem monocromatica com a largura maxima de 542 pixels.
    ''' As imagens devem ter 542 pixels ou menos de largura, 
    ''' com resolução de 200 dpi. 
    ''' </summary>
    ''' <param name="Img">Imagem bitmap a ser impressa.</param>
    Public Function Imagem(Img As Bitmap) As String
        Dim byteBuf As Byte, arrByte() As Byte
        Dim arrBuf() As Char
        Dim intLarg As Integer, intNumSeg As Integer, intResto As Integer, intAuxBit As Integer, intAuxCol As Integer, intAuxLin As Integer, intSeg As Integer, intInc As Integer
        Dim corPixel As System.Drawing.Color

        intLarg = Img.Width

        ' The limit is 542 = 2 * 256 + 30, so the high count byte is never more than 2.
        If intLarg > 542 Then Return "Tamanho da imagem incompatível"

        ' The column count goes out as two bytes, low then high. For example, a width of 300
        ' gives intResto = 44 and intNumSeg = 1, and the buffer then holds 5 + 300 * 3 = 905
        ' characters.
        intResto = intLarg Mod 256          ' calcula numero de colunas da imagem
        intNumSeg = intLarg \ 256

        ' cria o array de chars pra mandar via comunicação
        ReDim arrBuf(4 + (((intNumSeg * 256) + intResto) * 3))

        arrBuf(0) = ESC         ' ESC Z. para impressoras EPSON ESC,"*!", para impressoras Bematl ESC,"$!"
        arrBuf(1) = "*"
        arrBuf(2) = "!"         ' define o nr de bits da imagem como 8BIT (padrão)
        arrBuf(3) = Chr(intResto)     ' nr de colunas nibble low
        arrBuf(4) = Chr(intNumSeg)    ' nr de colunas nibble high

        ReDim arrByte(7)
        arrByte(0) = 128
        arrByte(1) = 64
        arrByte(2) = 32
        arrByte(3) = 16
        arrByte(4) = 8
        arrByte(5) = 4
        arrByte(6) = 2
        arrByte(7) = 1

        ' The image is sent in bands of 24 rows. A height of 50 gives bands starting at rows
        ' 0, 24 and 48, and the last band holds only rows 48 and 49.
        For intAuxLin = 0 To Img.Height - 1 Step 24                      ' eixo Y
            For intAuxCol = 0 To Img.Width - 1                 ' eixo X
                ' Each column of a band takes three bytes. Segment 1 covers rows y to y+7,
                ' segment 2 covers y+8 to y+15, and segment 3 covers y+16 to y+23.
                For intSeg = 1 To 3
                    byteBuf = 0
                    ' Bit 0 uses mask 128, so the top row of each 8-row group is the most
                    ' significant bit.
                    For intAuxBit = 0 To 7
                        intInc = intAuxLin + intAuxBit + (8 * (intSeg - 1))
                        ' Rows past the bottom of the image end the inner loop early, so their
                        ' bits stay 0 and print as white.
                        If intInc >= Img.Height Then Exit For
                        corPixel = Img.GetPixel(intAuxCol, intInc)
                        ' Only opaque pure white (ARGB &HFFFFFFFF, which is -1) counts as
                        ' white. Any other colour, including near-white or transparent pixels,
                        ' sets the bit and prints black.
                        If (corPixel.ToArgb = -1) Then                    ' se o pixel é branco
                            byteBuf = byteBuf Or (0 And arrByte(intAuxBit))
                        Else                                     ' se o pixel é preto
                            byteBuf = byteBuf Or (255 And arrByte(intAuxBit))
                        End If
                    Next
                    ' Column c fills indices 5 + 3c to 7 + 3c, right after the 5-character
                    ' header. The last column ends exactly at the array's upper bound.
                    arrBuf(4 + (intAuxCol * (3)) + intSeg) = Chr(byteBuf)
                Next
            Next
            ' The same array is reused for every band. byteBuf is reset for each slot, so
            ' every data byte is rewritten before the band is sent.
            Dim stErro As String = Escrever(arrBuf)
            If stErro.Length <> 0 Then Return stErro
            ' This sequence follows every band, including the last one.
            stErro = Escrever(ESC & "J" & Chr(0))
            If stErro.Length <> 0 Then Return stErro
        Next

        Return ""
    End Function

    Public Function PegaNomePorta(Tipo As TComunicacao, Porta As Integer) As String
        Dim stPorta As String

        stPorta = ""

        Select Case Tipo
            ' Serial 1 becomes "COM1" and LPT 2 becomes "LPT2". USB numbers are padded to
            ' three digits, so USB 1 becomes "USB001". Any other Tipo value returns an empty
            ' string.
            Case Diebold.TComunicacao.Serial
                stPorta = "COM"
                stPorta += Porta.ToString
            Case Diebold.TComunicacao.LPT
                stPorta = "LPT"
                stPorta += Porta.ToString
            Case Diebold.TComunicacao.USB
                stPorta = "USB"
                stPorta += Porta.ToString("000")
        End Select

        Return stPorta
    End Function

End Class
