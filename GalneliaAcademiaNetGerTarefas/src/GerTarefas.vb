' Runs as a Windows service that opens a database session from conexao_db.ini, logs in as user 1
' and starts two worker threads. One thread calls the external-integration check about every 10
' seconds. The other reads the communication schedule and then the task schedule about every 30
' seconds, and runs each entry whose time has come. Both threads poll the fechando flag, which
' OnStop sets before joining them and logging out. Backup uploads and update downloads go through
' one shared Download object and end asynchronously; their event handlers read start times and
' service IDs that the task thread stored in fields beforehand.
Imports System.ServiceProcess
Imports System.Threading
Imports System.Text
Imports System.IO
Imports Galnelia.Academia
Imports Galnelia.Comum

''' <summary>
''' ServiceBase calls OnStart and OnStop; all scheduling work happens on the two threads that
''' OnStart creates.
''' </summary>
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class GerTarefas
    Inherits System.ServiceProcess.ServiceBase

#Region " Código gerado pelo Designer de Componentes "

    'Requerido pelo Designer de Componentes
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é requerido pelo Designer de Componentes
    'Pode ser modificado usando o Designer de Componentes.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Me.ServiceName = "AcademiaNetGerTarefas"
    End Sub

    'Substitui Dispose para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True).
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base ServiceBase gets the call whatever the flag is.
        MyBase.Dispose(disposing)
    End Sub

    ' O ponto de entrada principal para o processo
    <MTAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' NOTA: A janela do Designer de Componentes requer a seguinte linha de método principal.
        ' Pode ser modificada usando o Designer de Componentes. 
        ' Não a modifique usando o editor de códigos.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New GerTarefas}
        ' Run blocks the process's main thread until the service manager stops the services in the
        ' array; this array holds only one.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

#End Region

    ''' <summary>
    ''' Every library object this class creates receives this session. It is built in OnStart and
    ''' cleared in OnStop only after both threads have been joined.
    ''' </summary>
    Private DLLSessao As Sessao
    Private thrGER_TAREFA As Threading.Thread 'Thread do gerenciador de tarefas da academia
    Private thrINTEGRACAO_EXTERNA As Threading.Thread
    ''' <summary>
    ''' Only OnStop sets this flag. Both thread loops read it at the top of each pass and once per
    ''' second while pausing.
    ''' </summary>
    Private fechando As Boolean 'Indica que o serviço foi mandado parar e as threads deverão ser encerradas
    ''' <summary>
    ''' A new instance is made for each scheduled communication and disposed after it. WithEvents
    ''' routes the current instance's messages to objCOMU_MensagemEquipamento. ReceberBiometrias
    ''' also uses whichever instance is current.
    ''' </summary>
    Private WithEvents objCOMU As ComunicacaoOffline
    ''' <summary>
    ''' This one instance serves both the update download and the backup upload. Each start returns
    ''' before the transfer ends, and the outcome arrives through TerminouTodoDownload or
    ''' TerminouTodoUpload.
    ''' </summary>
    Private WithEvents objDOWNLOAD As New Download
    ''' <summary>
    ''' Created in OnStart before the threads start, because the task thread and both transfer
    ''' handlers call it.
    ''' </summary>
    Private servico_online As ServicosOnline
    Private ReadOnly travaErro As New Object 'Serializa a gravação dos logs entre as threads
    ''' <summary>
    ''' VerificaAtualizacaoAutomatica receives this value, and the download handler later passes it
    ''' to SalvarLog. A second download started before the first ends would replace what the first
    ''' handler reports.
    ''' </summary>
    Private servico_id_download As Integer 'ID do serviço online para controle da rotina de download
    Private inicio_download As Date 'Data e hora inicial do download
    Private versao_download As String 'versao que está sendo baixada
    Private caminho_download As String 'caminho onde o arquivo será salvo
    ''' <summary>
    ''' VerificaBackupRemoto receives this value, and TerminouTodoUpload reads it again when the
    ''' upload ends.
    ''' </summary>
    Private servico_id_upload As Integer 'ID do serviço online para controle da rotina de upload
    Private inicio_upload As Date 'Data e hora inicial do upload

    'Execução do teste de integração externa
    Private Sub TestaIntegracaoExterna()
        Dim integracao As IntegracaoExterna
        Dim intI As Integer

        ' One IntegracaoExterna lives for the whole thread, so any state it keeps carries over
        ' between calls.
        integracao = New IntegracaoExterna(DLLSessao)

        While True
            Try

                ' This check comes before each call, so a stop request made during the previous
                ' wait skips the call.
                If (fechando = True) Then
                    Exit While
                End If

                integracao.TestaIntegracaoExterna()
            Catch ex As Exception
                ' Exceptions restart the loop after the same 10-second wait.
                GravaErro(ex)
            End Try

            'A chamada da procedure de verificacao da integração é executada a cada 10 segundos
            'a verificacao de 1 em 1 segundo é para que a rotina seja parada em menos de 1 segundo
            'caso o processo seja parado
            For intI = 1 To 10
                ' Ten one-second sleeps replace a single 10-second sleep. Once the current call
                ' returns, OnStop's Join on this thread waits about a second at most.
                Thread.Sleep(1000)
                If (fechando = True) Then
                    Exit Sub
                End If
            Next
        End While

    End Sub

    ''' <summary>
    ''' Fixes the default-user short date pattern, builds the session, waits for the database and
    ''' logs in as user 1. It then starts the two worker threads. Any exception goes to the error
    ''' log, and the service stops itself.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        Try
            ' GetValue returns Nothing when the value is missing; ToString on that throws, which
            ' lands in the Catch and stops the service.
            Dim Registro As String = My.Computer.Registry.GetValue("HKEY_USERS\.DEFAULT\Control Panel\International", "sShortDate", Nothing).ToString

            ' Every lowercase m becomes uppercase M and the value is written back, so "dd/mm/yyyy"
            ' becomes "dd/MM/yyyy". A pattern with no lowercase m is left untouched.
            If (Registro.IndexOf("m"c) <> -1) Then
                Registro = Registro.Replace("m"c, "M"c)
                My.Computer.Registry.SetValue("HKEY_USERS\.DEFAULT\Control Panel\International", "sShortDate", Registro)
            End If

            DLLSessao = New Sessao
            DLLSessao.TipoSistema = TiposSistema.AcademiaNet
            ' The trailing backslash lets file names be appended directly, as with conexao_db.ini
            ' below.
            DLLSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"
            DLLSessao.Idioma = Idiomas.Portugues
            DLLSessao.NomeSistema = "Gerenciador Tarefas"

            ' Without the connection file the service stops at once, and nothing is written to
            ' either log.
            If Not File.Exists(DLLSessao.CaminhoApp & "conexao_db.ini") Then
                Me.Stop()
                Exit Sub
            End If

            Dim objCONFIG As New ConexaoBancoDeDados(DLLSessao)
            Dim ConfigBanco As ConexaoBancoDeDados.stuCONFIG_BANCO = objCONFIG.CarregaArquivo(DLLSessao.CaminhoApp & "conexao_db.ini")

            ' The database type and connection string must be in the session before
            ' TestaConexaoBanco, whose probe query runs through this session.
            DLLSessao.TipoBancoDeDados = ConfigBanco.TipoBancoDados
            DLLSessao.ConexaoBancoDeDados = objCONFIG.RetornaStringConexao(ConfigBanco, False)
            ' Blocks for up to about 45 seconds of retries. If the database is still unreachable,
            ' the exception reaches the Catch below and the service stops.
            TestaConexaoBanco()

            Dim Usuarios As New Usuarios(DLLSessao)
            Dim DadosUsuario As Usuarios.stuUSUARIOS
            DadosUsuario = New Usuarios.stuUSUARIOS
            ' The user with ID 1 becomes the session user. RegistraLogin records the login, and
            ' OnStop later logs this user out.
            Usuarios.LocalizarUsuario(1, DadosUsuario)
            DLLSessao.DadosUsuario = DadosUsuario
            Usuarios.RegistraLogin(DadosUsuario.ID)

            servico_online = New ServicosOnline(DLLSessao)

            ' The session and servico_online must already exist here, since both loops use them
            ' from their first pass.
            thrGER_TAREFA = New Thread(AddressOf Me.GerenciadorTarefas)
            thrGER_TAREFA.Start()

            thrINTEGRACAO_EXTERNA = New Thread(AddressOf Me.TestaIntegracaoExterna)
            thrINTEGRACAO_EXTERNA.Start()

        Catch ex As Exception
            GravaErro(ex)
            ' OnStop tests the threads and the session for Nothing before using them, so it copes
            ' with a start that failed part-way.
            Me.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Raises fechando, waits for each thread to finish its current step, then logs out and drops
    ''' the session.
    ''' </summary>
    Protected Overrides Sub OnStop()
        Try
            ' Set first so both loops see it. The task thread's Join may return only after its
            ' current pass of scheduled work has ended.
            fechando = True

            If (Not thrGER_TAREFA Is Nothing) Then
                thrGER_TAREFA.Join()
            End If
            thrGER_TAREFA = Nothing

            If (Not thrINTEGRACAO_EXTERNA Is Nothing) Then
                thrINTEGRACAO_EXTERNA.Join()
            End If
            thrINTEGRACAO_EXTERNA = Nothing

            If Not IsNothing(DLLSessao) Then
                ' Logout happens only when a user was loaded, that is, when the ID is not 0.
                If DLLSessao.DadosUsuario.ID <> 0 Then
                    DLLSessao.FazerLogout()
                End If
                DLLSessao = Nothing
            End If

            GC.Collect()

        Catch ex As Exception
            GravaErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one exception to Log-Erros.txt as a block: 30 dashes, the time, the message, the
    ''' inner exception text or an empty line, the source and the stack trace.
    ''' </summary>
    Private Sub GravaErro(ByVal ex As Exception)
        Dim linha As StringBuilder

        linha = New StringBuilder
        linha.Append("-"c, 30)
        linha.AppendLine()
        ' Now.ToString uses the current culture's format, so the timestamp follows the machine's
        ' date settings.
        linha.AppendLine(Now.ToString)

        linha.AppendLine(ex.Message)
        If IsNothing(ex.InnerException) Then
            linha.AppendLine("")
        Else
            linha.AppendLine(ex.InnerException.ToString)
        End If
        linha.AppendLine(ex.Source)
        linha.AppendLine(ex.StackTrace)

        ' The text is built before taking the lock, so only the file write is serialized with
        ' GravaLog, the other thread and the transfer handlers.
        SyncLock travaErro
            Dim Arquivo As StreamWriter
            ' True opens the file in append mode, and the file is created when absent.
            Arquivo = New StreamWriter(My.Application.Info.DirectoryPath & "\Log-Erros.txt", True)
            Arquivo.WriteLine(linha)

            Arquivo.Close()
            Arquivo.Dispose()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Whether a schedule's time Hora (HH:mm) has come since the minute HoraPassoAnterior at which the
    ''' previous pass began, across midnight too, so a minute that went by during a long pass still counts.
    ''' </summary>
    Private Function HoraChegou(ByVal Hora As String, ByVal HoraPassoAnterior As String) As Boolean
        ' The comparison is on "HH:mm" strings, which order like times because both parts are
        ' zero-padded and on a 24-hour clock. The stored hora must use the same form.
        Dim Agora As String = Now.ToString("HH:mm")
        ' With the previous pass at "07:04", now "07:05" and Hora "07:05", the result is True.
        ' Hora "06:00" with previous "07:04" gives False. With previous "23:59" and now "00:00",
        ' Hora "00:00" gives True through the second test, but Hora "23:30" gives False because it
        ' is later than now.
        Return Hora <= Agora AndAlso (Hora >= HoraPassoAnterior OrElse HoraPassoAnterior > Agora)
    End Function

    ''' <summary>
    ''' Appends one line, "time - text", to Log-tarefas.txt. The empty-text calls after each task
    ''' still write the timestamp and the dash.
    ''' </summary>
    Private Sub GravaLog(ByVal texto As String)
        SyncLock travaErro
            Dim Arquivo As StreamWriter
            Arquivo = New StreamWriter(My.Application.Info.DirectoryPath & "\Log-tarefas.txt", True)

            Arquivo.Write(Now.ToString)
            Arquivo.Write(" - ")
            Arquivo.WriteLine(texto)

            Arquivo.Close()
            Arquivo.Dispose()
        End SyncLock
    End Sub

    'Tenta conexão com o banco 10 vezes, esperando 5 segundos entre cada uma
    Private Sub TestaConexaoBanco()
        ' The probe is a description lookup for classification 1, and any exception counts as a
        ' failed attempt.
        Dim intJ As Integer
        Dim clsCLASSIF As Classificacoes

        clsCLASSIF = New Classificacoes(DLLSessao)

        For intJ = 1 To 10
            Try
                ' Only whether this call throws matters; its return value is ignored.
                clsCLASSIF.RetornaDescricao(1)
                Exit Sub
            Catch ex As Exception
                If (intJ = 10) Then
                    ' Throw keeps the original exception and stack, so OnStart's error log shows
                    ' the last failure. Ten attempts with nine 5-second waits take about 45
                    ' seconds before giving up.
                    Throw
                Else
                    Thread.Sleep(5000)
                End If
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Gerenciador de tarefas, verifica a cada 30 segundos a agenda de tarefas
    ''' e executa as tarefas agendadas
    ''' </summary>
    Private Sub GerenciadorTarefas()
        Dim ConsultaSql As Consultas
        Dim ObjTabelaDiaDados As DataTable
        Dim ObjTabelaDigitais As DataTable
        Dim ObjRegistros As DataTableRejeitados
        Dim intI As Integer
        Dim blnExecutar As Boolean
        Dim intCodigoEquipamento As Integer
        Dim RespostasEnvioPessoas As ImportacaoPessoas.stuRESPOSTA_IMPORTACAO
        Dim strRetorno As String
        Dim clsImportaPessoas As ImportacaoPessoas
        Dim strSql As StringBuilder
        Dim intTarefaAgendada As Integer
        Dim clsTAREFAS As AgendaTarefas
        Dim clsEquipamento As Equipamentos
        Dim ignorar_bloqueados As Boolean
        Dim clsEquip As Equipamentos.stuEQUIPAMENTO
        Dim objEquipamentosDisponiveis As ListaEquipamentosDisponiveis
        Dim clsPessoasDig As PessoasDigitais
        Dim apagar_antes As Boolean
        Dim apagar_digitais As Boolean
        Dim TipoBio As ScannersDigitais.TiposBiometrias
        Dim clsAGEN As AgendaComunicacao
        Dim VersaoInfo As FileVersionInfo
        ' Minute (HH:mm) at which the previous pass began, and that of this pass.
        Dim strHoraPassoAnterior As String = Now.ToString("HH:mm")
        Dim strHoraPasso As String = strHoraPassoAnterior

        ' The helper objects below are created once and reused by every pass. Only objCOMU and the
        ' per-task objects are recreated.
        strSql = New StringBuilder
        ConsultaSql = New Consultas(DLLSessao)
        clsAGEN = New AgendaComunicacao(DLLSessao)
        clsTAREFAS = New AgendaTarefas(DLLSessao)
        ObjRegistros = New DataTableRejeitados
        clsImportaPessoas = New ImportacaoPessoas(DLLSessao)
        clsEquipamento = New Equipamentos(DLLSessao)
        clsEquip = New Equipamentos.stuEQUIPAMENTO
        objEquipamentosDisponiveis = New ListaEquipamentosDisponiveis(DLLSessao, False)
        clsPessoasDig = New PessoasDigitais(DLLSessao)

        ' Each pass runs the communication schedule to completion before the task schedule, so a
        ' long communication delays every task due in the same pass.
        While True
            Try
                'procedimento será encerrado se o serviço for parado
                If (fechando = True) Then
                    Exit While
                End If
                ' Taken at the start of the pass and handed to strHoraPassoAnterior only after the
                ' pass. The next pass's window therefore begins where this pass began.
                strHoraPasso = Now.ToString("HH:mm")

                'AGENDAMENTO DE COMUNICAÇÕES ********************
                ObjTabelaDiaDados = clsAGEN.RetornaComunicacoesAgendadas(Now.Date)

                ' The table holds today's communication entries, and each row is judged on its
                ' own.
                For intI = 0 To ObjTabelaDiaDados.Rows.Count - 1
                    ' The flag is reset for every row so one entry's decision does not carry over
                    ' to the next.
                    blnExecutar = False
                    ' Tarefa selects daily, weekly or monthly; any other value leaves blnExecutar
                    ' False.
                    intTarefaAgendada = CType(ObjTabelaDiaDados.Rows(intI)("Tarefa"), Integer)

                    If (intTarefaAgendada = TipoAgendamentoCom.Diariamente) Then
                        ' The stored hora text (HH:mm) must have come since the previous pass
                        ' began. For hora "07:05" a pass that begins at 07:05 fires, and so does
                        ' the next one when a long pass let that minute go by; the date check
                        ' below keeps it to one run a day.
                        blnExecutar = HoraChegou(CStr(ObjTabelaDiaDados.Rows(intI)("hora")), strHoraPassoAnterior)

                    ElseIf (intTarefaAgendada = TipoAgendamentoCom.Semanalmente) Then
                        'Semanal
                        If (Now.DayOfWeek = CType(ObjTabelaDiaDados.Rows(intI)("data"), Date).DayOfWeek) Then
                            ' Weekly entries run on the weekday of their stored data; a data that
                            ' falls on a Monday fires every Monday at hora.
                            blnExecutar = HoraChegou(CStr(ObjTabelaDiaDados.Rows(intI)("hora")), strHoraPassoAnterior)
                        End If
                    ElseIf (intTarefaAgendada = TipoAgendamentoCom.Mensalmente) Then
                        'Mensal
                        If (Now.Day = CType(ObjTabelaDiaDados.Rows(intI)("data"), Date).Day) Then
                            ' Monthly entries match on the day number of the stored data; a data
                            ' on the 31st finds no match in shorter months.
                            blnExecutar = HoraChegou(CStr(ObjTabelaDiaDados.Rows(intI)("hora")), strHoraPassoAnterior)
                        End If

                    End If

                    'Verifica se nao foi executada nas ultimas 24h
                    If Not (IsDBNull(ObjTabelaDiaDados.Rows(intI)("ultima_execucao"))) Then
                        ' Calendar days are compared as dd/MM/yyyy text. A last run earlier today
                        ' blocks the entry, but a run on any other day, even yesterday at 23:59,
                        ' does not. A null ultima_execucao leaves the decision to the time check.
                        blnExecutar = blnExecutar And _
                                    (CType(ObjTabelaDiaDados.Rows(intI)("ultima_execucao"), Date).ToString("dd/MM/yyyy") <> Now.ToString("dd/MM/yyyy"))
                    End If

                    If (blnExecutar = True) Then

                        ' One communication object serves all equipment of this entry. It is
                        ' disposed at the end of the entry or in the Catch.
                        objCOMU = New ComunicacaoOffline(DLLSessao)
                        ' Each flag is true only when its stored setting is exactly "True".
                        ignorar_bloqueados = DLLSessao.LerConfig("EnviarReceber_IgnorarBloqueados") = "True"
                        apagar_antes = DLLSessao.LerConfig("EnviarReceber_SomenteSemDigitais") = "True"

                        'Atualiza hora ultima execucao
                        clsAGEN.AtualizaUltimaExecucao(CInt(ObjTabelaDiaDados.Rows(intI)("ID")))

                        ' By this point today's run is already recorded, so an exception while
                        ' contacting equipment still leaves the entry marked as run.
                        GravaLog("Iniciando tarefa " & Now.ToString)

                        strSql.Length = 0
                        strSql.Append("select e.id, e.descricao from equipamentos e, agenda_comunicacao_equips a ")
                        ' The entry's id is converted to Integer before being joined into the
                        ' query text. The join picks the equipment linked to this entry through
                        ' agenda_comunicacao_equips.
                        strSql.Append("where e.id = a.equipamento_id and a.agenda_id = " & CInt(ObjTabelaDiaDados.Rows(intI)("id")).ToString)
                        ' Using disposes the equipment table once all equipment is done, and also
                        ' when an exception leaves the block.
                        Using TabelaDadosEquip As DataTable = ConsultaSql.RetornaTabela(strSql.ToString, 0, False)
                            For Each dadosEquip As DataRow In TabelaDadosEquip.Rows
                                intCodigoEquipamento = CInt(dadosEquip("id"))

                                GravaLog("Comunicacao agendada para equipamento: " & dadosEquip("descricao").ToString)
                                ' Equipment that cannot be loaded is logged and skipped, and the
                                ' rest of the list still runs.
                                If clsEquipamento.LocalizarEquipamento(intCodigoEquipamento, clsEquip) = False Then
                                    GravaLog("  Equipamento não localizado")
                                    Continue For
                                End If

                                ' Each of the five steps is gated first by its flag on the
                                ' schedule row and then by whether the equipment type supports it.
                                ' An unsupported step is logged, and the next step still runs.
                                If CBool(ObjTabelaDiaDados.Rows(intI)("enviar_data")) = True Then
                                    GravaLog("- Enviando data e hora")
                                    If (objEquipamentosDisponiveis.PermiteEnvioDataHora(CInt(clsEquip.Tipo))) Then
                                        ' A communication failure comes back in the response
                                        ' rather than as an exception, so it is logged and the
                                        ' remaining steps continue.
                                        Dim resposta = objCOMU.EnviarDataHora(intCodigoEquipamento, False)
                                        If resposta.ErroComunicacao = True Then
                                            GravaLog("Houve um erro na comunicacao")
                                            GravaLog(resposta.MensagemErro)
                                        Else
                                            GravaLog("  concluido.")
                                        End If
                                    Else
                                        GravaLog("  Função não suportada por este equipamento")
                                    End If
                                End If

                                ' A half-second pause separates consecutive steps, even when the
                                ' previous step was skipped.
                                Thread.Sleep(500)

                                If CBool(ObjTabelaDiaDados.Rows(intI)("enviar_pessoas")) = True Then
                                    GravaLog("- Enviando lista de pessoas ")
                                    If (objEquipamentosDisponiveis.PermiteEnvioListaAcesso(CInt(clsEquip.Tipo))) Then

                                        ' apagar_antes and ignorar_bloqueados come from the
                                        ' settings read at the start of this entry.
                                        Dim resposta = objCOMU.EnviarPessoas(intCodigoEquipamento, apagar_antes, ignorar_bloqueados, False)
                                        If resposta.ErroComunicacao = True Then
                                            GravaLog("Houve um erro na comunicacao")
                                            GravaLog(resposta.MensagemErro)
                                        Else
                                            GravaLog("  concluido.")
                                        End If
                                    Else
                                        GravaLog("  Função não suportada por este equipamento")
                                    End If
                                End If

                                Thread.Sleep(500)

                                If CBool(ObjTabelaDiaDados.Rows(intI)("receber_registros")) = True Then
                                    GravaLog("- Recebendo registros ")
                                    If (objEquipamentosDisponiveis.PermiteRecebimentoRegistros(CInt(clsEquip.Tipo))) Then
                                        ' ObjRegistros is created once for the thread and handed
                                        ' to every RecebeRegistros call.
                                        Dim resposta = objCOMU.RecebeRegistros(intCodigoEquipamento, ObjRegistros, False)
                                        If resposta.ErroComunicacao = True Then
                                            GravaLog("Houve um erro na comunicacao")
                                            GravaLog(resposta.MensagemErro)
                                        Else
                                            GravaLog("  concluido.")
                                        End If
                                    Else
                                        GravaLog("  Função não suportada por este equipamento")
                                    End If
                                End If

                                Thread.Sleep(500)

                                If CBool(ObjTabelaDiaDados.Rows(intI)("receber_digitais")) = True Then
                                    GravaLog("- Recebendo biometrias")
                                    If (objEquipamentosDisponiveis.PermiteEnvioRecebimentoDigitais(CInt(clsEquip.Tipo))) Then
                                        ' ReceberBiometrias uses the current objCOMU.
                                        ' somente_digitais_novas decides whether templates already
                                        ' stored for this equipment are skipped.
                                        ReceberBiometrias(intCodigoEquipamento, CBool(ObjTabelaDiaDados.Rows(intI)("somente_digitais_novas")))
                                    Else
                                        GravaLog("  Função não suportada por este equipamento")
                                    End If
                                End If

                                Thread.Sleep(500)

                                If CBool(ObjTabelaDiaDados.Rows(intI)("enviar_digitais")) = True Then
                                    GravaLog("- Enviando biometrias ")

                                    If (objEquipamentosDisponiveis.PermiteEnvioRecebimentoDigitais(CInt(clsEquip.Tipo))) Then
                                        'Apagar
                                        apagar_digitais = (CType(ObjTabelaDiaDados.Rows(intI)("digitais_tipo_acao"), Byte) = AgendaComunicacao.stuAGENDACOM.TipoTransferenciaDigital.APAGAR_TODAS_E_ENVIAR_TODAS)
                                        ' apagar_digitais is True only for
                                        ' APAGAR_TODAS_E_ENVIAR_TODAS. Its negation goes to
                                        ' RetornaListaManutencaoDigitais as the third argument, so
                                        ' a full reload lists the stored templates differently.
                                        TipoBio = clsEquipamento.RetornaTipoBiometria(intCodigoEquipamento)
                                        ObjTabelaDigitais = clsPessoasDig.RetornaListaManutencaoDigitais(intCodigoEquipamento, _
                                                                                                         TipoBio, _
                                                                                                         Not (apagar_digitais), _
                                                                                                         CBool(ObjTabelaDiaDados.Rows(intI)("digitais_liberados")))
                                        Dim respostaDigitais As stuRESPOSTA_OFFLINE = Nothing
                                        ' For a full reload, everything on the device is erased
                                        ' first. The upload happens only if that erase reported no
                                        ' error; otherwise the erase error is logged.
                                        If (apagar_digitais) Then
                                            'Apagando digitais de todo o equipamento
                                            respostaDigitais = objCOMU.ApagarDigitaisTodas(intCodigoEquipamento, False)
                                        End If

                                        If respostaDigitais.ErroComunicacao = False Then

                                            ' Each listed row becomes a line with identifier,
                                            ' finger name, master and panic flags, template and
                                            ' the biometric type. The table is disposed once
                                            ' EnviaDigitais returns.
                                            Using TabelaEnviar As New DataTableListaDigitais
                                                TabelaEnviar.minhaSESSAO = DLLSessao
                                                For Each linha As DataRow In ObjTabelaDigitais.Rows
                                                    TabelaEnviar.IncluirLinha(linha("n_identificador").ToString, _
                                                                    linha("dedo_nome").ToString, _
                                                                    CBool(linha("master")), CBool(linha("panico")), _
                                                                    linha("template_codigo").ToString, TipoBio)
                                                Next
                                                respostaDigitais = objCOMU.EnviaDigitais(intCodigoEquipamento, TabelaEnviar, False)
                                            End Using

                                            If respostaDigitais.ErroComunicacao = False Then
                                                GravaLog("  concluido.")
                                            Else
                                                GravaLog("Houve um erro na comunicacao")
                                                GravaLog(respostaDigitais.MensagemErro)
                                            End If
                                        Else
                                            GravaLog("Houve um erro na comunicacao")
                                            GravaLog(respostaDigitais.MensagemErro)
                                        End If
                                    Else
                                        GravaLog("  Função não suportada por este equipamento")
                                    End If
                                End If
                            Next
                        End Using

                        ' Disposed and cleared after every entry, so the Catch finds Nothing
                        ' unless an entry was interrupted.
                        objCOMU.Dispose()
                        objCOMU = Nothing

                        GravaLog("Fim da tarefa")
                        GravaLog("")

                    End If

                Next

                ' Disposed before the variable is reused for the task schedule.
                ObjTabelaDiaDados.Dispose()

                'AGENDAMENTO DE TAREFAS *******************************************
                ObjTabelaDiaDados = clsTAREFAS.RetornaTarefasAgendadas(Now.Date)

                ' The same decision rules as the communication schedule apply, but the kind of
                ' moment comes from tipo_momento and the action from tipo_tarefa.
                For intI = 0 To ObjTabelaDiaDados.Rows.Count - 1
                    blnExecutar = False
                    intTarefaAgendada = CType(ObjTabelaDiaDados.Rows(intI)("tipo_momento"), Integer)

                    If (intTarefaAgendada = AgendaTarefas.TipoMomento.Diariamente) Then
                        blnExecutar = HoraChegou(CStr(ObjTabelaDiaDados.Rows(intI)("hora")), strHoraPassoAnterior)

                    ElseIf (intTarefaAgendada = AgendaTarefas.TipoMomento.Semanalmente) Then
                        'Semanal
                        If (Now.DayOfWeek = CType(ObjTabelaDiaDados.Rows(intI)("data"), Date).DayOfWeek) Then
                            blnExecutar = HoraChegou(CStr(ObjTabelaDiaDados.Rows(intI)("hora")), strHoraPassoAnterior)
                        End If
                    ElseIf (intTarefaAgendada = AgendaTarefas.TipoMomento.Mensalmente) Then
                        'Mensal
                        If (Now.Day = CType(ObjTabelaDiaDados.Rows(intI)("data"), Date).Day) Then
                            blnExecutar = HoraChegou(CStr(ObjTabelaDiaDados.Rows(intI)("hora")), strHoraPassoAnterior)
                        End If

                    End If

                    'Verifica se nao foi executada nas ultimas 24h
                    If Not (IsDBNull(ObjTabelaDiaDados.Rows(intI)("ultima_execucao"))) Then
                        blnExecutar = blnExecutar And _
                                    (CType(ObjTabelaDiaDados.Rows(intI)("ultima_execucao"), Date).ToString("dd/MM/yyyy") <> _
                                     Now.ToString("dd/MM/yyyy"))
                    End If

                    If (blnExecutar = True) Then

                        ' Unlike communications, the start line is logged first and the run is
                        ' recorded next, before the task itself starts.
                        GravaLog("Iniciando tarefa " & Now.ToString)
                        'Atualiza hora ultima execucao
                        clsTAREFAS.AtualizaUltimaExecucao(CInt(ObjTabelaDiaDados.Rows(intI)("id")))

                        ' Each row runs at most one of the six task kinds. An unknown tipo_tarefa
                        ' produces only the start and end log lines.
                        If (CType(ObjTabelaDiaDados.Rows(intI)("tipo_tarefa"), Integer) = AgendaTarefas.TipoTarefa.ImportarPessoas) Then
                            'IMPORTAÇÃO DE PESSOAS *********************************
                            strRetorno = ""
                            ' The import file path is read from the ImpPesArquivo setting at run
                            ' time, so a change applies at the next run.
                            RespostasEnvioPessoas = clsImportaPessoas.ImportarArquivo(DLLSessao.LerConfig("ImpPesArquivo"))

                            ' A result not listed here leaves strRetorno empty, and the log shows
                            ' only the prefix.
                            Select Case (RespostasEnvioPessoas.Resposta)
                                Case ImportacaoPessoas.TipoResposta.ArquivoNaoEncontrado
                                    strRetorno = "Arquivo de importaçao nao encontrado."
                                Case ImportacaoPessoas.TipoResposta.ErroAoAbrirArquivo
                                    strRetorno = "Erro ao abrir arquivo de importacao. Verifique se o usuario tem permissao de leitura " & _
                                                " ou se o arquivo esta sendo usado por outro usuario."
                                Case ImportacaoPessoas.TipoResposta.ImportacaoCancelada
                                    strRetorno = "A importacao foi cancelada"

                                Case ImportacaoPessoas.TipoResposta.OK
                                    strRetorno = "A importacao concluida com exito"

                            End Select

                            GravaLog("   Importar pessoas: " & strRetorno)
                        ElseIf (CType(ObjTabelaDiaDados.Rows(intI)("tipo_tarefa"), Integer) = AgendaTarefas.TipoTarefa.GerarBackup) Then
                            Dim ArquivoBackup As String
                            Dim arquivoRemoto As String = String.Empty
                            Dim idEmpresa As Integer = 0
                            Dim LoginFtp As String = String.Empty
                            Dim SenhaFtp As String = String.Empty
                            Dim res As ServicosOnline.ResultadoVerificacaoBackupRemoto


                            ' The obs column holds this task's backup file path; a null obs gives
                            ' an empty path.
                            If (Not ObjTabelaDiaDados.Rows(intI)("obs") Is DBNull.Value) Then
                                ArquivoBackup = ObjTabelaDiaDados.Rows(intI)("obs").ToString
                            Else
                                ArquivoBackup = ""
                            End If

                            'Apaga o arquivo antes de começar o backup
                            If (File.Exists(ArquivoBackup)) Then
                                File.Delete(ArquivoBackup)
                            End If

                            Dim retorno As String = DLLSessao.ExecutaBackup(ArquivoBackup)
                            ' ExecutaBackup reports success with an empty string. Any other text
                            ' is the error message, and it also blocks the remote copy below.
                            ' Because any old file was deleted first, a failed backup leaves no
                            ' file at that path.
                            If retorno.Length = 0 Then
                                GravaLog("    Backup gerado com êxito")
                            Else
                                GravaLog("    Erro ao gerar backup: " & retorno)
                            End If

                            ' Remote backup needs all three conditions: a successful local backup,
                            ' HabilitaBacRemoto exactly "True", and the row's backup_remoto flag.
                            If (retorno.Length = 0) AndAlso (DLLSessao.LerConfig("HabilitaBacRemoto") = "True") AndAlso
                                CType(ObjTabelaDiaDados.Rows(intI)("backup_remoto"), Boolean) Then
                                'Gera backup remoto
                                GravaLog("    Inicia backup remoto")
                                Dim Cnpj As String = String.Empty

                                ' The CNPJ comes from the company with id 1. With no such row,
                                ' Cnpj stays empty and is still sent to VerificaBackupRemoto.
                                Using Tab As DataTable = ConsultaSql.RetornaTabela("select cnpj from empresas where id = 1", 0, False)
                                    If Tab.Rows.Count > 0 Then Cnpj = Tab.Rows(0)("cnpj").ToString
                                End Using

                                ' servico_id_upload, idEmpresa, arquivoRemoto, LoginFtp and
                                ' SenhaFtp are passed in here. The Ok branch uses their values as
                                ' they stand after this call.
                                res = servico_online.VerificaBackupRemoto(Cnpj, servico_id_upload, idEmpresa, arquivoRemoto,
                                                                          LoginFtp, SenhaFtp)

                                ' Each failure result puts a message in retorno, which then sets
                                ' BackupErro below. A result not listed leaves retorno empty.
                                Select Case res

                                    Case ServicosOnline.ResultadoVerificacaoBackupRemoto.ErroAutenticacao
                                        retorno = "Houve uma falha na autenticação com o servidor."

                                    Case ServicosOnline.ResultadoVerificacaoBackupRemoto.EmpresaNaoEncontrada
                                        retorno = "O sistema não conseguiu localizar o contrato do serviço para a empresa. " &
                                                   "Entre em contato com seu revendedor para maiores informações."

                                    Case ServicosOnline.ResultadoVerificacaoBackupRemoto.ErroRede
                                        retorno = "Não foi possível consultar o estado do serviço. Verifique sua conexão com a internet."

                                    Case ServicosOnline.ResultadoVerificacaoBackupRemoto.FaltaConfigFTP
                                        retorno = "Não foi possível localizar as configurações do servidor FTP."

                                    Case ServicosOnline.ResultadoVerificacaoBackupRemoto.ValidadeExcedida
                                        retorno = "A validade do contrato do serviço para a empresa foi excedida. " &
                                            "Entre em contato com seu revendedor para maiores informações."

                                    Case ServicosOnline.ResultadoVerificacaoBackupRemoto.Ok
                                        Dim TipoEspacoInsuficiente As Download.TipoAcaoLmiteEsgotado
                                        Dim TipoArquivoExiste As Download.TipoAcaoArquivoExiste
                                        Dim barraPos As Integer

                                        ' Kept in a field because the upload ends asynchronously
                                        ' and TerminouTodoUpload sends this start time to the
                                        ' remote log.
                                        inicio_upload = Now

                                        barraPos = ArquivoBackup.LastIndexOf("\"c)
                                        ' The file name after the last backslash is appended to
                                        ' the remote path. For "C:\bak\dados.bak" the last
                                        ' backslash is at index 6, so "dados.bak" is appended. A
                                        ' path with no backslash, or one only at index 0, leaves
                                        ' arquivoRemoto unchanged.
                                        If (barraPos > 0) Then arquivoRemoto = arquivoRemoto & ArquivoBackup.Substring(barraPos + 1)

                                        If (DLLSessao.LerConfig("BacRemotoSemEspaco") = "1") Then
                                            ' Only "1" selects deleting old remote files when
                                            ' space runs out; any other value selects AvisarErro.
                                            TipoEspacoInsuficiente = Download.TipoAcaoLmiteEsgotado.ApagarArquivosAntigos
                                        Else
                                            TipoEspacoInsuficiente = Download.TipoAcaoLmiteEsgotado.AvisarErro
                                        End If

                                        ' Only "1" overwrites an existing remote file. Any other
                                        ' value selects Renomear.
                                        If (DLLSessao.LerConfig("BacRemotoArquivoExiste") = "1") Then
                                            TipoArquivoExiste = Download.TipoAcaoArquivoExiste.Sobrescrever
                                        Else
                                            TipoArquivoExiste = Download.TipoAcaoArquivoExiste.Renomear
                                        End If

                                        ' IniciaUpload returns before the transfer ends. The
                                        ' result, the closing log lines and BackupErro for a
                                        ' failed upload are handled in
                                        ' objDOWNLOAD_TerminouTodoUpload.
                                        objDOWNLOAD.InformaCredenciais = New System.Net.NetworkCredential(LoginFtp, SenhaFtp)
                                        objDOWNLOAD.IniciaUpload(arquivoRemoto, ArquivoBackup, idEmpresa,
                                                                 TipoEspacoInsuficiente, TipoArquivoExiste)

                                End Select

                                If (retorno.Length > 0) Then
                                    GravaLog("    Fim backup remoto com erro: " & retorno)
                                End If
                            End If

                            ' BackupErro is set here for a failed local backup or a failed remote
                            ' check; this class only ever writes True to it.
                            If (retorno.Length > 0) Then
                                DLLSessao.SalvarConfig("BackupErro", "True")
                            End If

                        ElseIf (CType(ObjTabelaDiaDados.Rows(intI)("tipo_tarefa"), Integer) = AgendaTarefas.TipoTarefa.LimpezaDeBanco) Then
                            Dim limpeza As LimpezaBanco
                            limpeza = New LimpezaBanco(DLLSessao)

                            ' ExecutaLimpeza, like ExecutaBackup, returns empty text on success.
                            Dim retorno As String = limpeza.ExecutaLimpeza()
                            If retorno.Length = 0 Then
                                GravaLog("    Limpeza concluída com êxito")
                            Else
                                GravaLog("    Erro ao executar limpeza do banco de dados: " & retorno)
                            End If
                        ElseIf (CType(ObjTabelaDiaDados.Rows(intI)("tipo_tarefa"), Integer) = AgendaTarefas.TipoTarefa.GerarContasReceber) Then
                            'Gera contas a receber
                            Dim ContasReceber As New ContasReceber(DLLSessao)

                            ' This task has its own Try, so its failure goes only to the task log
                            ' and the rest of the pass continues. Other task kinds that throw end
                            ' the pass through the outer Catch.
                            Try
                                ContasReceber.GerarContas()
                                GravaLog("    Geração de Contas a Receber concluída com êxito.")
                            Catch ex As Exception
                                GravaLog(ex.Message)
                            End Try

                        ElseIf (CType(ObjTabelaDiaDados.Rows(intI)("tipo_tarefa"), Integer) = AgendaTarefas.TipoTarefa.AtualizacaoAutomatica) Then
                            Dim retorno As String = String.Empty
                            Dim Cnpj As String = String.Empty
                            Dim StringVerificacao As String = String.Empty

                            ' Runs only when HabilitaAtAuto is exactly "True"; otherwise this task
                            ' writes only its start line.
                            If (DLLSessao.LerConfig("HabilitaAtAuto") = "True") Then
                                Call GravaLog("Inicia atualização automática")
                                ' The reported version comes from AcademiaNet.exe in the service's
                                ' own folder. GetVersionInfo throws if that file is missing, which
                                ' ends the pass.
                                VersaoInfo = FileVersionInfo.GetVersionInfo(My.Application.Info.DirectoryPath & "\AcademiaNet.exe")

                                'Obtém o CNPJ da empresa
                                Using Tab As DataTable = ConsultaSql.RetornaTabela("select cnpj from empresas order by id", 1, False)
                                    ' The first company by id supplies the CNPJ, unlike the backup
                                    ' task, which asks only for id 1.
                                    If Tab.Rows.Count > 0 Then Cnpj = Tab.Rows(0)("cnpj").ToString
                                End Using

                                'Informa a versão atual do sistema
                                servico_online.InformaVersao(VersaoInfo.ProductMajorPart.ToString(), VersaoInfo.ProductMinorPart.ToString(),
                                             VersaoInfo.ProductBuildPart.ToString())

                                ' servico_id_download and versao_download are fields because the
                                ' download handler reads them when the transfer ends.
                                ' StringVerificacao is what IniciaDownload receives below.
                                Dim Versao As ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica = servico_online.VerificaAtualizacaoAutomatica(Cnpj, servico_id_download, versao_download, StringVerificacao)
                                Select Case Versao
                                    Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.ErroAutenticacao
                                        retorno = "Houve uma falha na autenticação com o servidor."
                                    Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.ErroRede
                                        retorno = "Não foi possível consultar o estado do serviço. Verifique sua conexão com a internet."
                                    Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.EmpresaNaoEncontrada
                                        retorno = "O sistema não conseguiu localizar o contrato do serviço para a empresa. " &
                                                  "Entre em contato com seu revendedor para maiores informações."
                                    Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.ValidadeExcedida
                                        retorno = "A validade do contrato do serviço para a empresa foi excedida. " &
                                            "Entre em contato com seu revendedor para maiores informações."
                                    Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.SemAtualizacaoDisponivel
                                        retorno = "Você já possui a última versão do sistema."

                                    Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.Ok
                                        retorno = ""
                                        inicio_download = Now

                                        ' The file is saved under Atualizacoes beside the
                                        ' executable, created if missing, as at-AcademiaNet_ plus
                                        ' the version; versao_download "2.0" gives
                                        ' ...\Atualizacoes\at-AcademiaNet_2.0.exe.
                                        caminho_download = My.Application.Info.DirectoryPath & "\Atualizacoes\"
                                        If Not (Directory.Exists(caminho_download)) Then
                                            Directory.CreateDirectory(caminho_download)
                                        End If
                                        caminho_download = caminho_download & "at-AcademiaNet_" & versao_download & ".exe"
                                        ' Returns before the file arrives.
                                        ' objDOWNLOAD_TerminouTodoDownload later saves the version
                                        ' and path and writes the closing lines.
                                        objDOWNLOAD.IniciaDownload(StringVerificacao, caminho_download)
                                End Select

                                If Not (String.IsNullOrEmpty(retorno)) Then GravaLog("    Retorno: " & retorno)
                                GravaLog("Fim atualização automática.")
                            End If

                        ElseIf (CType(ObjTabelaDiaDados.Rows(intI)("tipo_tarefa"), Integer) = AgendaTarefas.TipoTarefa.EnvioAvisosEmail) Then
                            ' The obs column holds this task's settings as text, converted by
                            ' StringToConfigs. total receives the number of emails sent.
                            Dim AvisosEmail As New AvisosEmail(DLLSessao)
                            Dim total As Integer = 0
                            Dim retorno As Boolean

                            GravaLog("Iniciou envio de avisos por email")

                            retorno = AvisosEmail.EnviaAvisosEmail(AvisosEmail.StringToConfigs(ObjTabelaDiaDados.Rows(intI)("obs").ToString),
                                                         total)

                            If (retorno = False) Then
                                GravaLog("Não foi possível enviar avisos por email")
                            Else
                                GravaLog(String.Format("Enviados {0} emails", total))
                            End If
                        End If

                        ' For automatic updates the closing lines come from the download handler.
                        ' When no download starts, no "Fim da tarefa" line is written.
                        If (CType(ObjTabelaDiaDados.Rows(intI)("tipo_tarefa"), Integer)) <> AgendaTarefas.TipoTarefa.AtualizacaoAutomatica Then
                            GravaLog("Fim da tarefa")
                            GravaLog("")
                        End If

                    End If

                Next
                ObjTabelaDiaDados.Dispose()

            Catch ex As Exception
                ' Any exception ends the current pass. The loop starts the next pass after the
                ' same 30-second pause.
                GravaErro(ex)
                ' Releases the communication object of an entry interrupted by the exception.
                If (Not objCOMU Is Nothing) Then
                    objCOMU.Dispose()
                    objCOMU = Nothing
                End If
            End Try
            ' Runs after both a normal pass and the Catch, so even a failed pass moves the time
            ' window forward.
            strHoraPassoAnterior = strHoraPasso

            'Suspende por 30 segundos
            For intI = 1 To 30
                ' Thirty one-second sleeps keep the stop response within about a second once the
                ' pass is over.
                Thread.Sleep(1000)
                If (fechando = True) Then
                    Exit Sub
                End If
            Next
        End While
    End Sub

    ''' <summary>
    ''' Messages raised by the current objCOMU during a scheduled communication go to the task log
    ''' with an indent.
    ''' </summary>
    Private Sub objCOMU_MensagemEquipamento(ByVal Texto As String) Handles objCOMU.MensagemEquipamento
        Call GravaLog("  Msg.Equip: " & Texto)
    End Sub

    ''' <summary>
    ''' Runs when the update download ends. On Ok, the version and path are saved as settings. Each
    ''' listed result is logged locally and sent to the remote log with the service id and start
    ''' time stored when the download began.
    ''' </summary>
    Private Sub objDOWNLOAD_TerminouTodoDownload(e As Download.RespostaDownloadArquivo) Handles objDOWNLOAD.TerminouTodoDownload
        Dim texto As String = String.Empty
        Dim res As ServicosOnline.ResultadoSalvarLogRemoto

        Select Case e
            Case Download.RespostaDownloadArquivo.FalhaConectarServidor
                texto = "Atualização automática - Falha ao conectar servidor"
            Case Download.RespostaDownloadArquivo.CanceladoPeloUsuario
                texto = "Atualização automática - Cancelada pelo usuário"
            Case Download.RespostaDownloadArquivo.Erro
                texto = "Atualização automática - Erro ao executar"
                ' UltimoErro holds the exception the download recorded, and it is written to the
                ' error log in full.
                GravaErro(objDOWNLOAD.UltimoErro)
            Case Download.RespostaDownloadArquivo.Ok
                texto = "Atualização automática - OK"
                DLLSessao.SalvarConfig("UltVersaoBaixada", versao_download)
                DLLSessao.SalvarConfig("UltCaminhoVersaoBaixada", caminho_download)
            Case Download.RespostaDownloadArquivo.ArquivoJaExiste
                texto = "Atualização automática - Atualização já baixada"
        End Select

        ' A result not listed leaves texto empty, so nothing is logged locally or remotely for it.
        ' The closing lines below are still written.
        If Not (String.IsNullOrEmpty(texto)) Then
            GravaLog("    " & texto)

            ' SalvarLog results other than the two below produce no error entry.
            res = servico_online.SalvarLog(servico_id_download, inicio_download, Now, texto, ServicosOnline.TipoServicoOnline.AtualizacaoAutomatica)

            Select Case (res)
                Case ServicosOnline.ResultadoSalvarLogRemoto.ErroAutenticacao
                    GravaErro(New Exception("Não foi possível salvar o log remoto da utilização do serviço devido à um erro na autenticação com o servidor."))
                Case ServicosOnline.ResultadoSalvarLogRemoto.ErroRede
                    GravaErro(New Exception("Não foi possível conectar ao servidor para salvar o log remoto da utilização do serviço. Verifique sua conexão com a internet."))
            End Select
        End If

        GravaLog("Fim da tarefa (Atualização automática)")
        GravaLog("")
    End Sub

    ''' <summary>
    ''' aconteceu_erro starts True and only Ok clears it, so every other result, even one not
    ''' listed, sets BackupErro.
    ''' </summary>
    Private Sub objDOWNLOAD_TerminouTodoUpload(e As Download.RespostaUploadArquivo) Handles objDOWNLOAD.TerminouTodoUpload
        Dim texto As String = String.Empty
        Dim aconteceu_erro As Boolean = True
        Dim res As ServicosOnline.ResultadoSalvarLogRemoto

        Select Case e
            Case Download.RespostaUploadArquivo.Ok
                texto = "Backup Remoto - OK"
                aconteceu_erro = False
            Case Download.RespostaUploadArquivo.CanceladoPeloUsuario
                texto = "Backup Remoto - Cancelado pelo usuário"
            Case Download.RespostaUploadArquivo.ArquivoLocalInvalido
                texto = "Backup Remoto - Arquivo Local Inválido"
            Case Download.RespostaUploadArquivo.LimiteEsgotado
                texto = "Backup Remoto - Limite Esgotado"
            Case Download.RespostaUploadArquivo.FalhaApagarArquivosAntigos
                texto = "Backup Remoto - Falha Apagar Arquivos Antigos"
            Case Download.RespostaUploadArquivo.FalhaConectarServidor
                texto = "Backup Remoto - Falha Conectar Servidor"
            Case Download.RespostaUploadArquivo.Erro
                texto = "Backup Remoto - Erro ao executar"
                GravaErro(objDOWNLOAD.UltimoErro)
        End Select

        ' Called for every result; for one not listed, texto is empty.
        res = servico_online.SalvarLog(servico_id_upload, inicio_upload, Now, texto, ServicosOnline.TipoServicoOnline.BackupRemoto)

        Select Case res
            Case ServicosOnline.ResultadoSalvarLogRemoto.ErroAutenticacao
                GravaErro(New Exception("Não foi possível salvar o log remoto da utilização do serviço devido à um erro na autenticação com o servidor."))
            Case ServicosOnline.ResultadoSalvarLogRemoto.ErroRede
                GravaErro(New Exception("Não foi possível conectar ao servidor para salvar o log remoto da utilização do serviço. Verifique sua conexão com a internet."))

        End Select

        GravaLog("    " & texto)
        GravaLog("    Fim backup remoto")

        If (aconteceu_erro) Then
            DLLSessao.SalvarConfig("BackupErro", "True")
        End If
    End Sub

    ''' <summary>
    ''' Downloads biometric templates from a device into the database. It uses the objCOMU of the
    ''' current scheduled entry, so it must run only while that entry is being processed.
    ''' </summary>
    Private Sub ReceberBiometrias(ByVal equipamentoId As Integer, ByVal somenteNovas As Boolean)
        Dim objEqps As Equipamentos
        Dim objEqp As Equipamentos.stuEQUIPAMENTO
        Dim objEquipamentosDisponiveis As ListaEquipamentosDisponiveis
        Dim objPessoasDig As PessoasDigitais
        Dim tabDigitais As DataTableListaDigitais
        Dim tabDigitaisEnviadas As DataTableListaDigitais
        Dim tabDigitaisExistentes As DataTable
        Dim res As stuRESPOSTA_OFFLINE
        Dim TipoBio As ScannersDigitais.TiposBiometrias

        objEqps = New Equipamentos(DLLSessao)
        objEqp = New Equipamentos.stuEQUIPAMENTO
        objEquipamentosDisponiveis = New ListaEquipamentosDisponiveis(DLLSessao, False)
        objPessoasDig = New PessoasDigitais(DLLSessao)
        tabDigitais = New DataTableListaDigitais With {
            .minhaSESSAO = DLLSessao
        }
        tabDigitaisEnviadas = New DataTableListaDigitais With {
            .minhaSESSAO = DLLSessao
        }
        tabDigitaisExistentes = New DataTable
        res = New stuRESPOSTA_OFFLINE

        ' Nothing is done unless the equipment is found and its type uses fingerprints. The three
        ' tables are still disposed below.
        If objEqps.LocalizarEquipamento(equipamentoId, objEqp) AndAlso (objEquipamentosDisponiveis.UsaDigital(CInt(objEqp.Tipo)) = True) Then
            TipoBio = objEqps.RetornaTipoBiometria(equipamentoId)
            ' First fetches the device's list of templates into tabDigitais.
            res = objCOMU.RecebeListaDigitais(equipamentoId, tabDigitais, False)

            If res.ErroComunicacao = True Then
                GravaLog("Houve um erro na comunicacao")
                GravaLog(res.MensagemErro)
            Else

                If somenteNovas Then
                    'Obtém a lista de digitais já existentes no banco
                    tabDigitaisExistentes = objPessoasDig.RetornaListaManutencaoDigitais(equipamentoId,
                                                                                         TipoBio, False, False)
                    ' The two-column key, identifier plus finger name, lets Rows.Find look up
                    ' pairs. Setting the key throws if two stored rows share a pair, and the
                    ' exception ends the pass.
                    tabDigitaisExistentes.PrimaryKey = New DataColumn() {tabDigitaisExistentes.Columns("n_identificador"),
                                                                         tabDigitaisExistentes.Columns("dedo_nome")}
                End If

                ' Rows already in the database are skipped only when somenteNovas is True;
                ' otherwise every listed row is copied.
                For Each rowEnviada As DataRow In tabDigitais.Rows
                    If somenteNovas Then
                        'Veririca se a digital já existe no banco
                        Dim linha As DataRow = tabDigitaisExistentes.Rows.Find(New Object() {rowEnviada("n_identificador"),
                                                                                             rowEnviada("dedo")})

                        If (linha IsNot Nothing) Then Continue For 'Já existe, não precisa baixar novamente
                    End If

                    'Possui todos os campos necessários
                    tabDigitaisEnviadas.Rows.Add(rowEnviada.ItemArray)
                Next

                ' Only the selected rows are requested from the device, and an empty selection is
                ' still passed.
                res = objCOMU.RecebeDigitais(equipamentoId, tabDigitaisEnviadas, False)
                If res.ErroComunicacao = True Then
                    GravaLog("Houve um erro na comunicacao")
                    GravaLog(res.MensagemErro)
                Else
                    GravaLog("  concluido.")
                End If

            End If
        End If

        tabDigitais.Dispose()
        tabDigitaisExistentes.Dispose()
        tabDigitaisEnviadas.Dispose()
    End Sub
End Class
