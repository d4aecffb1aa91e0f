Imports Galnelia.Comum.Biometria
Imports System.Threading.Thread
Imports System.Data.SqlClient
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms

Partial Public Class VirdiAC2100
    Implements IEquipamentoOffline

#Region "Atributos"

    Private minhaSessao As Sessao
    ''' <summary>
    ''' Session used for translated text, for the Consultas queries and for GravaErro; the
    ''' constructor sets it once and TraduzMensagensErro needs it before anything else runs.
    ''' </summary>
    Private WithEvents ucsApiCom As UCSAPICOMLib.UCSAPI
    ''' <summary>
    ''' Holds user data read from the terminal; after GetUserDataFromTerminal or each user-list
    ''' event its properties describe the current user, so they must be read before the next request
    ''' replaces them.
    ''' </summary>
    Private terminalUserData As UCSAPICOMLib.ITerminalUserData
    ''' <summary>
    ''' Staging buffer for the user being uploaded: EnviaPessoasHorarios fills its properties and
    ''' fingerprint samples, then EnviaPessoa sends it with AddUserToTerminal.
    ''' </summary>
    Private serverUserData As UCSAPICOMLib.IServerUserData
    ''' <summary>
    ''' Log reader; during collection each EventGetAccessLog exposes one record through its
    ''' properties, along with CurrentIndex and TotalNumber, which the handler compares to detect
    ''' the last record.
    ''' </summary>
    Private accessLogData As UCSAPICOMLib.IAccessLogData
    ''' <summary>
    ''' Local buffer of time zones, access times and access groups: InitData empties it,
    ''' EnviaPessoasHorarios fills it, and EnviaHorarios sends one data type of it at a time.
    ''' </summary>
    Private accessControlData As UCSAPICOMLib.IAccessControlData
    Private serverAuthentication As UCSAPICOMLib.IServerAuthentication
    ''' <summary>
    ''' Equipment given to the most recent ReceberRegistrosOffline call, kept so the log event
    ''' handler can stamp each record with its ID.
    ''' </summary>
    Private dadosEquipamento As Equipamentos.stuEQUIPAMENTO
    ''' <summary>
    ''' Set by IniciarServidor only after a successful start and connection, and cleared by
    ''' PararServidor; while it is true a second start is refused with msgServidorAtivado.
    ''' </summary>
    Private serverStarted As Boolean = False
    ''' <summary>
    ''' Terminal IDs added by the connect event and removed by the disconnect event; EsperarConectar
    ''' polls it, and PararServidor empties it so a later session waits for a fresh connection.
    ''' </summary>
    Private equipsConnected As New List(Of Integer)
    ''' <summary>
    ''' Records appended by the log event handler across collections; only ApagaListaDadosOffline
    ''' empties it, so repeated collections accumulate here.
    ''' </summary>
    Private registrosOffline As New List(Of stuDADOSOFFLINE)

    ' Variaveis de retorno e tempos
    Private retornoEnviaPessoa As Boolean
    ''' <summary>
    ''' Each retorno flag is cleared by the method that sends its request and set by the matching
    ''' event handler; the method then polls it. The handlers ignore TerminalID, so a reply from any
    ''' connected terminal sets the flag.
    ''' </summary>
    Private retornoApagaPessoas As Boolean
    Private retornoDadosPessoa As Boolean
    Private retornoApagaPessoa As Boolean
    Private retornoListaPessoas As Boolean
    ''' <summary>
    ''' A field rather than a local because EventGetUserInfoList resets it to zero for every user
    ''' received, so the list wait expires only after TIMEOUT ms with no new user, however long the
    ''' whole list takes.
    ''' </summary>
    Private timeoutListaPessoas As Integer
    ''' <summary>
    ''' Terminal user IDs, one added per EventGetUserInfoList; EnviaPessoasHorarios uses it to
    ''' delete users no longer in the database and to decide whose fingerprints to download and
    ''' keep.
    ''' </summary>
    Private pessoasEquipamento As New List(Of Integer)
    Private retornoEnviaHorarios As Boolean
    ''' <summary>
    ''' Set from the UserCount argument of EventGetUserCount; the AdminCount argument is not stored.
    ''' RetornaListaPessoas skips the list request when it is zero.
    ''' </summary>
    Private quantidadePessoas As Integer
    Private retornoQuantidadePessoas As Boolean
    ''' <summary>
    ''' Log count from EventGetAccessLogCount; RecebeRegistrosOffline only starts a collection when
    ''' it is above zero.
    ''' </summary>
    Private quantidadeRegistros As Integer
    Private retornoQuantidadeRegistros As Boolean
    ''' <summary>
    ''' Reset to zero by every EventGetAccessLog, so collection fails only after TIMEOUT ms without
    ''' a new record, not after TIMEOUT ms in total.
    ''' </summary>
    Private timeoutColeta As Integer
    Private retornoColeta As Boolean

    ' Traduções
    Private msgPonteiroInvalido As String
    ''' <summary>
    ''' These texts are translated once by TraduzMensagensErro in the constructor and returned by
    ''' RetornaMsgErro, so messages follow the session language in effect when the object was
    ''' created.
    ''' </summary>
    Private msgTipoInvalido As String
    Private msgParametroInvalido As String
    Private msgDadosInvalidos As String
    Private msgFalhaFuncao As String
    Private msgServidorDesativado As String
    Private msgTerminalInvalido As String
    Private msgFalhaProcesso As String
    Private msgCanceladoUsuario As String
    Private msgErroDesconhecido As String
    Private msgTamanhoCodigo As String
    Private msgTamanhoIdUsuario As String
    Private msgTamanhoNomeUsuario As String
    Private msgTamanhoIdUnico As String
    Private msgNivelSegurancaInvalido As String
    Private msgTamanhoSenhaInvalido As String
    Private msgTamanhoImagemInvalido As String
    Private msgTipoImagemInvalido As String
    Private msgTamanhoRfidInvalido As String
    Private msgIndiceInvalido As String
    Private msgMaximoNumeroCartao As String
    Private msgMaximoNumeroDedo As String
    Private msgMaximoNumeroPeriodos As String
    Private msgMaximoNumeroFeriados As String
    Private msgMaximoNumeroTempoAcesso As String
    Private msgMaximoNumeroGrupoAcesso As String
    Private msgUsuarioInvalido As String
    Private msgNaoAutorizado As String
    Private msgSemPermissao As String
    Private msgFalhaCapturaDigital As String
    Private msgAntipassback As String
    Private msgCadastroUsuario As String
    Private msgFWResource As String
    Private msgFWAtualizacao As String
    Private msgFwVersao As String
    Private msgMemoriaFresca As String
    Private msgUsuarioNaoEncontrado As String
    Private msgDigitalDuplicada As String
    Private msgUsuarioDuplicado As String
    Private msgRfidDuplicado As String
    Private msgChecksumInvalido As String
    Private msgServidorAtivado As String
    ''' <summary>
    ''' Unlike the texts above, these two map to no library code: the first is used when the
    ''' terminal does not connect in time, the second when a wait loop runs out of time.
    ''' </summary>
    Private msgNaoFoiPossivelConectar As String
    Private msgEquipamentoNaoRespondeu As String

    ' Constantes
    Private Const BASE_BASICOS As Integer = 0
    ''' <summary>
    ''' Error codes are a category base plus an offset, e.g. RET_TAMANHO_SENHA is 512 + 6 = 518 and
    ''' RET_RFID_DUPLICADO is 1024 + 9 = 1033; each is compared against ucsApiCom.ErrorCode after a
    ''' library call.
    ''' </summary>
    Private Const BASE_INICIALIZACAO As Integer = 256
    Private Const BASE_MEMORIA As Integer = 512
    Private Const BASE_AUTENTICACAO As Integer = 768
    Private Const BASE_TERMINAL As Integer = 1024
    Private Const RET_OK As Integer = BASE_BASICOS + 0
    Private Const RET_PONTEIRO_INVALIDO As Integer = BASE_BASICOS + 1
    Private Const RET_TIPO_INVALIDO As Integer = BASE_BASICOS + 1
    Private Const RET_PARAMETRO_INVALIDO As Integer = BASE_BASICOS + 2
    Private Const RET_DADOS_INVALIDOS As Integer = BASE_BASICOS + 3
    Private Const RET_FALHA_FUNCAO As Integer = BASE_BASICOS + 5
    Private Const RET_SERVIDOR_DESATIVADO As Integer = BASE_BASICOS + 6
    Private Const RET_TERMINAL_INVALIDO As Integer = BASE_BASICOS + 7
    Private Const RET_FALHA_PROCESSO As Integer = BASE_BASICOS + 8
    Private Const RET_CANCELADO_USUARIO As Integer = BASE_BASICOS + 9
    Private Const RET_ERRO_DESCONHECIDO As Integer = BASE_BASICOS + 16
    Private Const RET_TAMANHO_CODIGO As Integer = BASE_MEMORIA + 1
    Private Const RET_TAMANHO_ID_USUARIO As Integer = BASE_MEMORIA + 2
    Private Const RET_TAMANHO_NOME_USUARIO As Integer = BASE_MEMORIA + 3
    Private Const RET_TAMANHO_ID_UNICO As Integer = BASE_MEMORIA + 4
    Private Const RET_NIVEL_SEGURANCA_INVALIDO As Integer = BASE_MEMORIA + 5
    Private Const RET_TAMANHO_SENHA As Integer = BASE_MEMORIA + 6
    Private Const RET_TAMANHO_IMAGEM As Integer = BASE_MEMORIA + 7
    Private Const RET_TIPO_IMAGEM_INVALIDO As Integer = BASE_MEMORIA + 8
    Private Const RET_TAMANHO_RFID As Integer = BASE_MEMORIA + 9
    Private Const RET_INDICE_INVALIDO As Integer = BASE_MEMORIA + 16
    Private Const RET_MAXIMO_NUMERO_CARTAO As Integer = BASE_MEMORIA + 17
    Private Const RET_MAXIMO_NUMERO_DEDO As Integer = BASE_MEMORIA + 18
    Private Const RET_MAXIMO_NUMERO_PERIODOS As Integer = BASE_MEMORIA + 19
    Private Const RET_MAXIMO_NUMERO_FERIADOS As Integer = BASE_MEMORIA + 20
    Private Const RET_MAXIMO_NUMERO_TEMPO_ACESSO As Integer = BASE_MEMORIA + 21
    Private Const RET_MAXIMO_NUMERO_GRUPO_ACESSO As Integer = BASE_MEMORIA + 22
    Private Const RET_USUARIO_INVALIDO As Integer = BASE_AUTENTICACAO + 1
    Private Const RET_NAO_AUTORIZADO As Integer = BASE_AUTENTICACAO + 2
    Private Const RET_SEM_PERMISSAO As Integer = BASE_AUTENTICACAO + 3
    Private Const RET_FALHA_CAPTURA_DIGITAL As Integer = BASE_AUTENTICACAO + 4
    Private Const RET_ANTIPASSBACK As Integer = BASE_AUTENTICACAO + 6
    Private Const RET_CADASTRO_USUARIO As Integer = BASE_TERMINAL + 1
    Private Const RET_FW_RESOURCE As Integer = BASE_TERMINAL + 2
    Private Const RET_FW_ATUALIZACAO As Integer = BASE_TERMINAL + 3
    Private Const RET_FW_VERSAO As Integer = BASE_TERMINAL + 4
    Private Const RET_MEMORIA_FRESCA As Integer = BASE_TERMINAL + 5
    Private Const RET_USUARIO_NAO_ENCONTRADO As Integer = BASE_TERMINAL + 6
    Private Const RET_DIGITAL_DUPLICADA As Integer = BASE_TERMINAL + 7
    Private Const RET_USUARIO_DUPLICADO As Integer = BASE_TERMINAL + 8
    Private Const RET_RFID_DUPLICADO As Integer = BASE_TERMINAL + 9
    Private Const RET_CHECKSUM_INVALIDO As Integer = BASE_TERMINAL + 1
    ''' <summary>
    ''' Wait budget in milliseconds for terminal replies; with the 50 ms polling step used by the
    ''' wait loops, a flag is checked at most 10000 / 50 = 200 times. EnviaHorarios uses its own
    ''' literal limit instead.
    ''' </summary>
    Private Const TIMEOUT As Integer = 10000
    ''' <summary>
    ''' Reserved codes outside the four-digit codes FormataCodigo builds from list indexes while
    ''' those lists stay below 9998 entries. 9998 is set up as a zone from 0:00 to 23:59, and 9999
    ''' as a zone with every bound at -1, also used for days without intervals.
    ''' </summary>
    Private Const HORARIO_LIVRE As String = "9998"
    Private Const HORARIO_BLOQUEADO As String = "9999"
    ''' <summary>
    ''' Limit on the rows returned by RetornaTabelaPessoas; it is checked before the server starts,
    ''' so an over-limit list ends the call without contacting the terminal.
    ''' </summary>
    Private Const MAX_PESSOAS As Integer = 100
    ''' <summary>
    ''' Longest n_identificador text sent to the terminal: an identifier such as 123456789 has 9
    ''' characters, so that person is skipped with a Mensagem event while the others are still sent.
    ''' </summary>
    Private Const MAX_DIGITOS As Integer = 8

    ''' <summary>
    ''' Sunday to Saturday take the DayOfWeek values 0 to 6 and Feriado takes 7.
    ''' RetornaHorariosFaixas uses the value as the index of the day's zone code, which is also the
    ''' order in which SetAccessTime receives them.
    ''' </summary>
    Private Enum DiaSemana
        Domingo = CInt(DayOfWeek.Sunday)
        Segunda = CInt(DayOfWeek.Monday)
        Terca = CInt(DayOfWeek.Tuesday)
        Quarta = CInt(DayOfWeek.Wednesday)
        Quinta = CInt(DayOfWeek.Thursday)
        Sexta = CInt(DayOfWeek.Friday)
        Sabado = CInt(DayOfWeek.Saturday)
        Feriado
    End Enum

    ''' <summary>
    ''' Implicit values 0 to 4, compared with accessLogData.AuthType in the log handler to choose
    ''' the peripheral type.
    ''' </summary>
    Private Enum TipoPeriferico
        Digital1N
        Digital11
        DigitalCartao
        Cartao
        Senha
    End Enum

    ''' <summary>
    ''' Values 1 to 5, compared with accessLogData.AuthMode in the log handler to classify a record
    ''' as entry, exit or plain record.
    ''' </summary>
    Private Enum TipoSentido
        OfficeStart = 1
        OfficeLeave = 2
        General = 3
        WorkOutside = 4
        ReturnToOffice = 5
    End Enum

    Private Enum TipoLog
        Novos
        Velhos
        Todos
    End Enum

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Raised with translated progress text while schedules, people and log records are
    ''' transferred, and when a person is skipped for the identifier length.
    ''' </summary>
    Public Event Mensagem As IEquipamentoOffline.MensagemEventHandler Implements IEquipamentoOffline.Mensagem

#End Region

#Region "Construtores"

    Public Sub New(ByVal DLLSessao As Sessao)
        minhaSessao = DLLSessao
        ucsApiCom = New UCSAPICOMLib.UCSAPIClass()
        ' All sub-interfaces come from the single UCSAPI instance, so each call made through any
        ' of them reports its result in ucsApiCom.ErrorCode, which the code reads right after the
        ' call.
        terminalUserData = CType(ucsApiCom.TerminalUserData, UCSAPICOMLib.ITerminalUserData)
        serverUserData = CType(ucsApiCom.ServerUserData, UCSAPICOMLib.IServerUserData)
        accessLogData = CType(ucsApiCom.AccessLogData, UCSAPICOMLib.IAccessLogData)
        accessControlData = CType(ucsApiCom.AccessControlData, UCSAPICOMLib.IAccessControlData)
        serverAuthentication = CType(ucsApiCom.ServerAuthentication, UCSAPICOMLib.IServerAuthentication)
        ' Must run after minhaSessao is assigned, since every text is translated through it.
        TraduzMensagensErro()
    End Sub

#End Region

#Region "Métodos públicos"

    ''' <summary>
    ''' Starts the server, waits for the terminal named by DadosEquip.Codigo to connect, then opens
    ''' the library's terminal option dialog for it. PararServidor in Finally runs on every path,
    ''' including the early return and exceptions.
    ''' </summary>
    Public Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim idEquipInt As Integer = 0

        ' When Codigo is not numeric, TryParse leaves idEquipInt at 0 and the connection wait then
        ' looks for terminal ID 0.
        Int32.TryParse(DadosEquip.Codigo, idEquipInt)

        Try
            resReceive = IniciarServidor(idEquipInt)
            If resReceive.ErroComunicacao Then Return resReceive

            ucsApiCom.TerminalOptionDialog(0, idEquipInt)
            ' The dialog call reports failure only through ErrorCode; a nonzero code becomes
            ' translated text through RetornaMsgErro.
            If ucsApiCom.ErrorCode <> RET_OK Then
                resReceive.ErroComunicacao = True
                resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            End If

        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro inesperado") + " " +
                minhaSessao.TraduzPalavra("na comunicação") + ": " + ex.Message
        Finally
            ' This also runs when IniciarServidor returned an error; PararServidor leaves
            ' serverStarted false and the connection list empty either way.
            PararServidor()
        End Try

        Return resReceive
    End Function

    ''' <summary>
    ''' Reading uses the same dialog as sending, so this only delegates; DadosEquip is not changed
    ''' even though it is passed ByRef.
    ''' </summary>
    Public Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
        Return EnviaConfiguracoes(DadosEquip)
    End Function

    ''' <summary>
    ''' The class sends no clock command to the terminal, so the date and time are refused.
    ''' </summary>
    Public Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
        Return New stuRESPOSTA_OFFLINE With {.ErroComunicacao = True, .MensagemErro = minhaSessao.TraduzPalavra("Operação não suportada por este equipamento")}
    End Function

    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        ' Callers that hold the list returned by RetornaListaDadosOffline see it emptied too,
        ' because both use the same List instance.
        registrosOffline.Clear()
    End Sub

    Public Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
        ' Returns the field itself, so later collections keep appending to the list the caller
        ' holds.
        Return registrosOffline
    End Function

    ''' <summary>
    ''' Counts the terminal's log records first and downloads them only when the count is above
    ''' zero; downloaded records are appended to registrosOffline rather than returned in the
    ''' response.
    ''' </summary>
    Public Function RecebeRegistrosOffline(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO,
                                           Optional NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim idEquipInt As Integer

        Int32.TryParse(DadosEquip.Codigo, idEquipInt)

        Try
            ' With NaoConectar set, the caller must already have started the server and have the
            ' terminal connected; this call then neither starts nor stops it.
            If Not NaoConectar Then
                resReceive = IniciarServidor(idEquipInt)
                If resReceive.ErroComunicacao Then Return resReceive
            End If

            ' A timeout here ends the call with msgEquipamentoNaoRespondeu before any log transfer
            ' is requested.
            resReceive = RetornaQuantidadeRegistros(idEquipInt)
            If resReceive.ErroComunicacao Then Return resReceive

            If quantidadeRegistros > 0 Then
                resReceive = ReceberRegistrosOffline(DadosEquip)
            End If

        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro inesperado") + " " +
                minhaSessao.TraduzPalavra("na comunicação") + ": " + ex.Message
        Finally
            ' Mirrors the start condition, so a session opened by the caller stays open for its
            ' next command.
            If Not NaoConectar Then
                PararServidor()
            End If
        End Try

        Return resReceive
    End Function

    ''' <summary>
    ''' Rebuilds the terminal's access-control data and user list from the database: loads people
    ''' and schedules, starts the server, uploads zones, access times and groups, deletes users no
    ''' longer in the database, then uploads each person with any enrolled fingerprints kept. The
    ''' first failure ends the call.
    ''' </summary>
    Public Function EnviaPessoasHorarios(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO,
                                         ByVal SomenteSemDigital As Boolean,
                                         ByVal IgnorarBloqueados As Boolean) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim idEquipInt As Integer = 0
        ' Key is a horarios id above 1 and value its day codes, indexes 0 to 7 for Sunday to
        ' Saturday and holiday. The key's sorted position i becomes the access time and group code
        ' FormataCodigo(i), so people and groups must use IndexOfKey on the same list.
        Dim faixasIds As New SortedList(Of Integer, String())
        ' Distinct interval sets in discovery order; a set's position i is its time zone code
        ' FormataCodigo(i), the same code written into faixasIds for the days that use it.
        Dim faixas As New List(Of Faixa)
        Dim codigoHorario As String = Nothing
        Dim tabelaPessoas As DataTable = Nothing
        Dim tabelaNiveisItens As DataTable = Nothing

        Int32.TryParse(DadosEquip.Codigo, idEquipInt)

        Try
            ' Pegando os dados das pessoas
            tabelaPessoas = RetornaTabelaPessoas(IgnorarBloqueados, SomenteSemDigital)

            ' Pegando os horários das pessoas
            RetornaHorariosFaixas(faixasIds, faixas)

            ' Pegando os níveis da API
            tabelaNiveisItens = RetornaTabelaNiveisItens(DadosEquip.ID)

            ' Database reads and this limit check come before IniciarServidor, so a query failure
            ' or too many people ends the call without the terminal being touched.
            If tabelaPessoas.Rows.Count > MAX_PESSOAS Then
                resReceive.MensagemErro = minhaSessao.TraduzPalavra("Número máximo de pessoas excedido")
                resReceive.ErroComunicacao = True
                Return resReceive
            End If

            ' Iniciando o servidor da API do Virdi
            resReceive = IniciarServidor(idEquipInt)

            If resReceive.ErroComunicacao Then
                Return resReceive
            End If

            ' Apagando todas as infomarções do dispositivo
            accessControlData.InitData()

            ' InitData runs only after the connection succeeded, and its result is checked before
            ' anything is added to the buffer.
            If ucsApiCom.ErrorCode <> RET_OK Then
                resReceive.ErroComunicacao = True
                resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
                Return resReceive
            End If

            ' Define as zonas de acesso
            For i As Integer = 0 To faixas.Count - 1
                ' Each interval of a set is a separate slot z of the same zone code, in the order
                ' RetornaFaixasDia sorted them (by start, then end).
                For z As Integer = 0 To faixas(i).Total - 1
                    ' Hour and minute are read from fixed positions: for a start "08:30",
                    ' Substring(0, 2) gives 8 and Substring(3, 2) gives 30. A text shorter than
                    ' five characters makes Substring throw, which the Catch reports as an
                    ' unexpected error.
                    Dim inicioD As Integer = CInt(faixas(i).Inicio(z).Substring(0, 2))
                    Dim inicioM As Integer = CInt(faixas(i).Inicio(z).Substring(3, 2))
                    Dim fimD As Integer = CInt(faixas(i).Fim(z).Substring(0, 2))
                    Dim fimM As Integer = CInt(faixas(i).Fim(z).Substring(3, 2))

                    ' The zone code comes from the position of the set in faixas, matching the
                    ' codes RetornaHorariosFaixas stored for each day.
                    accessControlData.SetTimeZone(FormataCodigo(i), z, inicioD, inicioM, fimD, fimM)

                    If ucsApiCom.ErrorCode <> RET_OK Then
                        resReceive.ErroComunicacao = True
                        resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
                        Return resReceive
                    End If
                Next
            Next

            ' Adiciona os horários a cada pessoa
            For i As Integer = 0 To faixasIds.Count - 1
                ' Passes the eight day codes of one schedule, indexes 0 to 7, as the access time
                ' FormataCodigo(i); index 8 of the array stays empty and is not sent.
                accessControlData.SetAccessTime(FormataCodigo(i), faixasIds.Values(i)(0), faixasIds.Values(i)(1), faixasIds.Values(i)(2), faixasIds.Values(i)(3), faixasIds.Values(i)(4), faixasIds.Values(i)(5), faixasIds.Values(i)(6), faixasIds.Values(i)(7), String.Empty)

                If ucsApiCom.ErrorCode <> RET_OK Then
                    resReceive.ErroComunicacao = True
                    resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
                    Return resReceive
                End If

                ' One access group per schedule, using the same code as its access time, so a
                ' person's AccessGroup equal to FormataCodigo(i) selects schedule i.
                accessControlData.SetAccessGroup(FormataCodigo(i), 0, FormataCodigo(i))

                If ucsApiCom.ErrorCode <> RET_OK Then
                    resReceive.ErroComunicacao = True
                    resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
                    Return resReceive
                End If
            Next

            ' Horário de livre acesso
            accessControlData.SetTimeZone(HORARIO_LIVRE, 0, 0, 0, 23, 59)
            ' Zone 9998 holds a single slot from 0:00 to 23:59; its access time uses that zone on
            ' all eight days and group 9998 points to it. Livre people get this group.
            accessControlData.SetAccessTime(
                HORARIO_LIVRE, HORARIO_LIVRE, HORARIO_LIVRE, HORARIO_LIVRE, HORARIO_LIVRE,
                HORARIO_LIVRE, HORARIO_LIVRE, HORARIO_LIVRE, HORARIO_LIVRE, String.Empty
                )
            accessControlData.SetAccessGroup(HORARIO_LIVRE, 0, HORARIO_LIVRE)

            ' Horário de bloqueio
            accessControlData.SetTimeZone(HORARIO_BLOQUEADO, 0, -1, -1, -1, -1)
            ' Zone 9999 gets a single slot with all bounds at -1 and is also the day code for days
            ' without intervals; group 9999 is given to Bloqueado and Desligado people and to
            ' level lookups that find no item.
            accessControlData.SetAccessTime(
                HORARIO_BLOQUEADO, HORARIO_BLOQUEADO, HORARIO_BLOQUEADO, HORARIO_BLOQUEADO, HORARIO_BLOQUEADO,
                HORARIO_BLOQUEADO, HORARIO_BLOQUEADO, HORARIO_BLOQUEADO, HORARIO_BLOQUEADO, String.Empty
                )
            accessControlData.SetAccessGroup(HORARIO_BLOQUEADO, 0, HORARIO_BLOQUEADO)

            ' Envia os horários
            RaiseEvent Mensagem(minhaSessao.TraduzPalavra("Enviando") + " " +
               minhaSessao.TraduzPalavra("horários").ToLower + "...")

            ' Sends the buffer for data types 0, 2 and 3, with type 1 skipped by the Continue.
            ' Each send waits for EventSetAccessControlData, and the first failure aborts the rest
            ' of the upload.
            For i As Integer = 0 To 3
                If i = 1 Then
                    Continue For
                End If

                resReceive = EnviaHorarios(idEquipInt, i)
                If resReceive.ErroComunicacao Then Return resReceive
            Next

            ' Recebe a lista de pessoas do relógio
            resReceive = RetornaListaPessoas(idEquipInt)
            ' RetornaListaPessoas has just refilled pessoasEquipamento; both the deletion loop and
            ' the fingerprint check below depend on it.
            If resReceive.ErroComunicacao Then Return resReceive

            ' Apaga as pessoas que não existem mais
            For Each idPessoa As Integer In pessoasEquipamento
                Dim pessoaExiste As Boolean = False

                For Each linhaPessoa As DataRow In tabelaPessoas.Rows
                    If idPessoa = CLng(linhaPessoa("n_identificador")) Then
                        pessoaExiste = True
                        Exit For
                    End If
                Next

                If Not pessoaExiste Then
                    resReceive = ApagaPessoa(idEquipInt, idPessoa)
                    If resReceive.ErroComunicacao Then Return resReceive
                End If
            Next

            ' Envia pessoas e digitais
            For indexPessoa As Integer = 0 To tabelaPessoas.Rows.Count - 1
                ' Progress uses a 1-based position, e.g. the third of 40 rows reports 3 of 40 in
                ' the translated words.
                RaiseEvent Mensagem(minhaSessao.TraduzPalavra("Enviando") + " " +
                    (indexPessoa + 1).ToString + " " + minhaSessao.TraduzPalavra("de").ToLower + " " +
                    tabelaPessoas.Rows.Count.ToString + " " + minhaSessao.TraduzPalavra("pessoas").ToLower + "...")

                Dim pes As DataRow = tabelaPessoas.Rows(indexPessoa)

                ' The length is measured on the identifier's text form, before any conversion to
                ' Integer.
                If pes("n_identificador").ToString.Length > MAX_DIGITOS Then
                    RaiseEvent Mensagem(minhaSessao.TraduzPalavra("Não foi possível enviar a pessoa") + " " +
                                        pes("nome").ToString + " " + minhaSessao.TraduzPalavra("pois seu") + " " +
                                        minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") +
                                        " " + minhaSessao.TraduzPalavra("ultrapassa o limite de dígitos do equipamento"))
                    Continue For
                End If

                ' Limpa as digitais
                serverUserData.SetFPSampleData(1, 0, 0, Nothing, Nothing)

                ' Envia as digitais
                If pessoasEquipamento.Contains(CInt(pes("n_identificador"))) Then
                    ' Only people already on the terminal can have fingerprints there: their
                    ' record is downloaded and each finger's samples copied into serverUserData,
                    ' so re-adding them keeps enrolled fingers. New people go without
                    ' fingerprints. The clearing call above keeps the previous person's samples
                    ' from being sent with this one.
                    resReceive = RetornaDadosPessoa(idEquipInt, CInt(pes("n_identificador")))
                    If resReceive.ErroComunicacao Then Return resReceive

                    If terminalUserData.TotalFingerCount > 0 Then
                        For indexDigital As Integer = 0 To terminalUserData.TotalFingerCount - 1
                            ' TotalFingerCount counts fingers by position; FingerID turns a
                            ' position into the finger ID that the sample accessors expect. Both
                            ' samples, 0 and 1, are copied, with the length of sample 0.
                            Dim fID As Integer = terminalUserData.FingerID(indexDigital)

                            serverUserData.SetFPSampleData(
                                0, 0,
                                terminalUserData.FPSampleDataLength(fID, 0),
                                terminalUserData.FPSampleData(fID, 0),
                                terminalUserData.FPSampleData(fID, 1)
                                )
                        Next
                    End If
                End If

                ' The estado column is converted to Byte before the enum cast; a state outside the
                ' four cases leaves codigoHorario as set for the previous person.
                Dim estadoPessoa As TipoEstadoPessoa = CType(CByte(pes("estado")), TipoEstadoPessoa)

                Select Case estadoPessoa
                    Case TipoEstadoPessoa.Ativo
                        ' Schedule id 1 means "use the person's access level":
                        ' RetornaHorariosFaixas skips id 1, so the schedule comes from the level
                        ' item for this equipment instead.
                        If CInt(pes("horario_id")) = 1 Then
                            Dim nivelPessoaEquip As Integer = modPUBLICO.RetornaNivelIDPorPessoaEquipamento(CInt(pes("id")), DadosEquip.ID, minhaSessao)
                            Dim linhaNivelItem As DataRow = tabelaNiveisItens.Rows.Find(nivelPessoaEquip)

                            ' No item for that level on this equipment means the person gets the
                            ' blocked group 9999.
                            If linhaNivelItem Is Nothing Then
                                codigoHorario = HORARIO_BLOQUEADO
                            Else
                                ' The level's schedule is turned into the group code by its
                                ' position among the sorted keys, e.g. with keys 2, 5 and 9,
                                ' schedule 5 gives "0001".
                                codigoHorario = FormataCodigo(faixasIds.IndexOfKey(CInt(linhaNivelItem("horario_id"))))
                            End If
                        Else
                            codigoHorario = FormataCodigo(faixasIds.IndexOfKey(CInt(pes("horario_id"))))
                        End If
                    Case TipoEstadoPessoa.Bloqueado
                        codigoHorario = HORARIO_BLOQUEADO
                    Case TipoEstadoPessoa.Livre
                        codigoHorario = HORARIO_LIVRE
                    Case TipoEstadoPessoa.Desligado
                        codigoHorario = HORARIO_BLOQUEADO
                End Select

                serverUserData.AccessGroup = codigoHorario
                ' The database master flag becomes the terminal's admin flag, 1 or 0.
                serverUserData.IsAdmin = If(CBool(pes("master")), 1, 0)
                serverUserData.IsCheckSimilarFinger = 1
                serverUserData.IsIdentify = 1
                serverUserData.Password = String.Empty
                serverUserData.SecurityLevel = 5
                ' The same identifier is used as UniqueID, numeric UserID and card data, so card
                ' reads and log records carry n_identificador, which the log handler stores as
                ' Matricula.
                serverUserData.UniqueID = pes("n_identificador").ToString
                serverUserData.UserID = CInt(pes("n_identificador"))
                ' Accents are removed from the name before it is sent.
                serverUserData.UserName = modPUBLICO.Tira_Acentos(pes("nome").ToString)
                serverUserData.SetAccessDate(0, 0, 0, 0, 0, 0, 0)
                serverUserData.SetAuthType(0, 1, 1, 1, 1, 1)
                serverUserData.SetCardData(1, pes("n_identificador").ToString)

                ' Waits for EventAddUser; a timeout on one person stops the loop, and people after
                ' that one are not sent.
                resReceive = EnviaPessoa(idEquipInt)
                If resReceive.ErroComunicacao Then Return resReceive
            Next

        Catch ex As Exception
            GravaErro(minhaSessao, ex)
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = minhaSessao.TraduzPalavra("Houve um erro inesperado") + " " +
              minhaSessao.TraduzPalavra("na comunicação") + ": " + ex.Message
        Finally
            ' Stops the server and disposes both tables on every path, including early returns
            ' from inside the loops.
            PararServidor()

            If tabelaPessoas IsNot Nothing Then
                tabelaPessoas.Dispose()
            End If

            If tabelaNiveisItens IsNot Nothing Then
                tabelaNiveisItens.Dispose()
            End If
        End Try

        Return resReceive
    End Function

#End Region

#Region "Métodos privados"

    ''' <summary>
    ''' Starts the library server and, when a terminal ID is given, waits up to TIMEOUT for it to
    ''' connect. It refuses to start while serverStarted is true, and on a connection timeout it
    ''' stops the server again so nothing stays running.
    ''' </summary>
    Private Function IniciarServidor(ByVal codigoEquipamento As Integer?) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE

        resReceive.ErroComunicacao = False
        resReceive.MensagemErro = String.Empty
        resReceive.RegistrosProcessados = 0

        If serverStarted Then
            resReceive.MensagemErro = msgServidorAtivado
            resReceive.ErroComunicacao = True
            Return resReceive
        End If

        ' Result comes only from ErrorCode; a start failure is reported with the translated
        ' library message and serverStarted stays false.
        ucsApiCom.ServerStart(1, 9870)

        If ucsApiCom.ErrorCode = RET_OK Then
            If codigoEquipamento IsNot Nothing Then
                ' Esperando conectar
                If Not EsperarConectar(codigoEquipamento.Value) Then
                    PararServidor()
                    resReceive.ErroComunicacao = True
                    resReceive.MensagemErro = msgNaoFoiPossivelConectar
                    Return resReceive
                End If
            End If

            ' Marked only after the connection is confirmed, so a failed wait leaves the guard off
            ' for the next attempt.
            serverStarted = True
        Else
            resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            resReceive.ErroComunicacao = True
        End If

        Return resReceive
    End Function

    Private Sub PararServidor()
        ' The connection list and guard are reset after stopping, so EsperarConectar in a later
        ' session cannot see a terminal connected in an earlier one.
        ucsApiCom.ServerStop()
        equipsConnected.Clear()
        serverStarted = False
    End Sub

    ''' <summary>
    ''' Polls equipsConnected every 50 ms for up to TIMEOUT ms, 200 checks; it returns True as soon
    ''' as the ID appears and False after the last check.
    ''' </summary>
    Private Function EsperarConectar(ByVal codigoEquipamento As Integer) As Boolean
        Dim timeEspera As Integer = 0
        Dim tempoSleep As Integer = 50

        While timeEspera < TIMEOUT
            If equipsConnected.Contains(codigoEquipamento) Then
                Return True
            End If

            ' Sleep blocks this thread, and Application.DoEvents then lets pending messages be
            ' processed so the connect event handler can update equipsConnected between checks.
            Sleep(tempoSleep)
            timeEspera += tempoSleep
            Application.DoEvents()
        End While

        Return False
    End Function

    Private Sub TraduzMensagensErro()
        msgPonteiroInvalido = minhaSessao.TraduzPalavra("Ponteiro inválido")
        msgTipoInvalido = minhaSessao.TraduzPalavra("Tipo inválido")
        msgParametroInvalido = minhaSessao.TraduzPalavra("Parâmetro inválido")
        msgDadosInvalidos = minhaSessao.TraduzPalavra("Dados inválidos")
        msgFalhaFuncao = minhaSessao.TraduzPalavra("Falha na função")
        msgServidorDesativado = minhaSessao.TraduzPalavra("Servidor desativado")
        msgTerminalInvalido = minhaSessao.TraduzPalavra("Terminal inválido")
        msgFalhaProcesso = minhaSessao.TraduzPalavra("Falha no processo")
        msgCanceladoUsuario = minhaSessao.TraduzPalavra("Cancelado pelo usuário")
        msgErroDesconhecido = minhaSessao.TraduzPalavra("Erro desconhecido")
        msgTamanhoCodigo = minhaSessao.TraduzPalavra("Tamanho do código inválido")
        msgTamanhoIdUsuario = minhaSessao.TraduzPalavra("Tamanho do ID do usuário inválido")
        msgTamanhoNomeUsuario = minhaSessao.TraduzPalavra("Tamanho do nome do usuário inválido")
        msgTamanhoIdUnico = minhaSessao.TraduzPalavra("Tamanho do ID único inválido")
        msgNivelSegurancaInvalido = minhaSessao.TraduzPalavra("Nível de segurança inválido")
        msgTamanhoSenhaInvalido = minhaSessao.TraduzPalavra("Tamanho da senha inválido")
        msgTamanhoImagemInvalido = minhaSessao.TraduzPalavra("Tamanho da imagem inválido")
        msgTipoImagemInvalido = minhaSessao.TraduzPalavra("Tipo da imagem inválido")
        msgTamanhoRfidInvalido = minhaSessao.TraduzPalavra("Tamanho do RFID inválido")
        msgIndiceInvalido = minhaSessao.TraduzPalavra("Índice inválido")
        msgMaximoNumeroCartao = minhaSessao.TraduzPalavra("Número máximo de cartões atingido")
        msgMaximoNumeroDedo = minhaSessao.TraduzPalavra("Número máximo de dedos atingido")
        msgMaximoNumeroPeriodos = minhaSessao.TraduzPalavra("Número máximo de períodos atingido")
        msgMaximoNumeroFeriados = minhaSessao.TraduzPalavra("Número máximo de feriados atingido")
        msgMaximoNumeroTempoAcesso = minhaSessao.TraduzPalavra("Número máximo de tempo de acesso atingido")
        msgMaximoNumeroGrupoAcesso = minhaSessao.TraduzPalavra("Número máximo de grupos de acesso atingido")
        msgUsuarioInvalido = minhaSessao.TraduzPalavra("Usuário inválido")
        msgNaoAutorizado = minhaSessao.TraduzPalavra("Usuário não autorizado")
        msgSemPermissao = minhaSessao.TraduzPalavra("Usuário sem permissão")
        msgFalhaCapturaDigital = minhaSessao.TraduzPalavra("Falha na captura da digital")
        msgAntipassback = minhaSessao.TraduzPalavra("Entrada/saída inconsistente")
        msgCadastroUsuario = minhaSessao.TraduzPalavra("Erro no cadastro do usuário")
        msgFWResource = minhaSessao.TraduzPalavra("Erro no resource de firmware")
        msgFWAtualizacao = minhaSessao.TraduzPalavra("Erro na atualização de firmware")
        msgFwVersao = minhaSessao.TraduzPalavra("Erro na versão de firmware")
        msgMemoriaFresca = minhaSessao.TraduzPalavra("Erro na memória")
        msgUsuarioNaoEncontrado = minhaSessao.TraduzPalavra("Usuário não encontrado")
        msgDigitalDuplicada = minhaSessao.TraduzPalavra("Digital duplicada")
        msgUsuarioDuplicado = minhaSessao.TraduzPalavra("Usuário duplicado")
        msgRfidDuplicado = minhaSessao.TraduzPalavra("RFID duplicado")
        msgChecksumInvalido = minhaSessao.TraduzPalavra("Checksum inválido")
        msgServidorAtivado = minhaSessao.TraduzPalavra("Servidor já está em execução")
        msgNaoFoiPossivelConectar = minhaSessao.TraduzPalavra("Não foi possível conectar ao equipamento")
        msgEquipamentoNaoRespondeu = minhaSessao.TraduzPalavra("Equipamento não respondeu ao comando")
    End Sub

    ''' <summary>
    ''' Maps a library code to its translated text: RET_OK gives an empty string, and so does a code
    ''' not listed, in which case a caller reports an error with a blank MensagemErro.
    ''' </summary>
    Private Function RetornaMsgErro(ByVal codigoErro As Integer) As String
        Select Case codigoErro
            Case RET_OK
                Return ""
            Case RET_PONTEIRO_INVALIDO
                Return msgPonteiroInvalido
            Case RET_TIPO_INVALIDO
                Return msgTipoInvalido
            Case RET_PARAMETRO_INVALIDO
                Return msgParametroInvalido
            Case RET_DADOS_INVALIDOS
                Return msgDadosInvalidos
            Case RET_FALHA_FUNCAO
                Return msgFalhaFuncao
            Case RET_SERVIDOR_DESATIVADO
                Return msgServidorDesativado
            Case RET_TERMINAL_INVALIDO
                Return msgTerminalInvalido
            Case RET_FALHA_PROCESSO
                Return msgFalhaProcesso
            Case RET_CANCELADO_USUARIO
                Return msgCanceladoUsuario
            Case RET_ERRO_DESCONHECIDO
                Return msgErroDesconhecido
            Case RET_TAMANHO_CODIGO
                Return msgTamanhoCodigo
            Case RET_TAMANHO_ID_USUARIO
                Return msgTamanhoIdUsuario
            Case RET_TAMANHO_NOME_USUARIO
                Return msgTamanhoNomeUsuario
            Case RET_TAMANHO_ID_UNICO
                Return msgTamanhoIdUnico
            Case RET_NIVEL_SEGURANCA_INVALIDO
                Return msgNivelSegurancaInvalido
            Case RET_TAMANHO_SENHA
                Return msgTamanhoSenhaInvalido
            Case RET_TAMANHO_IMAGEM
                Return msgTamanhoImagemInvalido
            Case RET_TIPO_IMAGEM_INVALIDO
                Return msgTipoImagemInvalido
            Case RET_TAMANHO_RFID
                Return msgTamanhoRfidInvalido
            Case RET_INDICE_INVALIDO
                Return msgIndiceInvalido
            Case RET_MAXIMO_NUMERO_CARTAO
                Return msgMaximoNumeroCartao
            Case RET_MAXIMO_NUMERO_DEDO
                Return msgMaximoNumeroDedo
            Case RET_MAXIMO_NUMERO_PERIODOS
                Return msgMaximoNumeroPeriodos
            Case RET_MAXIMO_NUMERO_FERIADOS
                Return msgMaximoNumeroFeriados
            Case RET_MAXIMO_NUMERO_TEMPO_ACESSO
                Return msgMaximoNumeroTempoAcesso
            Case RET_MAXIMO_NUMERO_GRUPO_ACESSO
                Return msgMaximoNumeroGrupoAcesso
            Case RET_USUARIO_INVALIDO
                Return msgUsuarioInvalido
            Case RET_NAO_AUTORIZADO
                Return msgNaoAutorizado
            Case RET_SEM_PERMISSAO
                Return msgSemPermissao
            Case RET_FALHA_CAPTURA_DIGITAL
                Return msgFalhaCapturaDigital
            Case RET_ANTIPASSBACK
                Return msgAntipassback
            Case RET_CADASTRO_USUARIO
                Return msgCadastroUsuario
            Case RET_FW_RESOURCE
                Return msgFWResource
            Case RET_FW_ATUALIZACAO
                Return msgFWAtualizacao
            Case RET_FW_VERSAO
                Return msgFwVersao
            Case RET_MEMORIA_FRESCA
                Return msgMemoriaFresca
            Case RET_USUARIO_NAO_ENCONTRADO
                Return msgUsuarioNaoEncontrado
            Case RET_DIGITAL_DUPLICADA
                Return msgDigitalDuplicada
            Case RET_USUARIO_DUPLICADO
                Return msgUsuarioDuplicado
            Case RET_RFID_DUPLICADO
                Return msgRfidDuplicado
            Case RET_CHECKSUM_INVALIDO
                Return msgChecksumInvalido
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Requests the log count and waits for EventGetAccessLogCount to store it in
    ''' quantidadeRegistros; on success the response is empty and the count is read from the field.
    ''' </summary>
    Private Function RetornaQuantidadeRegistros(ByVal codigoEquipamento As Integer) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim sleepTime As Integer = 50
        Dim timeTotal As Integer = 0

        resReceive.MensagemErro = String.Empty
        resReceive.ErroComunicacao = False
        resReceive.RegistrosProcessados = 0
        ' Count and flag are reset before the request so a value or flag left from an earlier call
        ' cannot end this wait early.
        quantidadeRegistros = 0
        retornoQuantidadeRegistros = False

        accessLogData.GetAccessLogCountFromTerminal(0, codigoEquipamento, 0)

        If ucsApiCom.ErrorCode <> RET_OK Then
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            Return resReceive
        End If

        ' Total budget of TIMEOUT ms in 50 ms steps; unlike the log download, nothing resets this
        ' counter.
        While timeTotal < TIMEOUT
            If retornoQuantidadeRegistros Then
                Return resReceive
            End If

            Sleep(sleepTime)
            timeTotal += sleepTime

            Application.DoEvents()
        End While

        resReceive.MensagemErro = msgEquipamentoNaoRespondeu
        resReceive.ErroComunicacao = True

        Return resReceive
    End Function

    ''' <summary>
    ''' Requests every log record and waits until the event handler reports the last one. Records go
    ''' to registrosOffline; the wait fails on a library error or after TIMEOUT ms without a new
    ''' record.
    ''' </summary>
    Private Function ReceberRegistrosOffline(ByVal dadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim sleepTime As Integer = 50
        Dim idEquipInt As Integer = 0

        resReceive.MensagemErro = String.Empty
        resReceive.ErroComunicacao = False
        resReceive.RegistrosProcessados = 0
        timeoutColeta = 0
        retornoColeta = False
        ' Stored before the request, because the event handler reads it while records arrive.
        Me.dadosEquipamento = dadosEquip

        Int32.TryParse(dadosEquip.Codigo, idEquipInt)

        accessLogData.GetAccessLogFromTerminal(0, idEquipInt, 0)

        ' ErrorCode is checked on each pass, so an error reported by the library while records
        ' arrive ends the wait with its translated message.
        While Not retornoColeta
            If ucsApiCom.ErrorCode <> RET_OK Then
                resReceive.ErroComunicacao = True
                resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
                Return resReceive
            End If

            If timeoutColeta >= TIMEOUT Then
                resReceive.MensagemErro = msgEquipamentoNaoRespondeu
                resReceive.ErroComunicacao = True
                Return resReceive
            End If

            Sleep(sleepTime)
            ' EventGetAccessLog sets this back to zero, so this sum only reaches TIMEOUT during a
            ' pause between records.
            timeoutColeta += sleepTime
            Application.DoEvents()
        End While

        Return resReceive
    End Function

    ''' <summary>
    ''' Removes every user from the terminal and waits up to TIMEOUT for EventDeleteAllUser; the
    ''' response carries only success or the error text.
    ''' </summary>
    Private Function ApagaPessoas(ByVal codigoEquipamento As Integer) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim timeToEsperar As Integer = 0
        Dim sleepTime As Integer = 50

        resReceive.MensagemErro = String.Empty
        resReceive.ErroComunicacao = False
        resReceive.RegistrosProcessados = 0
        retornoApagaPessoas = False

        terminalUserData.DeleteAllUserFromTerminal(0, codigoEquipamento)

        If ucsApiCom.ErrorCode <> RET_OK Then
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            Return resReceive
        End If

        While timeToEsperar < TIMEOUT
            If retornoApagaPessoas Then
                Return resReceive
            End If

            Sleep(sleepTime)
            timeToEsperar += sleepTime

            Application.DoEvents()
        End While

        resReceive.MensagemErro = msgEquipamentoNaoRespondeu
        resReceive.ErroComunicacao = True

        Return resReceive
    End Function

    ''' <summary>
    ''' Removes one user by ID and waits for EventDeleteUser; EnviaPessoasHorarios calls it for each
    ''' terminal user missing from the database.
    ''' </summary>
    Private Function ApagaPessoa(ByVal codigoEquipamento As Integer, ByVal nIdentificador As Integer) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim timeToEsperar As Integer = 0
        Dim sleepTime As Integer = 50

        resReceive.MensagemErro = String.Empty
        resReceive.ErroComunicacao = False
        resReceive.RegistrosProcessados = 0
        retornoApagaPessoa = False

        terminalUserData.DeleteUserFromTerminal(0, codigoEquipamento, nIdentificador)

        If ucsApiCom.ErrorCode <> RET_OK Then
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            Return resReceive
        End If

        While timeToEsperar < TIMEOUT
            If retornoApagaPessoa Then
                Return resReceive
            End If

            Sleep(sleepTime)
            timeToEsperar += sleepTime

            Application.DoEvents()
        End While

        resReceive.MensagemErro = msgEquipamentoNaoRespondeu
        resReceive.ErroComunicacao = True

        Return resReceive
    End Function

    ''' <summary>
    ''' Sends whatever serverUserData holds at this moment, so all its properties and fingerprint
    ''' samples must be set before this call; success is signalled by EventAddUser.
    ''' </summary>
    Private Function EnviaPessoa(ByVal codigoEquipamento As Integer) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim timeToEsperar As Integer = 0
        Dim sleepTime As Integer = 50

        resReceive.MensagemErro = String.Empty
        resReceive.ErroComunicacao = False
        resReceive.RegistrosProcessados = 0
        retornoEnviaPessoa = False

        serverUserData.AddUserToTerminal(0, codigoEquipamento, 1)

        If ucsApiCom.ErrorCode <> RET_OK Then
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            Return resReceive
        End If

        While timeToEsperar < TIMEOUT
            If retornoEnviaPessoa Then
                Return resReceive
            End If

            Sleep(sleepTime)
            timeToEsperar += sleepTime

            Application.DoEvents()
        End While

        resReceive.MensagemErro = msgEquipamentoNaoRespondeu
        resReceive.ErroComunicacao = True

        Return resReceive
    End Function

    ''' <summary>
    ''' Downloads one user's record into terminalUserData and waits for EventGetUserData; callers
    ''' then read the fingerprint data from terminalUserData.
    ''' </summary>
    Private Function RetornaDadosPessoa(ByVal codigoEquipamento As Integer, ByVal nIdentificador As Integer) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim timeToEsperar As Integer = 0
        Dim sleepTime As Integer = 50

        resReceive.MensagemErro = String.Empty
        resReceive.ErroComunicacao = False
        resReceive.RegistrosProcessados = 0
        retornoDadosPessoa = False

        terminalUserData.GetUserDataFromTerminal(0, codigoEquipamento, nIdentificador)

        If ucsApiCom.ErrorCode <> RET_OK Then
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            Return resReceive
        End If

        While timeToEsperar < TIMEOUT
            If retornoDadosPessoa Then
                Return resReceive
            End If

            Sleep(sleepTime)
            timeToEsperar += sleepTime

            Application.DoEvents()
        End While

        resReceive.MensagemErro = msgEquipamentoNaoRespondeu
        resReceive.ErroComunicacao = True

        Return resReceive
    End Function

    ''' <summary>
    ''' Requests the user count and waits for EventGetUserCount, which stores it in
    ''' quantidadePessoas; the response itself carries only success or error.
    ''' </summary>
    Private Function RetornaQuantidadePessoas(ByVal codigoEquipamento As Integer) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim timeToEsperar As Integer = 0
        Dim sleepTime As Integer = 50

        resReceive.MensagemErro = String.Empty
        resReceive.ErroComunicacao = False
        resReceive.RegistrosProcessados = 0
        retornoQuantidadePessoas = False

        terminalUserData.GetUserCountFromTerminal(0, codigoEquipamento)

        If ucsApiCom.ErrorCode <> RET_OK Then
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            Return resReceive
        End If

        While timeToEsperar < TIMEOUT
            If retornoQuantidadePessoas Then
                Return resReceive
            End If

            Sleep(sleepTime)
            timeToEsperar += sleepTime

            Application.DoEvents()
        End While

        resReceive.MensagemErro = msgEquipamentoNaoRespondeu
        resReceive.ErroComunicacao = True

        Return resReceive
    End Function

    ''' <summary>
    ''' Fills pessoasEquipamento with the terminal's user IDs: it asks for the count first and skips
    ''' the list request when the count is zero, leaving the list empty.
    ''' </summary>
    Private Function RetornaListaPessoas(ByVal codigoEquipamento As Integer) As stuRESPOSTA_OFFLINE
        Dim sleepTime As Integer = 50

        pessoasEquipamento.Clear()
        timeoutListaPessoas = 0
        retornoListaPessoas = False

        Dim res As stuRESPOSTA_OFFLINE = RetornaQuantidadePessoas(codigoEquipamento)

        ' Or evaluates both sides, which is harmless here since quantidadePessoas is a plain field
        ' read.
        If res.ErroComunicacao Or quantidadePessoas = 0 Then Return res

        terminalUserData.GetUserInfoListFromTerminal(0, codigoEquipamento)

        ' The timeout counter is reset by each EventGetUserInfoList, so a long list succeeds as
        ' long as users keep arriving within TIMEOUT ms of each other.
        While Not retornoListaPessoas
            If ucsApiCom.ErrorCode <> RET_OK Then
                res.ErroComunicacao = True
                res.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
                Return res
            End If

            If timeoutListaPessoas >= TIMEOUT Then
                res.MensagemErro = msgEquipamentoNaoRespondeu
                res.ErroComunicacao = True
                Return res
            End If

            Sleep(sleepTime)
            timeoutListaPessoas += sleepTime
            Application.DoEvents()
        End While

        Return res
    End Function

    ''' <summary>
    ''' Sends one data type of the access-control buffer and waits for EventSetAccessControlData;
    ''' tipoEnvio is passed through unchanged.
    ''' </summary>
    Private Function EnviaHorarios(ByVal codigoEquipamento As Integer, ByVal tipoEnvio As Integer) As stuRESPOSTA_OFFLINE
        Dim resReceive As New stuRESPOSTA_OFFLINE
        Dim timeToEsperar As Integer = 0
        Dim sleepTime As Integer = 50

        resReceive.MensagemErro = String.Empty
        resReceive.ErroComunicacao = False
        resReceive.RegistrosProcessados = 0
        retornoEnviaHorarios = False

        accessControlData.SetAccessControlDataToTerminal(0, codigoEquipamento, tipoEnvio)

        If ucsApiCom.ErrorCode <> RET_OK Then
            resReceive.ErroComunicacao = True
            resReceive.MensagemErro = RetornaMsgErro(ucsApiCom.ErrorCode)
            Return resReceive
        End If

        ' Waits up to 20000 ms, twice TIMEOUT, which with 50 ms steps means up to 400 checks.
        While timeToEsperar < 20000
            If retornoEnviaHorarios Then
                Return resReceive
            End If

            Sleep(sleepTime)
            timeToEsperar += sleepTime

            Application.DoEvents()
        End While

        resReceive.MensagemErro = msgEquipamentoNaoRespondeu
        resReceive.ErroComunicacao = True

        Return resReceive
    End Function

    ''' <summary>
    ''' Returns the people to send: those with an identifier, never Desligado, optionally without
    ''' Bloqueado, and optionally only those marked sem_digital. The enum values are written into
    ''' the SQL as integers.
    ''' </summary>
    Private Function RetornaTabelaPessoas(ByVal ignorarBloqueados As Boolean, ByVal somenteSemDigital As Boolean) As DataTable
        Dim consulta As New Consultas(minhaSessao)
        Dim scriptNormal As New StringBuilder

        ' Normais
        scriptNormal.Append("select id, n_identificador, nome, estado, horario_id, master, sem_digital ")
        scriptNormal.Append("from pessoas ")
        scriptNormal.Append("where n_identificador is not null and estado <> " + CInt(TipoEstadoPessoa.Desligado).ToString)

        If ignorarBloqueados Then
            scriptNormal.Append(" and estado <> " + CInt(TipoEstadoPessoa.Bloqueado).ToString)
        End If

        If somenteSemDigital Then
            ' BooleanSQL renders True in the form the session's database expects, here and in the
            ' schedule queries.
            scriptNormal.Append(" and sem_digital = " + consulta.BooleanSQL(True))
        End If

        Return consulta.RetornaTabela(scriptNormal.ToString)
    End Function

    ''' <summary>
    ''' Loads this equipment's level items and makes nivel_id the primary key so Rows.Find can look
    ''' up a level; setting the key throws if a nivel_id repeats for this equipment.
    ''' </summary>
    Private Function RetornaTabelaNiveisItens(ByVal equipamentoId As Integer) As DataTable
        Dim consulta As New Consultas(minhaSessao)
        Dim tabelaNiveisItens As DataTable = consulta.RetornaTabela("select nivel_id, horario_id from niveis_itens where equipamento_id = " + equipamentoId.ToString)

        tabelaNiveisItens.PrimaryKey = {tabelaNiveisItens.Columns("nivel_id")}

        Return tabelaNiveisItens
    End Function

    ''' <summary>
    ''' Pads a list index to four digits, e.g. 7 gives "0007" and 12 gives "0012"; these codes name
    ''' zones, access times and groups.
    ''' </summary>
    Private Function FormataCodigo(ByVal codigo As Integer) As String
        Return codigo.ToString("0000")
    End Function

    ''' <summary>
    ''' Returns the start and end of every interval of one schedule active on the given day, ordered
    ''' by start and then end, as rows detached from the table so they remain usable after it is
    ''' disposed.
    ''' </summary>
    Private Function RetornaFaixasDia(ByVal horarioId As Integer, ByVal dia As DiaSemana) As DataRow()
        Dim consulta As New Consultas(minhaSessao)
        Dim sql As New StringBuilder
        Dim linhas As New List(Of DataRow)

        sql.Append("select inicio, fim from horarios_itens where horario_id = ")
        sql.Append(horarioId)
        sql.Append(" and ")

        ' Each day maps to its own boolean column, so only intervals flagged for that day are
        ' selected.
        Select Case dia
            Case DiaSemana.Domingo
                sql.Append("dom = ")
            Case DiaSemana.Segunda
                sql.Append("seg = ")
            Case DiaSemana.Terca
                sql.Append("ter = ")
            Case DiaSemana.Quarta
                sql.Append("qua = ")
            Case DiaSemana.Quinta
                sql.Append("qui = ")
            Case DiaSemana.Sexta
                sql.Append("sex = ")
            Case DiaSemana.Sabado
                sql.Append("sab = ")
            Case DiaSemana.Feriado
                sql.Append("fer = ")
        End Select

        sql.Append(consulta.BooleanSQL(True))
        sql.Append(" order by inicio, fim")

        Using tabela As DataTable = consulta.RetornaTabela(sql.ToString)
            For Each linhaFaixa As DataRow In tabela.Rows
                ' NewRow creates a row with the table's schema that is never added to its Rows
                ' collection; only inicio and fim are copied into it.
                Dim copiaLinha As DataRow = tabela.NewRow

                copiaLinha("inicio") = linhaFaixa("inicio")
                copiaLinha("fim") = linhaFaixa("fim")

                linhas.Add(copiaLinha)
            Next
        End Using

        Return linhas.ToArray
    End Function

    ''' <summary>
    ''' For each schedule with id above 1, builds one Faixa per day from its intervals, reuses an
    ''' equal Faixa already in faixas, and stores the resulting zone codes per day in horarios under
    ''' the schedule id.
    ''' </summary>
    Private Sub RetornaHorariosFaixas(ByRef horarios As SortedList(Of Integer, String()),
                                      ByRef faixas As List(Of Faixa))
        Dim consulta As New Consultas(minhaSessao)
        ' In Visual Basic the size given is the upper bound, so with eight DiaSemana values the
        ' array has nine elements, 0 to 8; indexes 0 to 7 are filled below and index 8 stays
        ' Nothing.
        Dim codigos As String() = New String(System.Enum.GetValues(GetType(DiaSemana)).Length) {}

        ' Schedule 1 is excluded because EnviaPessoasHorarios resolves it per person through
        ' access levels.
        Using tabela As DataTable = consulta.RetornaTabela("select id from horarios where id > 1")
            For Each linhaHorario As DataRow In tabela.Rows
                ' The same array is reused for every schedule, so it is cleared here and cloned
                ' when stored; without the clone all keys would share one array holding the last
                ' schedule's codes.
                Array.Clear(codigos, 0, codigos.Length)

                For Each dia As DiaSemana In System.Enum.GetValues(GetType(DiaSemana))
                    Dim fai As New Faixa
                    Dim linhas As DataRow() = RetornaFaixasDia(CInt(linhaHorario("id")), dia)
                    Dim faixaID As Integer

                    For Each linha As DataRow In linhas
                        ' An interval is used only when both start and end are present; And
                        ' evaluates both checks, which is harmless for these reads.
                        If linha("inicio") IsNot DBNull.Value And linha("fim") IsNot DBNull.Value Then
                            fai.Adicionar(linha("inicio").ToString, linha("fim").ToString)
                        End If
                    Next

                    If fai.Total > 0 Then
                        ' Contains and IndexOf use Faixa.Equals, so two days or schedules with
                        ' identical intervals share one zone: e.g. if Monday and Tuesday both list
                        ' 08:00 to 12:00, Tuesday gets the same code as Monday.
                        If Not faixas.Contains(fai) Then
                            faixaID = faixas.Count
                            faixas.Add(fai)
                        Else
                            faixaID = faixas.IndexOf(fai)
                        End If

                        codigos(CInt(dia)) = FormataCodigo(faixaID)
                    Else
                        ' A day without valid intervals uses the reserved zone 9999.
                        codigos(CInt(dia)) = HORARIO_BLOQUEADO
                    End If
                Next

                horarios.Add(CInt(linhaHorario("id")), DirectCast(codigos.Clone, String()))
            Next
        End Using
    End Sub

#End Region

#Region "Eventos da API"

    Private Sub ucsApiCom_EventAddUser(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer,
        ByVal UserID As Integer
        ) Handles ucsApiCom.EventAddUser

        ' Unblocks EnviaPessoa; the user ID argument is not checked against the user sent.
        retornoEnviaPessoa = True
    End Sub

    Private Sub ucsApiCom_EventDeleteAllUser(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer
        ) Handles ucsApiCom.EventDeleteAllUser

        ' Unblocks ApagaPessoas.
        retornoApagaPessoas = True
    End Sub

    Private Sub ucsApiCom_EventDeleteUser(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer,
        ByVal UserID As Integer
        ) Handles ucsApiCom.EventDeleteUser

        ' Unblocks ApagaPessoa.
        retornoApagaPessoa = True
    End Sub

    Private Sub ucsApiCom_EventGetAccessLog(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer
        ) Handles ucsApiCom.EventGetAccessLog

        ' Records come in one event each; the handler converts the current record and appends it,
        ' and it signals the end when CurrentIndex reaches TotalNumber.
        Dim pessoa As String = String.Empty
        Dim periferico As TiposPerifericos = TiposPerifericos.NaoInformado
        Dim tipo As TiposRegistroAcesso = TiposRegistroAcesso.Registro
        Dim data As Date = Nothing
        Dim hora As String = String.Empty
        Dim negado As Boolean = False
        Dim rfid As String = String.Empty

        RaiseEvent Mensagem(minhaSessao.TraduzPalavra("Recebendo registros") + " " +
                            CStr(accessLogData.CurrentIndex) + " " + minhaSessao.TraduzPalavra("de").ToLower + " " +
                            CStr(accessLogData.TotalNumber))
        ' Resets the inactivity counter of ReceberRegistrosOffline on every record, including ones
        ' skipped below.
        timeoutColeta = 0

        pessoa = accessLogData.UserID.ToString

        ' A user ID of -1 is not stored, but such a record still counts toward the end-of-log
        ' check.
        If Not pessoa.Equals("-1") Then
            ' An AuthType outside 0 to 4 leaves the peripheral as NaoInformado, and an AuthMode
            ' outside 1 to 5 leaves the type as Registro.
            Select Case accessLogData.AuthType
                Case TipoPeriferico.Digital1N           ' Fingerprint
                    periferico = TiposPerifericos.Biometria
                Case TipoPeriferico.Digital11           ' Fingerprint_1_1
                    periferico = TiposPerifericos.Biometria
                Case TipoPeriferico.DigitalCartao       ' Fingerprint_Card
                    periferico = TiposPerifericos.Biometria
                Case TipoPeriferico.Cartao              ' Card
                    periferico = TiposPerifericos.Proximidade
                Case TipoPeriferico.Senha               ' Password
                    periferico = TiposPerifericos.Teclado
            End Select

            Select Case accessLogData.AuthMode
                Case TipoSentido.OfficeStart            ' Office start, Work (Entrada)
                    tipo = TiposRegistroAcesso.Entrada
                Case TipoSentido.OfficeLeave            ' Office leave, Break (Saída)
                    tipo = TiposRegistroAcesso.Saida
                Case TipoSentido.General                ' General (Registro)
                    tipo = TiposRegistroAcesso.Registro
                Case TipoSentido.WorkOutside            ' Work outside (Saída)
                    tipo = TiposRegistroAcesso.Saida
                Case TipoSentido.ReturnToOffice         ' Return to office (Entrada)
                    tipo = TiposRegistroAcesso.Entrada
            End Select

            ' Year, month and day are read from fixed positions 0 to 3, 5 to 6 and 8 to 9 of the
            ' DateTime text, so the terminal text must keep that layout or the conversion throws.
            data = New Date(
                CInt(accessLogData.DateTime.Substring(0, 4)),       ' Ano
                CInt(accessLogData.DateTime.Substring(5, 2)),       ' Mês
                CInt(accessLogData.DateTime.Substring(8, 2))        ' Dia
                )

            ' Everything from position 11 on is kept as the time text without parsing.
            hora = accessLogData.DateTime.Substring(11)
            ' Any IsAuthorized value other than 1 marks the record as denied.
            If accessLogData.IsAuthorized <> 1 Then negado = True
            rfid = accessLogData.RFID

            ' EquipamentoCodigo comes from the event's TerminalID, while EquipamentoID comes from
            ' dadosEquipamento set by ReceberRegistrosOffline.
            registrosOffline.Add(New stuDADOSOFFLINE With {
                .Matricula = pessoa,
                .TipoPeriferico = periferico,
                .TipoRegistro = tipo,
                .Data = data,
                .Hora = hora,
                .Negado = negado,
                .Confirmado = True,
                .EquipamentoCodigo = TerminalID.ToString,
                .EquipamentoID = dadosEquipamento.ID,
                .Funcao = 255,
                .TipoEvento = TiposEventoRegsOffline.RegistroOffline
                })
        End If

        If accessLogData.CurrentIndex >= accessLogData.TotalNumber Then
            retornoColeta = True
        End If
    End Sub

    Private Sub ucsApiCom_EventGetAccessLogCount(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer,
        ByVal LogCount As Integer
        ) Handles ucsApiCom.EventGetAccessLogCount

        ' The count is stored before the flag, so RetornaQuantidadeRegistros never sees the flag
        ' without the count.
        quantidadeRegistros = LogCount
        retornoQuantidadeRegistros = True
    End Sub

    Private Sub ucsApiCom_EventGetUserData(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer
        ) Handles ucsApiCom.EventGetUserData

        ' Unblocks RetornaDadosPessoa once terminalUserData holds the requested user.
        retornoDadosPessoa = True
    End Sub

    Private Sub ucsApiCom_EventSetAccessControlData(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer,
        ByVal DataType As Integer
        ) Handles ucsApiCom.EventSetAccessControlData

        ' Unblocks EnviaHorarios; the DataType argument is not compared with the type that was
        ' sent.
        retornoEnviaHorarios = True
    End Sub

    Private Sub objUCSAPICOM_EventTerminalConnected(
        ByVal TerminalID As Integer,
        ByVal TerminalIP As String
        ) Handles ucsApiCom.EventTerminalConnected

        ' Read by EsperarConectar through the message processing done in its loop.
        equipsConnected.Add(TerminalID)
    End Sub

    Private Sub objUCSAPICOM_EventTerminalDisconnected(
        ByVal TerminalID As Integer
        ) Handles ucsApiCom.EventTerminalDisconnected

        ' List.Remove takes out only the first matching ID when the same terminal was added more
        ' than once.
        equipsConnected.Remove(TerminalID)
    End Sub

    Private Sub ucsApiCom_EventGetUserCount(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer,
        ByVal AdminCount As Integer,
        ByVal UserCount As Integer
        ) Handles ucsApiCom.EventGetUserCount

        ' Stored before the flag so RetornaListaPessoas reads the final count.
        quantidadePessoas = UserCount
        retornoQuantidadePessoas = True
    End Sub

    Private Sub ucsApiCom_EventGetUserInfoList(
        ByVal ClientID As Integer,
        ByVal TerminalID As Integer
        ) Handles ucsApiCom.EventGetUserInfoList

        timeoutListaPessoas = 0
        ' Each event carries one user in terminalUserData; the ID is taken here before the next
        ' event replaces it.
        pessoasEquipamento.Add(terminalUserData.UserID)
        If terminalUserData.CurrentIndex >= terminalUserData.TotalNumber Then
            retornoListaPessoas = True
        End If
    End Sub

#End Region

#Region "Classes"

    ''' <summary>
    ''' One time zone's interval set: parallel lists of start and end texts, compared by content so
    ''' equal sets can share a zone code.
    ''' </summary>
    Private Class Faixa

        Private inicios As New List(Of String)
        Private fins As New List(Of String)

        ''' <summary>
        ''' As the default property, Faixa(i) also returns Inicio(i); Fim uses the same index into
        ''' the parallel list.
        ''' </summary>
        Default Public ReadOnly Property Inicio(ByVal index As Integer) As String
            Get
                Return inicios(index)
            End Get
        End Property

        Public ReadOnly Property Fim(ByVal index As Integer) As String
            Get
                Return fins(index)
            End Get
        End Property

        ''' <summary>
        ''' Counts starts only; Adicionar is the only writer and always adds a start and an end
        ''' together, so both lists have this length.
        ''' </summary>
        Public ReadOnly Property Total() As Integer
            Get
                Return inicios.Count
            End Get
        End Property

        Public Sub Adicionar(ByVal inicio As String, ByVal fim As String)
            inicios.Add(inicio)
            fins.Add(fim)
        End Sub

        ''' <summary>
        ''' All starts come first, then all ends: starts 08:00 and 13:00 with ends 12:00 and 18:00
        ''' give "08:00;13:00;12:00;18:00", the text Equals compares.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Join(";", inicios.ToArray) + ";" + String.Join(";", fins.ToArray)
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' The argument is cast with DirectCast, so comparing with anything other than a Faixa
            ' throws instead of returning False.
            Return Me.ToString.Equals(DirectCast(obj, Faixa).ToString)
        End Function

    End Class

#End Region

End Class
