' Copies people, cards and access schedules from the database to a terminal over TCP, and holds
' the frame helpers that this exchange uses. EnviarPessoasHorarios connects and sends periods and
' schedules, except on ARGOS models. It then reads the terminal's user or card list in pages,
' matches it to the local list by card number, sends the unmatched terminal entries in a deletion
' pass and finally sends the local list in batches. Requests are built by MontaInicioBuffer
' followed by MontaFimBuffer and written by SendData, and ReadData reads each reply for
' ConfereRetornoComunicacao and RecebeStatusInterno to decode. The methods share the stream,
' myUltimoCodigoErro and the _op_cancelada flag, which cuts retries and reads short and replaces
' error messages with a cancellation notice.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Text
Imports System.Windows.Forms
Imports System.Threading
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports System.Linq

Partial Public Class HenryPrimmeAcesso
    Implements IEquipamentoOffline

#Region "declarações"

    ' Comm

#End Region

#Region "Envio de dados"

    ''' <summary>
    ''' Returns the first failure through ErroComunicacao and MensagemErro, and every step after
    ''' connecting returns as soon as a sub-step reports an error. A failed Conectar returns before
    ''' the Try, so Desconectar is not called in that case.
    ''' </summary>
    Public Function EnviarPessoasHorarios(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean, Optional ByVal SomenteMasters As Boolean = False) As stuRESPOSTA_OFFLINE
        Dim IndiceDaPessoa As Integer
        Dim intQtdeDePessoasNoEquip As Integer
        Dim intContaReg As Integer
        ' Reused as the batch buffer by both the deletion loop and the send loop, and resized to
        ' fit each batch.
        Dim arrPacote(0) As sDadosUsuario
        Dim Resposta As stuRESPOSTA_OFFLINE
        Dim EquipConectado As ResultadoConectar
        Dim lValor As String = ""
        Dim lCodNumerico As Integer = 0
        Dim lPrecisaConectar As Boolean
        Dim lDadosConfigs As sDadosConfigs
        Dim lDivisaoPacoteEnvio As Integer
        Dim listaPessoasEquip As New List(Of sDadosUsuario)

        Resposta = Nothing

        lDadosConfigs = RetornaConfig(DadosEquip.Config)

        ' The batch size depends on the model and is used by the paging loop and by both sending
        ' loops.
        If lDadosConfigs.Modelo = TiposModelo.ARGOS Then
            lDivisaoPacoteEnvio = DIVISAO_PACOTE_ENVIO_ARGOS
        Else
            lDivisaoPacoteEnvio = DIVISAO_PACOTE_ENVIO_PRIMME
        End If

        EquipConectado = Conectar(DadosEquip)

        If EquipConectado <> ResultadoConectar.OK Then
            Resposta.ErroComunicacao = True
            Resposta.MensagemErro = RetornaMensagemErro(EquipConectado)
            Return Resposta
        End If

        Try

            Dim bufTX As New List(Of Byte)

            Dim listHorarios As List(Of sDadosHorario)
            Dim listPessoas As List(Of sDadosUsuario)

            listHorarios = RetornaListaHorariosPeriodos()

            listPessoas = RetornaListaDePessoas(DadosEquip.ID, SomenteSemDigital, IgnorarBloqueados, listHorarios, lDadosConfigs.Modelo = TiposModelo.ARGOS, SomenteMasters)

            ' Only non-ARGOS models receive periods and schedules. Both tables are cleared on the
            ' terminal first, then periods are sent, then schedules.
            If lDadosConfigs.Modelo <> TiposModelo.ARGOS Then

                RaiseEvent Mensagem(_sessao.TraduzPalavra("Enviando", False, False) & " " & listHorarios.Count.ToString() & " " & _sessao.TraduzPalavra("horarios", False, False).ToLower() & "...")

                Resposta = LimparLista(PC_CMD_ENVIAR_PERIODO)
                If Resposta.ErroComunicacao Then
                    Return Resposta
                End If

                Resposta = LimparLista(PC_CMD_ENVIAR_HORARIO)
                If Resposta.ErroComunicacao Then
                    Return Resposta
                End If

                Resposta = EnviaPeriodos(listHorarios)

                If Resposta.ErroComunicacao Then
                    Return Resposta
                End If

                Resposta = EnviaHorarios(listHorarios)

                If Resposta.ErroComunicacao Then
                    Return Resposta
                End If

            End If

            ' ARGOS terminals are matched by their card count and other models by their user
            ' count. The count comes back as text in lValor.
            If lDadosConfigs.Modelo = TiposModelo.ARGOS Then
                Resposta = RecebeStatusInterno(lPrecisaConectar, DadosEquip, TiposStatus.QtdeCartoesCadastrados, lValor)
            Else
                Resposta = RecebeStatusInterno(lPrecisaConectar, DadosEquip, TiposStatus.QtdeUsuarios, lValor)
            End If

            If Resposta.ErroComunicacao Then
                Return Resposta
            End If

            ' A reply that does not parse leaves lCodNumerico at 0. That skips the whole matching
            ' block, so every local person is sent with the Acao and Indice that
            ' RetornaListaDePessoas gave it.
            Integer.TryParse(lValor, lCodNumerico)

            If lCodNumerico <> 0 Then

                RaiseEvent Mensagem(_sessao.TraduzPalavra("Conferindo lista de pessoas", False, False) & " (" & lCodNumerico & ") ...")

                ' Pages through the terminal's list starting at the current count. Example: with
                ' 120 stored and a batch of 50, the offsets are 0, 50 and 100 and the sizes are
                ' 50, 50 and 20. The loop ends once the list has grown to the reported count, or
                ' with an error when a page adds nobody.
                Do While lCodNumerico > listaPessoasEquip.Count

                    lValor = If(listaPessoasEquip.Count = 0, "0", listaPessoasEquip.Count.ToString())

                    ' This page's size is the smaller of the batch limit and the number of entries
                    ' still missing. Example: 20 when 100 of 120 entries are already read with a
                    ' batch of 50.
                    intQtdeDePessoasNoEquip = If(listaPessoasEquip.Count + lDivisaoPacoteEnvio > lCodNumerico, lCodNumerico - listaPessoasEquip.Count, lDivisaoPacoteEnvio)

                    Dim lQtdeAntes As Integer = listaPessoasEquip.Count

                    If lDadosConfigs.Modelo = TiposModelo.ARGOS Then
                        Resposta = RecebeCartoes(listaPessoasEquip, intQtdeDePessoasNoEquip, lValor)
                    Else
                        Resposta = RecebePessoas(listaPessoasEquip, intQtdeDePessoasNoEquip, lValor)
                    End If

                    If Resposta.ErroComunicacao Then
                        Return Resposta
                    End If

                    ' A page that adds nobody before the reported count is reached is an invalid
                    ' reply; asking again would repeat the same request forever.
                    If listaPessoasEquip.Count = lQtdeAntes Then
                        Resposta.ErroComunicacao = True
                        Resposta.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.RespostaNaComunicacaoInvalida)
                        Return Resposta
                    End If

                Loop

                ' Matches local people to terminal entries by card number. A match becomes an
                ' update that reuses the terminal's index and is removed from listaPessoasEquip,
                ' so the entries left there afterwards have no local counterpart.
                For IndiceDaPessoa = 0 To listPessoas.Count - 1

                    For intContaReg = 0 To listaPessoasEquip.Count - 1

                        If listPessoas(IndiceDaPessoa).Cartao.NumeroCartao = listaPessoasEquip(intContaReg).Cartao.NumeroCartao Then
                            Exit For
                        End If

                    Next

                    ' The inner For leaves intContaReg equal to listaPessoasEquip.Count when no
                    ' card matched. Any smaller value is the position of the match.
                    If intContaReg <> listaPessoasEquip.Count Then
                        Dim lUsuario As sDadosUsuario = listPessoas(IndiceDaPessoa)

                        lUsuario.Acao = TiposAcaoUsuario.Alteracao
                        lUsuario.Indice = listaPessoasEquip(intContaReg).Indice
                        lUsuario.Cartao.Indice = listaPessoasEquip(intContaReg).Indice

                        listPessoas(IndiceDaPessoa) = lUsuario

                        listaPessoasEquip.RemoveAt(intContaReg)
                    End If

                Next

                ' lValor now serves as the candidate index for new people. It is not reset between
                ' people, so each search resumes from the last index handed out.
                lValor = "1"

                ' Gives a new person (Inclusao) a fresh index when that person's index equals any
                ' other person's. Example: with indices "1", "2", "2", the candidate "1" hits and
                ' becomes "2", then hits again and becomes "3". A clean pass then assigns "3" to
                ' the colliding person.
                For IndiceDaPessoa = 0 To listPessoas.Count - 1

                    If listPessoas(IndiceDaPessoa).Acao = TiposAcaoUsuario.Inclusao Then

                        For intContaReg = 0 To listPessoas.Count - 1

                            If intContaReg <> IndiceDaPessoa Then

                                If listPessoas(IndiceDaPessoa).Indice = listPessoas(intContaReg).Indice Then

                                    Do
                                        For intQtdeDePessoasNoEquip = 0 To listPessoas.Count - 1

                                            If lValor = listPessoas(intQtdeDePessoasNoEquip).Indice Then
                                                ' The CLng conversion makes this a numeric step, so
                                                ' "9" becomes "10".
                                                lValor = CStr(CLng(lValor) + 1)
                                                Exit For
                                            End If

                                        Next

                                    Loop While intQtdeDePessoasNoEquip <> listPessoas.Count

                                    Dim lUsuario As sDadosUsuario = listPessoas(IndiceDaPessoa)

                                    lUsuario.Indice = lValor
                                    lUsuario.Cartao.Indice = lValor

                                    listPessoas(IndiceDaPessoa) = lUsuario
                                    Exit For
                                End If
                            End If
                        Next

                    End If

                Next

            End If

            ' These entries exist on the terminal with no local card match. They are sent in
            ' batches, as cards with True on ARGOS and through EnviaPessoas on other models, and
            ' reported as deleted.
            If listaPessoasEquip.Count <> 0 Then

                RaiseEvent Mensagem(_sessao.TraduzPalavra("Apagando", False, False) & " " & listaPessoasEquip.Count.ToString() & " " & _sessao.TraduzPalavra("pessoas", False, False).ToLower() & "...")

                intContaReg = 0
                Do While intContaReg < listaPessoasEquip.Count

                    lCodNumerico = listaPessoasEquip.Count - intContaReg
                    If lCodNumerico > lDivisaoPacoteEnvio Then
                        lCodNumerico = lDivisaoPacoteEnvio
                    End If

                    ' Sizing the array to exactly this batch keeps a short final batch from
                    ' carrying entries left over from the previous one. Example: 120 entries in
                    ' batches of 50 give arrays of 50, 50 and 20.
                    ReDim Preserve arrPacote(lCodNumerico - 1)

                    ' Copies lCodNumerico entries, starting at intContaReg, into position 0 of the
                    ' batch.
                    listaPessoasEquip.CopyTo(intContaReg, arrPacote, 0, lCodNumerico)

                    If lDadosConfigs.Modelo = TiposModelo.ARGOS Then
                        Resposta = EnviaCartoes(arrPacote, True)
                        If Resposta.ErroComunicacao Then
                            Return Resposta
                        End If
                    Else
                        Resposta = EnviaPessoas(arrPacote)
                        If Resposta.ErroComunicacao Then
                            Return Resposta
                        End If
                    End If

                    intContaReg = intContaReg + lCodNumerico

                    RaiseEvent Mensagem(intContaReg.ToString() & " " & _sessao.TraduzPalavra("pessoas", False, False).ToLower() & " " & _sessao.TraduzPalavra("apagadas", False, False).ToLower() & ".")

                Loop

            End If

            ' The local list uses the same batching. Non-ARGOS terminals get each batch twice:
            ' first as people through EnviaPessoas, then as cards with False, and the card call
            ' runs only after the people call succeeds.
            RaiseEvent Mensagem(_sessao.TraduzPalavra("Enviando", False, False) & " " & listPessoas.Count.ToString() & " " & _sessao.TraduzPalavra("pessoas", False, False).ToLower() & "...")

            intContaReg = 0

            Do While intContaReg < listPessoas.Count

                lCodNumerico = listPessoas.Count - intContaReg
                If lCodNumerico > lDivisaoPacoteEnvio Then
                    lCodNumerico = lDivisaoPacoteEnvio
                End If

                ReDim Preserve arrPacote(lCodNumerico - 1)

                listPessoas.CopyTo(intContaReg, arrPacote, 0, lCodNumerico)

                If lDadosConfigs.Modelo = TiposModelo.ARGOS Then
                    Resposta = EnviaCartoes(arrPacote, True)
                    If Resposta.ErroComunicacao Then
                        Return Resposta
                    End If
                Else
                    Resposta = EnviaPessoas(arrPacote)
                    If Resposta.ErroComunicacao Then
                        Return Resposta
                    End If
                    Resposta = EnviaCartoes(arrPacote, False)
                    If Resposta.ErroComunicacao Then
                        Return Resposta
                    End If
                End If

                intContaReg = intContaReg + lCodNumerico

                RaiseEvent Mensagem(intContaReg.ToString() & " " & _sessao.TraduzPalavra("pessoas", False, False).ToLower() & " " & _sessao.TraduzPalavra("enviadas", False, False).ToLower() & ".")

            Loop

        Catch ex As Exception
            ' Any unexpected exception becomes a communication error with the exception text
            ' appended, and GravaErro logs it.
            Resposta.ErroComunicacao = True
            Resposta.MensagemErro = _sessao.TraduzPalavra("Houve um erro inesperado", False, False) & " " & ex.Message
            GravaErro(_sessao, ex)
        Finally
            ' Runs on every exit from the Try, including the early Returns, so Desconectar is
            ' called after those as well.
            Desconectar()
        End Try

        Return Resposta
    End Function

#End Region

#Region "Comunicação TCP/IP"

    ''' <summary>
    ''' Callback for an asynchronous connect on myCLIENT. IsConnected becomes True only when
    ''' EndConnect completes without throwing. After a failure, or when myCLIENT has been cleared,
    ''' the flag is left as it was.
    ''' </summary>
    Private Sub SocketAccepted(ByVal ar As IAsyncResult)

        Dim obj As TcpClient
        Dim tcpEx As Exception

        obj = myCLIENT

        If obj Is Nothing Then
            Exit Sub
        End If

        If ar.IsCompleted Then

            Try

                obj.EndConnect(ar)

                IsConnected = True

            Catch ex As Exception
                tcpEx = ex
            End Try
        End If

    End Sub

    ''' <summary>
    ''' XOR of every byte. Example: 0x05, 0x03, 0x01 give 0x07, since 5 xor 3 = 6 and 6 xor 1 = 7. A
    ''' XOR of bytes stays within 0 to 255, so CByte cannot overflow, but an empty array throws at
    ''' the first index.
    ''' </summary>
    Private Function CheckSum(ByVal ar_bytes() As Byte) As Byte

        Dim bLrc As Integer
        Dim i As Integer

        bLrc = ar_bytes(0)

        For i = 1 To ar_bytes.Length - 1
            bLrc = (bLrc Xor ar_bytes(i))
        Next

        Return CByte(bLrc)

    End Function
    ''' <summary>
    ''' Writes the whole frame, trying up to N_TENTATIVAS times with 300 ms between tries. Returns
    ''' True on the first successful write and flush. Returns False when every try fails, or when
    ''' cancellation is seen after a failed try.
    ''' </summary>
    Private Function SendData(ByVal xDATA() As Byte) As Boolean

        For intCont As Integer = 1 To N_TENTATIVAS

            Try
                mySTREAM.Write(xDATA, 0, xDATA.Length)
                mySTREAM.Flush()
                SendData = True
                Exit For
            Catch ex As Exception
                SendData = False
            End Try

            If _op_cancelada Then
                Exit Function
            End If

            Thread.Sleep(300)

        Next intCont

    End Function
    ''' <summary>
    ''' Reads the error field of a reply: the text between the first separator found from position 3
    ''' onward and the next separator. If the text is empty after TiraZerosEsquerda, the reply
    ''' counts as OK. Otherwise the text stays in myUltimoCodigoErro and the result is
    ''' HouveErroComunicacao. Buffers shorter than 9 bytes are rejected as insufficient.
    ''' </summary>
    Private Function ConfereRetornoComunicacao(ByVal buf As Byte()) As ResultadosComunicacao

        Dim intIndiceInicio, intIndice As Integer

        If buf.Length < 9 Then Return ResultadosComunicacao.DadosRecebidosForamInsuficientes

        ' If no separator is found, intIndiceInicio stays 0 and the scan below starts at the first
        ' byte.
        For intIndice = 3 To buf.Length - 1
            If buf(intIndice) = PC_SEPARADOR_BYTE Then
                intIndiceInicio = intIndice + 1
                Exit For
            End If
        Next

        myUltimoCodigoErro = ""

        ' Stopping at Length - 3 leaves out the last two bytes. In the frame layout MontaFimBuffer
        ' builds, those are the checksum and the end byte.
        For intIndice = intIndiceInicio To buf.Length - 3
            If buf(intIndice) = PC_SEPARADOR_BYTE Then Exit For
            myUltimoCodigoErro = myUltimoCodigoErro & Chr(buf(intIndice))
        Next

        myUltimoCodigoErro = TiraZerosEsquerda(myUltimoCodigoErro)

        If myUltimoCodigoErro <> "" Then Return ResultadosComunicacao.HouveErroComunicacao

        Return ResultadosComunicacao.OK

    End Function
    ''' <summary>
    ''' Reads one reply: the three header bytes, the length taken from them, then the rest of the
    ''' frame. Socket and I/O failures, a closed connection and cancellation all come back as Erro =
    ''' True, and other exceptions are also logged.
    ''' </summary>
    Private Function ReadData() As sDadosLeitura

        Dim resp As sDadosLeitura = Nothing
        Dim xCabecalho(2) As Byte
        Dim qtd_bytes As Integer

        Const intTamanhoBuffer As Integer = 1024
        ' Tamanho da leitura
        Dim numeros(intTamanhoBuffer - 1) As Byte
        ' Dados lidos
        Dim leituraAtual As Integer ' Qtd de bytes lidos
        Dim bytes() As Byte ' Dados de resposta
        Dim i As Integer
        Dim tentativas As Integer
        Dim intTentativas As Integer

        leituraAtual = 0
        tentativas = 0
        Dim i2 As Integer

        Try

            ' Waits up to 30 seconds (60 polls of 500 ms) when there is no online thread, and 3
            ' seconds (6 polls) otherwise. After the wait the read goes ahead whether or not data
            ' has arrived.
            If _online_thread Is Nothing Then
                intTentativas = 60
            Else
                intTentativas = 6
            End If

            Do While Not mySTREAM.DataAvailable
                Thread.Sleep(500)

                tentativas += 1

                If tentativas >= intTentativas Then
                    Exit Do
                End If
            Loop

            ' A resposta pode chegar em mais de um segmento TCP: lê até completar cabeçalho e corpo.
            LeBytes(mySTREAM, xCabecalho, xCabecalho.Length)

            ' The length is little-endian in header bytes 1 and 2, plus one. Example: a length of
            ' 16 gives qtd_bytes = 17. The array is then indexed 0 to 17 and the loop runs while
            ' leituraAtual <= 17, so 18 bytes are read: the payload plus the two trailing bytes
            ' MontaFimBuffer appends.
            qtd_bytes = xCabecalho(1) + xCabecalho(2) * 256 + 1

            If qtd_bytes <> 0 Then

                ReDim bytes(qtd_bytes)

                Do While leituraAtual <= qtd_bytes

                    i2 = mySTREAM.Read(numeros, 0, intTamanhoBuffer)
                    ' A Read of zero bytes means the connection was closed. Throwing IOException
                    ' sends that to the handler that sets Erro.
                    If i2 = 0 Then Throw New IO.IOException()

                    For i = 0 To i2 - 1

                        ' Bytes that arrive past the expected end within the same chunk are not
                        ' kept.
                        If leituraAtual <= qtd_bytes Then
                            bytes(leituraAtual) = numeros(i)
                            leituraAtual = leituraAtual + 1
                        Else
                            Exit Do
                        End If

                    Next

                    If mySTREAM.DataAvailable Then Thread.Sleep(200)

                    If _op_cancelada Then Exit Do

                Loop

                ' BufferComu holds the frame after the three header bytes, and decoders skip its
                ' last two bytes.
                resp.BufferComu = bytes

            End If

        Catch ex As SocketException
            resp.Erro = True
        Catch ex As IO.IOException
            resp.Erro = True
        Catch ex As Exception
            GravaErro(_sessao, ex)
            resp.Erro = True
        End Try

        If _op_cancelada Then
            resp.Erro = True
        End If

        Return resp

    End Function
    ''' <summary>
    ''' Starts a request payload with a two-character prefix (PC_INDICE_MSG_GALNELIA unless
    ''' MensagemFixa is given), a separator, the command characters, another separator and a
    ''' two-character version. MensagemFixa and VersaoComando need at least two characters, or the
    ''' indexing throws. Clearing myUltimoCodigoErro here keeps an earlier reply's code from being
    ''' read as this request's.
    ''' </summary>
    Private Sub MontaInicioBuffer(ByRef arr As List(Of Byte), ByVal Comando As String, Optional ByVal MensagemFixa As String = "", Optional ByVal VersaoComando As String = "00")

        myUltimoCodigoErro = ""
        If MensagemFixa = "" Then
            arr.Add(Asc(PC_INDICE_MSG_GALNELIA(0)))
            arr.Add(Asc(PC_INDICE_MSG_GALNELIA(1)))
        Else
            arr.Add(Asc(MensagemFixa(0)))
            arr.Add(Asc(MensagemFixa(1)))
        End If

        arr.Add(PC_SEPARADOR_BYTE)
        For i As Integer = 0 To Comando.Length - 1
            arr.Add(Asc(Comando(i)))
        Next
        arr.Add(PC_SEPARADOR_BYTE)
        arr.Add(Asc(VersaoComando(0)))
        arr.Add(Asc(VersaoComando(1)))

    End Sub
    ''' <summary>
    ''' Wraps the payload as: start byte, length low, length high, payload, checksum, end byte. The
    ''' length counts only the payload. The checksum covers both length bytes and the payload but
    ''' not the start byte, which is why the start byte is inserted after the checksum. Example: 300
    ''' payload bytes give low 44 and high 1. A payload of 65536 bytes or more overflows CByte.
    ''' </summary>
    Private Sub MontaFimBuffer(ByRef arr As List(Of Byte))

        Dim XCheckSum As Byte
        Dim NumBytes As Integer

        NumBytes = arr.Count
        ' The high byte goes to position 0 first and the low byte goes in front of it, so the low
        ' byte ends up first.
        arr.Insert(0, CByte(NumBytes \ 256))
        arr.Insert(0, CByte(NumBytes Mod 256))
        XCheckSum = CheckSum(arr.ToArray())
        arr.Add(XCheckSum)
        arr.Insert(0, PC_STARTER_BYTE)
        arr.Add(PC_ENDER_BYTE)
    End Sub
    ''' <summary>
    ''' Encodes True as "H" and False as "D".
    ''' </summary>
    Private Function BoolParaProtocolo(ByVal [bool] As Boolean) As String

        If [bool] Then
            Return "H"
        Else
            Return "D"
        End If

    End Function

#End Region

#Region "Retorno de erros"

    ''' <summary>
    ''' Turns a communication result into a translated message. Cancellation takes precedence over
    ''' every code, including OK. OK and unlisted codes give an empty string.
    ''' </summary>
    Private Function RetornaMensagemErro(ByVal Erro As ResultadosComunicacao) As String

        If _op_cancelada Then
            Return _sessao.TraduzPalavra("Operação cancelada pelo usuário", False, False)
        End If

        Select Case Erro
            Case ResultadosComunicacao.DadosRecebidosForamInsuficientes
                Return _sessao.TraduzPalavra("Dados Recebidos foram insuficientes", False, False)

            Case ResultadosComunicacao.FalhaAoEnviarDados
                Return _sessao.TraduzPalavra("Falha ao enviar dados", False, False)

            Case ResultadosComunicacao.FalhaAoReceberDados
                Return _sessao.TraduzPalavra("Falha ao receber dados", False, False)

            Case ResultadosComunicacao.HouveErroComunicacao
                Return _sessao.TraduzPalavra("Houve um erro na comunicação com o equipamento", False, False)

            Case ResultadosComunicacao.HouveErroDecodificar
                Return _sessao.TraduzPalavra("Falha na decodificação dos dados recebidos", False, False)

            Case ResultadosComunicacao.NaoConectado
                Return _sessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)

            Case ResultadosComunicacao.NumeroMaximoDeEnvioDeUsuarios
                Return _sessao.TraduzPalavra("Limite de cadastro de usuários atingido", False, False)

            Case ResultadosComunicacao.RespostaNaComunicacaoInvalida
                Return _sessao.TraduzPalavra("Resposta de comunicação inválida", False, False)

            Case ResultadosComunicacao.UsuarioNaoEncontrandoNoEquipamento
                Return _sessao.TraduzPalavra("Pessoa não encontrada no equipamento", False, False)

            Case ResultadosComunicacao.OK
                Return String.Empty

            Case Else
                Return String.Empty
        End Select

    End Function
    ''' <summary>
    ''' Does the same for connection results, with the same cancellation precedence and an empty
    ''' string for OK and unlisted values.
    ''' </summary>
    Private Function RetornaMensagemErro(ByVal Erro As ResultadoConectar) As String

        If _op_cancelada Then
            Return _sessao.TraduzPalavra("Operação cancelada pelo usuário", False, False)
        End If

        Select Case Erro

            Case ResultadoConectar.FalhaAoConectar
                Return _sessao.TraduzPalavra("Falha ao conectar com o equipamento", False, False)
            Case ResultadoConectar.IPNaoInformado
                Return _sessao.TraduzPalavra("IP não informado", False, False)
            Case ResultadoConectar.PortaNaoInformada
                Return _sessao.TraduzPalavra("Porta não informada", False, False)
            Case ResultadoConectar.OK
                Return String.Empty
            Case Else
                Return String.Empty
        End Select

    End Function

#End Region

#Region "Status"

    ''' <summary>
    ''' Asks the terminal for one status value and returns it as text in valor. A status not listed
    ''' here leaves Comando empty, and it is sent that way. If there is a communication error, valor
    ''' stays "".
    ''' </summary>
    Private Function RecebeStatusInterno(ByRef PrecisaConectar As Boolean, ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal status As TiposStatus, ByRef valor As String) As stuRESPOSTA_OFFLINE
        Dim Comando As String = ""
        Dim DadosLeitura As New sDadosLeitura
        Dim Resposta As stuRESPOSTA_OFFLINE = Nothing
        Dim buffer_retorno As New System.Text.StringBuilder
        Dim linha() As String

        valor = ""

        If status = TiposStatus.QtdeDigitais Then
            Comando = "D"
        ElseIf status = TiposStatus.QtdeUsuarios Then
            Comando = "U"
        ElseIf status = TiposStatus.QtdeRegistrosTotais Then
            Comando = "R"
        ElseIf status = TiposStatus.QtdeRegistrosNaoColetados Then
            Comando = "RNC"
        ElseIf status = TiposStatus.QtdeCartoesCadastrados Then
            Comando = "C"
        ElseIf status = TiposStatus.EquipamentoBloqueado Then
            Comando = PC_STATUS_BLOQUEADO
        End If

        Resposta = EnviaComandoPadrao(DadosEquip, Comando, PC_CMD_RECEBER_STATUS, DadosLeitura, PrecisaConectar, PC_ERRO_VAZIO)

        If Not Resposta.ErroComunicacao Then

            Try

                buffer_retorno.Length = 0

                ' Builds the text from the payload without its last two bytes.
                For intCont As Integer = 0 To DadosLeitura.BufferComu.Length - 3
                    buffer_retorno.Append(Chr(DadosLeitura.BufferComu(intCont)))
                Next

                ' The value is the piece after the first "]": for the text "a]57]b" it is "57".
                ' Text without a "]", or a missing buffer, throws and is reported as a decoding
                ' failure.
                If buffer_retorno.Length <> 0 Then
                    linha = buffer_retorno.ToString().Split("]"c)
                    valor = linha(1)
                End If

            Catch ex As Exception
                Resposta.ErroComunicacao = True
                Resposta.MensagemErro = RetornaMensagemErro(ResultadosComunicacao.HouveErroDecodificar)
                Return Resposta
            End Try

        End If

        Return Resposta

    End Function

#End Region

End Class
