' Drives a hand-geometry reader from the RecogSys library over a serial port, TCP/IP or a modem.
' Most operations begin with AbreConexao, which releases the objects of any earlier connection and
' builds a new communication handle, network and reader, all kept in fields that later calls
' share. Results come back in stuRESPOSTA_OFFLINE, where ErroComunicacao and MensagemErro report
' failures, and exceptions are logged through GravaErro. Offline punches are kept both in an
' in-memory list and in an ArquivoDeBatidas file. Online checks run on a background polling thread
' that raises RegistroOn, and a caller can answer with ResponderOnline.
Imports RecogSys.RdrAccess
Imports System.IO.Ports
Imports System.Net.Sockets

''' <summary>
''' One instance holds one connection at a time, so any call that opens a connection replaces the
''' reader used by earlier calls, including a running polling thread.
''' </summary>
Public Class IRHandKey
    Implements IDisposable
    Implements IEquipamentoOffline


    Public Event Mensagem(ByVal msg As String) Implements IEquipamentoOffline.Mensagem
    ''' <summary>
    ''' Raised from the polling thread with the identifier reported by the reader and the ID of the
    ''' current equipment; handlers run on that thread, so the loop waits until they return.
    ''' </summary>
    Public Event RegistroOn(ByVal NIdentificador As String, ByVal EquipID As Integer)
    ''' <summary>
    ''' The session is passed on for error logging, the punch file, database queries and equipment
    ''' lookup.
    ''' </summary>
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Holds the settings last passed to AbreConexao; the method parameters named DadosEquip hide
    ''' this field, which is why the field is read through Me.
    ''' </summary>
    Private DadosEquip As Equipamentos.stuEQUIPAMENTO = New Equipamentos.stuEQUIPAMENTO
    ''' <summary>
    ''' Only one of the three communication objects is created per connection, chosen by
    ''' TipoComunicacao; myNetwork wraps whichever one was built.
    ''' </summary>
    Private mySerial As CRsiComSerial = Nothing
    Private myIP As CRsiComWinsock = Nothing
    Private myModem As CRsiComModem = Nothing
    Private myNetwork As CRsiNetwork = Nothing
    ''' <summary>
    ''' Nothing until a connection is opened, and Nothing again after Dispose or a failed
    ''' connection.
    ''' </summary>
    Private myReader As CRsiHandReader = Nothing
    Private thrONLINE As System.Threading.Thread = Nothing
    ''' <summary>
    ''' Set by PararPooling and read by TestaAcessosOnline on each pass; AbreConexao and
    ''' IniciarPooling clear it again.
    ''' </summary>
    Private parar_pooling As Boolean = False

    ''' <summary>
    ''' Only stores the session; no connection is opened until an operation asks for one.
    ''' </summary>
    Sub New(ByVal DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    ''' <summary>
    ''' Builds the communication chain for the given equipment and checks that the reader answers;
    ''' ErroComunicacao is False only when both the connection check and the status command return
    ''' 1.
    ''' </summary>
    Private Function AbreConexao(ByVal equip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE

        Dim resp As New stuRESPOSTA_OFFLINE

        ' A message time of Nothing (zero) defaults to 3 before the settings are stored in
        ' DadosEquip.
        If equip.TempoMsg = Nothing Then
            equip.TempoMsg = 3
        End If

        Me.DadosEquip = equip

        ' Objects left by an earlier connection are released before new ones are built.
        Me.Dispose(True)
        ' Dispose(True) leaves disposedValue True and, if a polling thread ran, parar_pooling
        ' True; both are cleared so the new objects can be released later and a new polling loop
        ' can run.
        Me.disposedValue = False
        Me.parar_pooling = False

        Try
            Select Case equip.TipoComunicacao
                Case TipoComunicacao.Serial
                    Me.mySerial = New CRsiComSerial(equip.PortaCOM)
                    Me.myNetwork = New CRsiNetwork(CType(Me.mySerial, CRsiComHandle))
                    Me.myNetwork.SetNetworkName("NetworkSerial")
                Case TipoComunicacao.TcpIP
                    Me.myIP = New CRsiComWinsock()
                    Me.myIP.SetHost(equip.IP)
                    ' When the host answers the ping but the first Connect returns 0, the socket
                    ' is disconnected, reset and connected once more; the outcome is judged by the
                    ' reader checks further down.
                    If Me.myIP.Ping = 1 Then
                        If Me.myIP.Connect() = 0 Then
                            Me.myIP.Disconnect()
                            Me.myIP.ResetSocket()
                            Me.myIP.Connect()
                        End If
                    End If
                    Me.myNetwork = New CRsiNetwork(CType(Me.myIP, CRsiComHandle))
                    Me.myNetwork.SetNetworkName("NetworkTcpIp")
                Case TipoComunicacao.Modem
                    myModem = New CRsiComModem(equip.PortaCOM, equip.IP)
                    myModem.SetCallTimeout(30000)    ' Sets modem call timeout.
                    myModem.SetDropTimeout(30000)    ' Sets modem drop timeout.
                    Me.myNetwork = New CRsiNetwork(CType(Me.myModem, CRsiComHandle))
                    Me.myNetwork.SetNetworkName("NetworkModem")

            End Select

            ' The equipment code is the reader address; CByte throws OverflowException for a code
            ' outside 0 to 255, which the Catch below turns into a communication error.
            Me.myReader = New CRsiHandReader(Me.myNetwork, CByte(equip.Codigo))

            ' VB And does not short-circuit, so CmdGetStatus is sent even when IsConnected does
            ' not return 1.
            If Me.myReader.IsConnected() = 1 And Me.myReader.CmdGetStatus = 1 Then
                resp.ErroComunicacao = False
            Else
                ' On failure the new objects are released, so myReader is Nothing until the next
                ' successful AbreConexao.
                Me.Dispose(True)
                resp.ErroComunicacao = True
                resp.MensagemErro = "Não foi possível comunicar com o equipamento"
            End If

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp.ErroComunicacao = True
            resp.MensagemErro = "Houve um erro ao comunicar com o equipamento"
        End Try

        Return resp

    End Function

    ''' <summary>
    ''' Before any connection is opened this returns the ID held by the default DadosEquip value.
    ''' </summary>
    Public ReadOnly Property EquipamentoID As Integer
        Get
            Return DadosEquip.ID
        End Get
    End Property

    ''' <summary>
    ''' The reader keeps the year as an offset from 2000 and counts day and month from 1. Example:
    ''' day 15, month 3, year 24 starting from 0001-01-01 gives 2024-01-01, then 2024-03-01, then
    ''' 2024-03-15.
    ''' </summary>
    Private Function RsiTimeDateToDate(ByVal rsi_timedate As RSI_TIME_DATE) As Date
        Dim vDate As New Date
        vDate = vDate.AddYears(rsi_timedate.year + 2000 - 1)
        vDate = vDate.AddMonths(rsi_timedate.month - 1)
        vDate = vDate.AddDays(rsi_timedate.day - 1)
        ' The time parts are added after the date, and fields beyond their range carry over rather
        ' than failing; for example, hour 24 moves the result to the next day.
        vDate = vDate.AddHours(rsi_timedate.hour)
        vDate = vDate.AddMinutes(rsi_timedate.minute)
        vDate = vDate.AddSeconds(rsi_timedate.second)
        Return vDate
    End Function

    ''' <summary>
    ''' Returns a new default response without contacting the reader.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        Return New stuRESPOSTA_OFFLINE
    End Function

    ''' <summary>
    ''' Returns a new default response without contacting the reader, and DadosEquip is left
    ''' unchanged.
    ''' </summary>
    Public Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Return New stuRESPOSTA_OFFLINE
    End Function

    ''' <summary>
    ''' Sends the local clock to the reader in the layout RsiTimeDateToDate reads back; for example,
    ''' 2024-03-15 14:05:09 goes as day 15, month 3, year 24, 14:05:09.
    ''' </summary>
    Public Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora

        Dim resp As New stuRESPOSTA_OFFLINE
        Dim dataHoraEquipamento As New RSI_TIME_DATE

        Try
            resp = AbreConexao(DadosEquip)
            If resp.ErroComunicacao Then
                Return resp
            End If
            dataHoraEquipamento.day = Date.Now.Day
            dataHoraEquipamento.month = Date.Now.Month
            dataHoraEquipamento.year = Date.Now.Year - 2000
            dataHoraEquipamento.hour = Date.Now.Hour
            dataHoraEquipamento.minute = Date.Now.Minute
            dataHoraEquipamento.second = Date.Now.Second
            ' Only a return of 1 counts as success; the connection stays open afterwards until the
            ' next AbreConexao or Dispose.
            If Me.myReader.CmdPutTime(dataHoraEquipamento) <> 1 Then
                resp.ErroComunicacao = True
                resp.MensagemErro = "Não foi possível atualizar data e hora no equipamento"
            End If

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp.ErroComunicacao = True
            resp.MensagemErro = "Houve um erro ao atualizar data e hora no equipamento"
        End Try

        Return resp

    End Function

    ''' <summary>
    ''' With NaoConectar True the existing reader is reused, so a connection must already be open;
    ''' otherwise the call on Nothing throws and is reported as an error.
    ''' </summary>
    Public Function RecebeRegistrosOffline(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline

        Dim resp As New stuRESPOSTA_OFFLINE
        ' Records are collected in arquivoBat and written once after the loop; nothing is written
        ' if the first status read fails or an exception is thrown.
        Dim arquivoBat As New ArquivoDeBatidas(minhaSESSAO)
        Dim dadosOff As stuDADOSOFFLINE
        Dim status As New RSI_STATUS
        Dim datalog As New RSI_DATALOG
        Dim erro As Boolean

        Try
            If Not NaoConectar Then
                resp = AbreConexao(DadosEquip)
                If resp.ErroComunicacao Then
                    Return resp
                End If
            End If

            If Me.myReader.CmdGetStatus(status) = 1 Then
                ' A failed record read sets the error and ends the loop, as do dlog_rdy
                ' reaching 0 and a failed status refresh.
                While status.dlog_rdy <> 0

                    ' With the retry one record can take up to four reader calls before erro stays
                    ' True.
                    If Me.myReader.CmdGetDatalog(datalog) = 1 Then
                        erro = False
                    Else
                        erro = True
                        'CmdGetDatalog become sometimes locked, so lets try to use CmdGetPreviousDatalog. Works fine.
                        For i As Integer = 1 To 3
                            If Me.myReader.CmdGetPreviousDatalog(datalog) = 1 Then
                                erro = False
                                Exit For
                            End If
                        Next
                    End If
                    If erro Then
                        resp.ErroComunicacao = True
                        resp.MensagemErro = "Não foi possível receber registros do equipamento"
                        Exit While
                    ElseIf datalog.format = CType(7, RSI_DATALOG_FORMAT) Then
                        resp.RegistrosProcessados += 1
                        dadosOff = New stuDADOSOFFLINE
                        dadosOff.Confirmado = True
                        ' Data keeps only the date, and Hora drops the seconds; a timestamp of
                        ' 14:05:09 becomes "14:05".
                        dadosOff.Data = RsiTimeDateToDate(datalog.pTimestamp).Date
                        ' These come from the field set by the last AbreConexao, so with
                        ' NaoConectar True they describe the equipment of the previous connection,
                        ' not the parameter.
                        dadosOff.EquipamentoCodigo = Me.DadosEquip.Codigo
                        dadosOff.EquipamentoID = Me.DadosEquip.ID
                        dadosOff.Funcao = &HFF
                        dadosOff.Hora = RsiTimeDateToDate(datalog.pTimestamp).ToString("HH:mm")
                        dadosOff.Matricula = datalog.pOperand.GetID
                        dadosOff.Negado = False
                        dadosOff.TipoRegistro = TiposRegistroAcesso.Registro
                        ' Each punch goes both to lstDadosOff, which keeps growing across calls
                        ' until ApagaListaDadosOffline, and to the punch file.
                        lstDadosOff.Add(dadosOff)
                        arquivoBat.InsereRegistro(dadosOff.Matricula, dadosOff.Data, dadosOff.Hora, False, dadosOff.EquipamentoCodigo, dadosOff.Funcao, False, dadosOff.Negado, dadosOff.Confirmado, CType(0, TiposPerifericos))
                        dadosOff = Nothing
                    End If

                    If Not (Me.myReader.CmdGetStatus(status) = 1) Then
                        resp.ErroComunicacao = True
                        resp.MensagemErro = "Não foi possível receber registros do equipamento"
                        Exit While
                    End If
                End While
                ' Also runs after the loop exits on an error, so records read before the failure
                ' are still saved.
                arquivoBat.SalvarArquivo()
            Else
                resp.ErroComunicacao = True
                resp.MensagemErro = "Não foi possível receber registros do equipamento"
            End If

        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp.ErroComunicacao = True
            resp.MensagemErro = "Houve um erro ao receber registros do equipamento"
        End Try

        Return resp

    End Function

    ''' <summary>
    ''' Shared by every call on this instance; RetornaListaDadosOffline hands out this same list
    ''' object, so callers see later additions and clearing.
    ''' </summary>
    Private lstDadosOff As New List(Of stuDADOSOFFLINE)
    Public Function RetornaListaDadosOffline() As System.Collections.Generic.List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
        Return lstDadosOff
    End Function

    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        lstDadosOff.Clear()
    End Sub

    ''' <summary>
    ''' The result of AbreConexao is ignored; if the connection fails, myReader is Nothing and the
    ''' new thread ends at its first check. AbreConexao's Dispose also joins any earlier polling
    ''' thread before the new one starts.
    ''' </summary>
    Public Sub IniciarPooling(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO)
        Me.parar_pooling = False
        AbreConexao(DadosEquip)
        Me.thrONLINE = New System.Threading.Thread(AddressOf TestaAcessosOnline)
        Me.thrONLINE.Start()
    End Sub

    ''' <summary>
    ''' Only raises the flag; the loop notices it after its current reader calls and 200 ms sleep,
    ''' and Dispose waits for that by joining the thread.
    ''' </summary>
    Public Sub PararPooling()
        Me.parar_pooling = True
    End Sub

    ''' <summary>
    ''' Uses the reader opened for polling, so it must run while that connection is open. The
    ''' message time is in seconds and the reader takes half-seconds; 3 seconds is sent as 6.
    ''' </summary>
    Public Sub ResponderOnline(ByVal resposta As stuRESPOSTA_ONLINE)
        Dim dispMsg As New RSI_DISPLAY_MESSAGE

        If resposta.TempoMensagem = Nothing Then
            resposta.TempoMensagem = 3
        End If

        dispMsg.pMsg.Set(resposta.Mensagem)
        dispMsg.pUserSpecificUnion.halfsecs = resposta.TempoMensagem * 2
        Me.myReader.CmdPutDisplayMessage(dispMsg)
        ' The beep arguments differ only by whether the answer is Negado.
        If resposta.Liberacao = TiposRespostaOnline.Negado Then
            Me.myReader.CmdBeep(5, 2)
        Else
            Me.myReader.CmdBeep(7, 1)
        End If
    End Sub

    ''' <summary>
    ''' Body of the polling thread. A first CmdGetResults runs before the loop; afterwards the
    ''' status is read every 200 ms, and when verify_rdy is set the results and one datalog entry
    ''' are read.
    ''' </summary>
    Private Sub TestaAcessosOnline()
        Dim Stt_Status As New RSI_STATUS
        Dim Stt_Resultado As New RSI_RESULTS
        If myReader Is Nothing Then
            Exit Sub
        End If
        myReader.CmdGetResults()
        While Not Me.parar_pooling
            myReader.CmdGetStatus(Stt_Status)
            If Stt_Status.verify_rdy Then
                myReader.CmdGetResults(Stt_Resultado)
                ' A score of 100 or less raises RegistroOn, for example 40; a score such as 150
                ' instead shows the stored access message for the equipment's TempoMsg.
                If Stt_Resultado.score <= 100 Then
                    RaiseEvent RegistroOn(Stt_Resultado.pID.GetID, DadosEquip.ID)
                Else
                    myReader.CmdDisplaySelectedAccessMessage(CType(2, RSI_MESSAGE_CODE), Me.DadosEquip.TempoMsg)
                End If
                ' The datalog entry is read into a new object that is not kept.
                myReader.CmdGetDatalog(New RSI_DATALOG)
            End If
            System.Threading.Thread.Sleep(200)
        End While
    End Sub

    ''' <summary>
    ''' Reads the enrolled identifiers from the reader's data banks into lista; if no users are
    ''' enrolled, lista is left unchanged and the response reports success.
    ''' </summary>
    Public Function RecebeListaDigitais(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByRef lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim resp As New stuRESPOSTA_OFFLINE
        Dim infoEqpto As New RSI_READER_INFO
        Try
            resp = AbreConexao(DadosEquip)
            If resp.ErroComunicacao Then
                Return resp
            End If
            If myReader.CmdGetReaderInfo(infoEqpto) = 1 Then
                If infoEqpto.usersEnrolled > 0 Then
                    Dim cordenadorMsg As New RSI_DISPLAY_MESSAGE
                    Dim dados As New CRsiDataBank

                    myReader.CmdEnterIdleMode()
                    cordenadorMsg.pMsg.Set("- Comunicando  -Aguarde...")
                    myReader.CmdPutDisplayMessage(cordenadorMsg)

                    Dim qtdeDatabank As Integer
                    ' The number of banks depends on the model; with 120 users, model 2 needs
                    ' Ceiling(120 / 53) = 3 banks (0 to 2), while other models need Ceiling(120 /
                    ' 256) = 1.
                    If infoEqpto.model = CType(2, RSI_MODEL) Then
                        qtdeDatabank = Math.Ceiling(infoEqpto.usersEnrolled / 53)
                    Else
                        qtdeDatabank = Math.Ceiling(infoEqpto.usersEnrolled / 256)
                    End If

                    For indiceDataBank As Integer = 0 To qtdeDatabank - 1
                        myReader.CmdGetDataBank(indiceDataBank, dados)
                        Dim dadosCapturados As Byte() = dados.Get
                        For indiceByte As Integer = 0 To dadosCapturados.Length - 1 'O ID possui 5 bytes e os registros são percorridos de 16 em 16.
                            ' A slot counts only when none of its five ID bytes is 255; And
                            ' evaluates all five comparisons.
                            If dadosCapturados(indiceByte) <> 255 And dadosCapturados(indiceByte + 1) <> 255 And dadosCapturados(indiceByte + 2) <> 255 And _
                                dadosCapturados(indiceByte + 3) <> 255 And dadosCapturados(indiceByte + 4) <> 255 Then

                                ' Each byte becomes two uppercase hex digits, so bytes 00 00 12 34
                                ' 56 give "0000123456".
                                Dim nidentificadorHex As String = dadosCapturados(indiceByte).ToString("X2") & dadosCapturados(indiceByte + 1).ToString("X2") & _
                                    dadosCapturados(indiceByte + 2).ToString("X2") & dadosCapturados(indiceByte + 3).ToString("X2") & _
                                    dadosCapturados(indiceByte + 4).ToString("X2")
                                lista.IncluirLinha(nidentificadorHex, "", False, False, nidentificadorHex, ScannersDigitais.TiposBiometrias.HandKey)
                            End If
                            ' Together with the For step of 1 this advances 16 bytes per slot,
                            ' reading offsets 0, 16, 32 and so on.
                            indiceByte += 15
                        Next
                    Next

                    cordenadorMsg.pMsg.Set("-    READY     -")
                    myReader.CmdPutDisplayMessage(cordenadorMsg)
                    myReader.CmdExitIdleMode()
                End If
            Else
                resp.ErroComunicacao = True
                resp.MensagemErro = "Não foi possível receber a lista de biometrias"
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp.ErroComunicacao = True
            resp.MensagemErro = "Houve um erro ao receber a lista de biometrias"
        End Try
        Return resp
    End Function
    ''' <summary>
    ''' A single command clears the whole user database on the reader; any result other than 1 is
    ''' reported as failure.
    ''' </summary>
    Public Function ApagaDigitaisTodas(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim resp As New stuRESPOSTA_OFFLINE
        Try
            resp = AbreConexao(DadosEquip)
            If resp.ErroComunicacao Then
                Return resp
            End If
            If myReader.CmdClearUserDatabase() <> 1 Then
                resp.ErroComunicacao = True
                resp.MensagemErro = "Não foi possível excluir todas as biometrias do equipamento"
            End If
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp.ErroComunicacao = True
            resp.MensagemErro = "Houve um erro ao excluir todas as biometrias do equipamento"
        End Try
        Return resp
    End Function

    ''' <summary>
    ''' Stops at the first removal that does not return 1; users removed before that stay removed.
    ''' An empty array gives a successful response.
    ''' </summary>
    Public Function ApagaDigitais(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal ListaDigitais() As String) As stuRESPOSTA_OFFLINE
        Dim resp As New stuRESPOSTA_OFFLINE
        Try
            resp = AbreConexao(DadosEquip)
            If resp.ErroComunicacao Then
                Return resp
            End If
            For Each biometria As String In ListaDigitais
                If myReader.CmdRemoveUser(biometria) <> 1 Then
                    resp.ErroComunicacao = True
                    resp.MensagemErro = "Não foi possível apagar a biometria no equipamento"
                    Exit For
                End If
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp.ErroComunicacao = True
            resp.MensagemErro = "Houve um erro ao apagar a biometria no equipamento"
        End Try
        Return resp
    End Function
    ''' <summary>
    ''' Sends one user record per row of Lista, taking the ID from n_identificador and the template
    ''' from pessoas_digitais by template_codigo; it stops at the first failed send, and rows sent
    ''' before that stay on the reader.
    ''' </summary>
    Public Function EnviaDigitais(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, ByVal Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim resp As New stuRESPOSTA_OFFLINE
        Dim cons As New Consultas(minhaSESSAO)
        Try
            resp = AbreConexao(DadosEquip)
            If resp.ErroComunicacao Then
                Return resp
            End If
            For Each linha As DataRow In Lista.Rows
                Dim usuario As New RSI_USER_RECORD
                usuario.pID.SetID(linha("n_identificador").ToString)

                ' Single quotes in the code are doubled so the value stays inside the SQL string
                ' literal.
                Using tabBiometria As DataTable = cons.RetornaTabela("select template from pessoas_digitais where template_codigo = '" & linha("template_codigo").ToString.Replace("'", "''") & "'", 0, False)
                    Dim template As Byte()
                    ' When no row matches, Rows(0) throws and the Catch reports an error.
                    template = tabBiometria.Rows(0)("template")
                    ' The stored template ends with three extra bytes that become authority level,
                    ' reject threshold and time zone, and are cut off before sending; a 100-byte
                    ' value yields bytes 97, 98 and 99 and a 97-byte vector.
                    usuario.authorityLevel = template(template.Length - 3)
                    usuario.rejectThreshold = template(template.Length - 2)
                    usuario.timeZone = template(template.Length - 1)
                    Array.Resize(template, template.Length - 3)
                    usuario.pTemplateVector.Set(template)
                End Using

                If myReader.CmdPutUserRecord(usuario) <> 1 Then
                    resp.ErroComunicacao = True
                    resp.MensagemErro = "Não foi possível enviar a biometria para o equipamento"
                    Exit For
                End If
                usuario = Nothing
            Next
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            resp.ErroComunicacao = True
            resp.MensagemErro = "Houve um erro ao enviar a biometria para o equipamento"
        End Try
        Return resp
    End Function
    ''' <summary>
    ''' Loads the equipment by ID, opens a connection and either enrolls a new template or verifies
    ''' against TemplateComparar, then polls the status every 700 ms until the reader is no longer
    ''' busy or reports failure. The result starts as a failure and is changed only on success; the
    ''' connection is always released in Finally.
    ''' </summary>
    Public Function CapturaScannerIR(ByVal xEquip As Integer, Optional ByVal TemplateComparar() As Byte = Nothing) As ScannersDigitais.TemplateScanner
        Dim resp As Integer
        Dim falha, StatusFalha As Boolean
        Dim retorno As ScannersDigitais.TemplateScanner
        Dim Stt_Status As New RSI_STATUS
        Dim Stt_TiposTemplate As New RSI_LAST_TEMPLATE
        Dim rsiTemplateComparar As New RSI_TEMPLATE
        Dim qCaptura As Integer = 100 'Quanto maior o valor de qCaptura, menor deve ser a qualidade da digital

        retorno = New ScannersDigitais.TemplateScanner

        Try
            Dim resposta As New stuRESPOSTA_OFFLINE
            Dim oEqpto As New Equipamentos(minhaSESSAO)
            Dim DadosEqto As New Equipamentos.stuEQUIPAMENTO
            oEqpto.LocalizarEquipamento(xEquip, DadosEqto)
            resposta = AbreConexao(DadosEqto)
            If resposta.ErroComunicacao Then
                retorno.MensagemFalha = resposta.MensagemErro
                retorno.Falha = True
                Return retorno
            Else
                If TemplateComparar IsNot Nothing Then
                    ' The parameter is ByVal, so Resize builds a new array and the caller's array
                    ' keeps its three trailing bytes.
                    Array.Resize(TemplateComparar, TemplateComparar.Length - 3)
                    rsiTemplateComparar.Set(TemplateComparar)
                    resp = myReader.CmdVerifyWithHostTemplate(CType(2, RSI_PROMPT), rsiTemplateComparar, Stt_Status)
                Else
                    resp = myReader.CmdEnrollUser(CType(2, RSI_PROMPT), Stt_Status)
                End If

                ' The loop runs only when the command returned 1 and the reader reports busy
                ' without failure; if it is already idle, the failure set below is returned.
                StatusFalha = Stt_Status.cmd_bsy
                falha = Stt_Status.failed_cmd
                Dim TimeoutInicio As Date = Now
                retorno.Falha = True
                retorno.MensagemFalha = "Falha ao capturar biometria"

                While (resp = 1) And (StatusFalha) And (Not falha)
                    myReader.CmdGetStatus(Stt_Status)
                    If resp = 1 Then
                        StatusFalha = Stt_Status.cmd_bsy
                        falha = Stt_Status.failed_cmd
                    End If
                    ' Once busy clears without failure, the template is taken from the reader when
                    ' enrolling, or from the host template when verifying.
                    If Not StatusFalha And Not falha Then
                        Dim vTemplate() As Byte
                        If TemplateComparar Is Nothing Then
                            resp = myReader.CmdGetTemplate(Stt_TiposTemplate)
                            vTemplate = Stt_TiposTemplate.pTemplateVector.Get
                        Else 'se for Template para comparar não precisamos pedir o Template para o equipamento. Devemos usar o que foi enviado para o equipamento.
                            vTemplate = rsiTemplateComparar.Get
                        End If
                        'Quando salvo o template para uma pessoa no smartMatch,
                        'salvo os 2 previos bytes, qualidade digital e qualidade imagem,
                        'preciso fazer o coletor pensar que isto existe por isto adiciono os 3 bytes.
                        Array.Resize(vTemplate, vTemplate.Length + 3)
                        vTemplate(vTemplate.Length - 3) = 4 'Esta informação eu apliquei através de testes.
                        vTemplate(vTemplate.Length - 2) = 100 'Rejeitar quando a minúcias possuir texto maior que 100.
                        ' These three bytes, 4, 100 and 0, are the ones EnviaDigitais reads back
                        ' as authority level, reject threshold and time zone.
                        vTemplate(vTemplate.Length - 1) = 0

                        If TemplateComparar IsNot Nothing Then ' Se compara verifica se possui qualidade para comparar
                            resp = myReader.CmdGetTemplate(Stt_TiposTemplate)
                            ' Lower scores pass; a score of 60 is accepted with Qualidade 60,
                            ' while 130 gives "Biometria não confere". The template returned here
                            ' is the host template with the bytes appended, not a new capture.
                            If Stt_TiposTemplate.score <= qCaptura Then
                                retorno.Falha = False
                                retorno.Qualidade = Stt_TiposTemplate.score
                                retorno.Template = vTemplate
                            Else
                                retorno.Falha = True
                                retorno.MensagemFalha = "Biometria não confere"
                            End If
                        Else ' Se não compara contra o template
                            If resp = 1 Then
                                retorno.Template = vTemplate
                                retorno.Falha = False
                                retorno.Qualidade = Stt_TiposTemplate.score
                            Else
                                retorno.Falha = True
                                retorno.MensagemFalha = "Falha ao capturar biometria"
                            End If
                        End If

                    ElseIf falha Then
                        ' A failure more than 10 seconds after polling started, for example at 12
                        ' s, is reported as a timeout when no quality has been recorded; at 4 s it
                        ' is a plain capture failure.
                        If retorno.Qualidade = 0 And (Now - TimeoutInicio).TotalSeconds > 10 Then
                            retorno.Falha = True
                            retorno.MensagemFalha = "Esgotado tempo limite"
                            retorno.OcorreuTimeout = True
                        Else
                            retorno.Falha = True
                            retorno.MensagemFalha = "Falha ao capturar biometria"
                        End If
                    End If
                    ' The wait also runs after the last pass, so every capture takes at least 700
                    ' ms once the loop is entered.
                    System.Threading.Thread.Sleep(700)
                End While
            End If
        Catch ex As Exception
            ' Unlike the other operations, the exception is not logged; its message goes back to
            ' the caller.
            retorno.Falha = True
            retorno.MensagemFalha = ex.Message
        Finally
            ' Each capture closes its connection, leaving disposedValue True until the next
            ' AbreConexao resets it.
            Dispose(True)
        End Try

        Return retorno

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The polling thread is stopped and joined before the reader is released, so its
                ' loop does not call a released reader; Join blocks until the current pass ends.
                If Me.thrONLINE IsNot Nothing Then
                    Me.PararPooling()
                    Me.thrONLINE.Join()
                    Me.thrONLINE = Nothing
                End If
                If Me.myReader IsNot Nothing Then
                    Me.myReader.Dispose()
                    Me.myReader = Nothing
                End If
                If Me.myNetwork IsNot Nothing Then
                    ' The network is detached from its communication handle before both are
                    ' released.
                    Me.myNetwork.SetCom(Nothing)
                    Me.myNetwork.Dispose()
                    Me.myNetwork = Nothing
                End If
                If Me.mySerial IsNot Nothing Then
                    Me.mySerial.Dispose()
                    Me.mySerial.Dispose()
                    Me.mySerial = Nothing
                End If

                ' The TCP link is disconnected and the modem closed before each object is
                ' released.
                If Me.myIP IsNot Nothing Then
                    Me.myIP.Disconnect()
                    Me.myIP.Dispose()
                    Me.myIP = Nothing
                End If

                If Me.myModem IsNot Nothing Then
                    Me.myModem.Close()
                    Me.myModem.Dispose()
                    Me.myModem = Nothing
                End If

            End If

        End If
        ' Set even when disposing is False, so a later call does nothing until AbreConexao clears
        ' the flag.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
