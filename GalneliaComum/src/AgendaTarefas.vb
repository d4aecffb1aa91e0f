' Stores and reads scheduled tasks in the agenda_tarefas table for the current session's user. For
' any task type except EnvioAvisosEmail, a write first maps the task type to a registration screen
' and asks RestricoesCadastros about the matching action. It then runs Checa_Dados to validate the
' hour text and the user, and finally inserts, updates or deletes through an IDBConnection built
' from the session. Each public method opens its own connection with Cria_Database, and the
' session given to the constructor is the only state they share. LocalizarAgenda fills a stuAGENDA
' through LoadData, and RetornaTarefasAgendadas lists the rows due by a date.
Imports Galnelia.DBA

Public Class AgendaTarefas
    ''' <summary>
    ''' Supplies the connection for Cria_Database and the user ID that Checa_Dados and ExcluirAgenda
    ''' test against zero.
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' Keeps a reference to the caller's session, so later changes to that Sessao object are seen
    ''' by every method here.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#Region "Enumeradores"
    ''' <summary>
    ''' UsuarioNaoEncontrado comes back whenever the session user ID is 0, and RegistroNaoEncontrado
    ''' only from AlterarAgenda.
    ''' </summary>
    Public Enum ResultadoGravacaoAgenda As Byte
        OK
        HoraCarcsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoAgenda As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Values are written to tipo_tarefa as integers (ImportarPessoas = 0 through EnvioAvisosEmail
    ''' = 5), so reordering or inserting members changes the meaning of rows already stored.
    ''' </summary>
    Public Enum TipoTarefa As Byte
        ImportarPessoas
        GerarBackup
        LimpezaDeBanco
        GerarContasReceber
        AtualizacaoAutomatica
        EnvioAvisosEmail
    End Enum

    ''' <summary>
    ''' Stored in tipo_momento as 0, 1 or 2, so member order must stay fixed for the same reason as
    ''' TipoTarefa.
    ''' </summary>
    Public Enum TipoMomento As Byte
        Diariamente
        Semanalmente
        Mensalmente
    End Enum
#End Region

#Region "Estruturas"
    ''' <summary>
    ''' ID is not written by IncluirAgenda, and AlterarAgenda ignores it in favour of its AgendaID
    ''' argument; it is only filled when reading through LoadData.
    ''' </summary>
    Public Structure stuAGENDA
        Dim ID As Integer
        Dim TipoTarefa As TipoTarefa
        Dim TipoMomento As TipoMomento
        Dim Data As Date
        ''' <summary>
        ''' Kept as free text; Checa_Dados passes it to AntiSQLIn before any insert or update.
        ''' </summary>
        Dim Hora As String
        Dim Obs As String
        Dim UltimaExecucao As Date
        Dim BackupRemoto As Boolean
    End Structure
#End Region

#Region "Funcoes Publicas"
    ''' <summary>
    ''' Returns OK without writing anything when VerificaRestricaoCadastro answers True for the
    ''' Incluir action; otherwise returns the first failure from Checa_Dados or inserts the row.
    ''' </summary>
    Public Function IncluirAgenda(ByVal DadosAgenda As stuAGENDA) As ResultadoGravacaoAgenda
        Try
            ' Email notice tasks skip the permission lookup entirely and go straight to
            ' validation.
            If DadosAgenda.TipoTarefa <> TipoTarefa.EnvioAvisosEmail Then
                Dim tipoTela As RestricoesCadastros.TiposTelasCadastro

                Select Case DadosAgenda.TipoTarefa
                    Case TipoTarefa.GerarBackup
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoCopiaSeguranca
                    Case TipoTarefa.AtualizacaoAutomatica
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoAtualizacaoAutomatica
                    Case TipoTarefa.GerarContasReceber
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoGerarContasReceber
                    Case TipoTarefa.ImportarPessoas
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoDeImportacaoDePessoas
                    Case TipoTarefa.LimpezaDeBanco
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoLimpezaBancoDeDados
                End Select

                Dim Restricoes As New RestricoesCadastros(minhaSESSAO)
                ' A True answer ends the method here with OK, so Checa_Dados and the insert are
                ' never reached on that path.
                If Restricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, tipoTela, RestricoesCadastros.TiposAcao.Incluir) Then
                    Return ResultadoGravacaoAgenda.OK
                End If
            End If

            Dim MeuDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim iResult As ResultadoGravacaoAgenda = Checa_Dados(DadosAgenda, MeuDB)
            If iResult <> ResultadoGravacaoAgenda.OK Then
                Return iResult
            Else
                ' The column list sets no id, so the row's key comes from the database.
                MeuDB.Inicia_Insert("agenda_tarefas")
                MeuDB.Insere_Campo("tipo_tarefa", CInt(DadosAgenda.TipoTarefa), TiposCampos.Inteiro)
                MeuDB.Insere_Campo("tipo_momento", CInt(DadosAgenda.TipoMomento), TiposCampos.Inteiro)
                MeuDB.Insere_Campo("data", DadosAgenda.Data, TiposCampos.Data)
                MeuDB.Insere_Campo("hora", DadosAgenda.Hora, TiposCampos.Texto)
                MeuDB.Insere_Campo("obs", DadosAgenda.Obs, TiposCampos.Texto)
                MeuDB.Insere_Campo("ultima_execucao", DadosAgenda.UltimaExecucao, TiposCampos.Data)
                MeuDB.Insere_Campo("backup_remoto", DadosAgenda.BackupRemoto, TiposCampos.Logico)
                MeuDB.Atualiza()

                Return ResultadoGravacaoAgenda.OK
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Follows the same permission and validation steps as IncluirAgenda, using the Alterar action,
    ''' then confirms the row exists before updating it.
    ''' </summary>
    Public Function AlterarAgenda(ByVal AgendaID As Integer, ByVal DadosAgenda As stuAGENDA) As ResultadoGravacaoAgenda
        Try
            If DadosAgenda.TipoTarefa <> TipoTarefa.EnvioAvisosEmail Then
                Dim tipoTela As RestricoesCadastros.TiposTelasCadastro

                Select Case DadosAgenda.TipoTarefa
                    Case TipoTarefa.GerarBackup
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoCopiaSeguranca
                    Case TipoTarefa.AtualizacaoAutomatica
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoAtualizacaoAutomatica
                    Case TipoTarefa.GerarContasReceber
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoGerarContasReceber
                    Case TipoTarefa.ImportarPessoas
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoDeImportacaoDePessoas
                    Case TipoTarefa.LimpezaDeBanco
                        tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoLimpezaBancoDeDados
                End Select

                Dim Restricoes As New RestricoesCadastros(minhaSESSAO)
                If Restricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, tipoTela, RestricoesCadastros.TiposAcao.Alterar) Then
                    Return ResultadoGravacaoAgenda.OK
                End If
            End If

            Dim MeuDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim iResult As ResultadoGravacaoAgenda = Checa_Dados(DadosAgenda, MeuDB)

            If iResult <> ResultadoGravacaoAgenda.OK Then
                Return iResult
            End If

            ' The existence check runs after Checa_Dados, so a missing row with an invalid hour
            ' reports HoraCarcsInvalidos rather than RegistroNaoEncontrado.
            If MeuDB.TemRegistros("SELECT ID FROM agenda_tarefas WHERE ID = " & AgendaID, 0) = False Then
                iResult = ResultadoGravacaoAgenda.RegistroNaoEncontrado
            End If

            If iResult = ResultadoGravacaoAgenda.OK Then
                MeuDB.Inicia_Update("agenda_tarefas")
                MeuDB.Insere_Campo("tipo_tarefa", CInt(DadosAgenda.TipoTarefa), TiposCampos.Inteiro)
                MeuDB.Insere_Campo("tipo_momento", CInt(DadosAgenda.TipoMomento), TiposCampos.Inteiro)
                MeuDB.Insere_Campo("data", DadosAgenda.Data, TiposCampos.Data)
                MeuDB.Insere_Campo("hora", DadosAgenda.Hora, TiposCampos.Texto)
                MeuDB.Insere_Campo("obs", DadosAgenda.Obs, TiposCampos.Texto)
                MeuDB.Insere_Campo("ultima_execucao", DadosAgenda.UltimaExecucao, TiposCampos.Data)
                MeuDB.Insere_Campo("backup_remoto", DadosAgenda.BackupRemoto, TiposCampos.Logico)
                ' Every column from DadosAgenda is overwritten, including ultima_execucao, so
                ' callers must pass the current value to keep it.
                MeuDB.Insere_Where("id", AgendaID, TiposCampos.Inteiro, "=")
                MeuDB.Atualiza()

                iResult = ResultadoGravacaoAgenda.OK
            End If

            Return iResult
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Unlike the save methods, the task type comes from the stored row, so the permission step
    ''' runs only when the row is found.
    ''' </summary>
    Public Function ExcluirAgenda(ByVal AgendaID As Integer) As ResultadoExclusaoAgenda
        Try
            'verifica permissao para excluir o cadastro
            Dim MeuDB As IDBConnection = Cria_Database(minhaSESSAO)

            Using DTAgenda As DataTable = MeuDB.RetornaTabela("select tipo_tarefa from agenda_tarefas where id = " & AgendaID.ToString, 0)
                If DTAgenda.Rows.Count > 0 Then
                    Dim tipo_tarefa As TipoTarefa
                    Dim tipoTela As RestricoesCadastros.TiposTelasCadastro

                    ' The stored integer becomes a TipoTarefa here; for example, 1 selects
                    ' GerarBackup and the AgendamentoCopiaSeguranca screen.
                    tipo_tarefa = DTAgenda.Rows(0).Item("tipo_tarefa")

                    If tipo_tarefa <> TipoTarefa.EnvioAvisosEmail Then
                        Select Case tipo_tarefa
                            Case TipoTarefa.GerarBackup
                                tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoCopiaSeguranca
                            Case TipoTarefa.AtualizacaoAutomatica
                                tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoAtualizacaoAutomatica
                            Case TipoTarefa.GerarContasReceber
                                tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoGerarContasReceber
                            Case TipoTarefa.ImportarPessoas
                                tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoDeImportacaoDePessoas
                            Case TipoTarefa.LimpezaDeBanco
                                tipoTela = RestricoesCadastros.TiposTelasCadastro.AgendamentoLimpezaBancoDeDados
                        End Select

                        Dim Restricoes As New RestricoesCadastros(minhaSESSAO)
                        If Restricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, tipoTela, RestricoesCadastros.TiposAcao.Excluir) Then
                            Return ResultadoExclusaoAgenda.OK
                        End If
                    End If
                End If
            End Using

            ' Checked after the permission lookup and before deleting; a user ID of 0 blocks the
            ' delete even when the row exists.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoAgenda.UsuarioNaoEncontrado
            End If

            MeuDB.Inicia_Delete("agenda_tarefas")
            MeuDB.Insere_Where("id", AgendaID, TiposCampos.Inteiro, "=")
            Dim retorno As Integer = MeuDB.Atualiza()

            ' A result of 0 from Atualiza is read as nothing deleted; for example, an id with no
            ' row skips the permission step and ends here with RegistroNaoEncontrado.
            If retorno = 0 Then
                Return ResultadoExclusaoAgenda.RegistroNaoEncontrado
            Else
                Return ResultadoExclusaoAgenda.OK
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns False and leaves DadosAgenda untouched when no row matches; otherwise LoadData
    ''' copies the first row into it.
    ''' </summary>
    Public Function LocalizarAgenda(ByVal AgendaID As Integer, ByRef DadosAgenda As stuAGENDA) As Boolean
        Try
            Dim MeuDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim dtAgenda As DataTable = MeuDB.RetornaTabela("SELECT * FROM agenda_tarefas WHERE ID = " & AgendaID, 0)
            Dim Retorno As Boolean

            ' The row count is converted to Boolean, so any nonzero count counts as found.
            If dtAgenda.Rows.Count Then
                LoadData(dtAgenda, DadosAgenda)
                Retorno = True

                dtAgenda.Dispose()
            Else
                Retorno = False
            End If

            Return Retorno
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Stamps ultima_execucao with the local clock at the moment of the call, whatever date the
    ''' task was scheduled for.
    ''' </summary>
    Public Function AtualizaUltimaExecucao(ByVal AgendaID As Integer) As Boolean
        Try
            Dim MeuDB As IDBConnection = Cria_Database(minhaSESSAO)
            MeuDB.Inicia_Update("agenda_tarefas")
            MeuDB.Insere_Campo("ultima_execucao", Now, TiposCampos.Data)
            MeuDB.Insere_Where("id", AgendaID, TiposCampos.Inteiro, "=")
            Dim retorno As Integer = MeuDB.Atualiza()

            ' Evaluates as (retorno = 0) = False, so the result is True when Atualiza returns a
            ' nonzero value; for example, 1 gives True and 0 gives False.
            Return retorno = 0 = False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns every row dated on or before DataAgenda, with no filter on tipo_momento, hora or
    ''' ultima_execucao, so deciding which of these are due is left to the caller.
    ''' </summary>
    Public Function RetornaTarefasAgendadas(ByVal DataAgenda As Date) As DataTable
        Try
            Dim MeuDB As IDBConnection = Cria_Database(minhaSESSAO)
            MeuDB.PreparaSelectComando("SELECT * FROM agenda_tarefas WHERE data <= @data", 0)
            MeuDB.Insere_Parametro("@data", DataAgenda, TiposCampos.Data)

            Return MeuDB.RetornaSelectComando
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Funcoes de Uso Geral"
    ''' <summary>
    ''' Reads only row 0 of the table; the caller must make sure at least one row exists.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuAGENDA)
        With xDT
            Data.ID = .Rows(0)("id")
            Data.TipoTarefa = .Rows(0)("tipo_tarefa")
            Data.TipoMomento = .Rows(0)("tipo_momento")

            ' Null columns are skipped, so their struct fields keep whatever values the caller's
            ' stuAGENDA already held.
            If IsDBNull(.Rows(0)("data")) = False Then
                Data.Data = .Rows(0)("data")
            End If

            If IsDBNull(.Rows(0)("hora")) = False Then
                Data.Hora = .Rows(0)("hora")
            End If

            If IsDBNull(.Rows(0)("obs")) = False Then
                Data.Obs = .Rows(0)("obs")
            End If

            If IsDBNull(.Rows(0)("ultima_execucao")) = False Then
                Data.UltimaExecucao = .Rows(0)("ultima_execucao")
            End If

            ' id, tipo_tarefa, tipo_momento and backup_remoto are read with no null check, so
            ' these columns must hold values.
            Data.BackupRemoto = .Rows(0)("backup_remoto")
        End With
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: the hour text first, then the session user, so a bad hour is
    ''' reported even when the user ID is also 0.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosAgenda As stuAGENDA, ByRef xDB As IDBConnection) As ResultadoGravacaoAgenda
        ' A True result from AntiSQLIn rejects the hour text with HoraCarcsInvalidos.
        If xDB.AntiSQLIn(DadosAgenda.Hora) Then
            Return ResultadoGravacaoAgenda.HoraCarcsInvalidos
        ElseIf minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoAgenda.UsuarioNaoEncontrado
        Else
            Return ResultadoGravacaoAgenda.OK
        End If
    End Function
#End Region

End Class
