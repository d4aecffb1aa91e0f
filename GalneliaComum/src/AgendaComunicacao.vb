' Stores and reads communication schedules in the agenda_comunicacao table, and the equipment
' linked to each one in agenda_comunicacao_equips. Every method uses the session given to the
' constructor for its database connection, its current user ID and its log entries. Including and
' altering a schedule follow the same order: a registration-restriction check, validation by
' Checa_Dados, a field-by-field insert or update committed by Atualiza, and then a log entry.
' Reads go through LocalizarAgendaCom, which passes the matching row to LoadData to fill a
' stuAGENDACOM.
Imports Galnelia.DBA

Public Class AgendaComunicacao
    ''' <summary>
    ''' Session shared by every method; its DadosUsuario.ID is checked for zero and written into the
    ''' audit columns.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub


#Region "   Estruturas e ENUMs Publicos"

    ''' <summary>
    ''' One row of agenda_comunicacao, written by IncluirAgendaCom and AlterarAgendaCom and filled
    ''' back by LoadData.
    ''' </summary>
    Public Structure stuAGENDACOM
        Public ID As Integer
        Public Tarefa As Comum.TipoAgendamentoCom
        Public Data As DateTime
        ''' <summary>
        ''' Kept as free text; Checa_Dados passes it through AntiSQLIn before any insert or update.
        ''' </summary>
        Public Hora As String

        Public EnviarData As Boolean
        Public EnviarPessoas As Boolean
        Public EnviarHorarios As Boolean
        Public EnviarAcionamentos As Boolean
        Public ReceberRegistros As Boolean
        Public EnviarDigitais As Boolean
        ''' <summary>
        ''' Holds a TipoTransferenciaDigital value as a raw byte; LoadData leaves it unchanged when
        ''' the column is null, so a fresh structure keeps 0, APAGAR_TODAS_E_ENVIAR_TODAS.
        ''' </summary>
        Public TipoEnvioDigital As Byte
        Public EnviarDigitaisLiberados As Boolean

        ''' <summary>
        ''' Only AtualizaUltimaExecucao writes this column; include and alter never touch it.
        ''' </summary>
        Public UltimaExecucao As DateTime
        'Controle
        Public ControleReg As ControleDeRegistro
        Public ReceberDigitais As Boolean
        Public ReceberSomenteDigitaisNovas As Boolean

        ' Values stored in digitais_tipo_acao: 0 clears the device and sends every fingerprint.
        Public Enum TipoTransferenciaDigital As Byte
            APAGAR_TODAS_E_ENVIAR_TODAS
            ENVIAR_NOVAS_ALTERADAS
        End Enum
    End Structure

    ''' <summary>
    ''' OK is 0, which is also the value a declared but unassigned variable of this type holds.
    ''' </summary>
    Public Enum ResultadoGravacaoAgendaCom As Byte
        OK
        HoraCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoAgendaCom As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

#End Region


#Region "   Incluir"

    ''' <summary>
    ''' When VerificaRestricaoCadastro returns True, the method returns OK without validating or
    ''' inserting anything.
    ''' </summary>
    Public Function IncluirAgendaCom(ByVal DadosAgendaCom As stuAGENDACOM) As ResultadoGravacaoAgendaCom
        Try
            Dim mRestricoes As New RestricoesCadastros(minhaSESSAO)
            If mRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.AgendamentoDeComunicacao, RestricoesCadastros.TiposAcao.Incluir) = True Then Return ResultadoGravacaoAgendaCom.OK

            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

            ' Validation runs before any SQL is built, so a rejected Hora or a session user ID of
            ' 0 leaves the table unchanged.
            Dim mRetorno As ResultadoGravacaoAgendaCom = Checa_Dados(DadosAgendaCom, mDB)
            If mRetorno <> ResultadoGravacaoAgendaCom.OK Then Return mRetorno

            mDB.Inicia_Insert("agenda_comunicacao")

            mDB.Insere_Campo("tarefa", CByte(DadosAgendaCom.Tarefa), TiposCampos.Inteiro)
            mDB.Insere_Campo("data", DadosAgendaCom.Data, TiposCampos.Data)
            mDB.Insere_Campo("hora", DadosAgendaCom.Hora, TiposCampos.Texto)

            mDB.Insere_Campo("enviar_data", DadosAgendaCom.EnviarData, TiposCampos.Logico)
            mDB.Insere_Campo("enviar_pessoas", DadosAgendaCom.EnviarPessoas, TiposCampos.Logico)
            mDB.Insere_Campo("enviar_horarios", DadosAgendaCom.EnviarHorarios, TiposCampos.Logico)
            mDB.Insere_Campo("enviar_acionamentos", DadosAgendaCom.EnviarAcionamentos, TiposCampos.Logico)
            mDB.Insere_Campo("receber_registros", DadosAgendaCom.ReceberRegistros, TiposCampos.Logico)
            mDB.Insere_Campo("enviar_digitais", DadosAgendaCom.EnviarDigitais, TiposCampos.Logico)
            mDB.Insere_Campo("digitais_tipo_acao", DadosAgendaCom.TipoEnvioDigital, TiposCampos.Inteiro)
            mDB.Insere_Campo("digitais_liberados", DadosAgendaCom.EnviarDigitaisLiberados, TiposCampos.Logico)
            mDB.Insere_Campo("receber_digitais", DadosAgendaCom.ReceberDigitais, TiposCampos.Logico)
            mDB.Insere_Campo("somente_digitais_novas", DadosAgendaCom.ReceberSomenteDigitaisNovas, TiposCampos.Logico)

            ' Only the creation audit columns are set here; the alteracao_* columns are set by
            ' AlterarAgendaCom.
            mDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            mDB.Insere_Campo("criacao_data", Now, TiposCampos.Data)

            mDB.Atualiza()

            mRetorno = ResultadoGravacaoAgendaCom.OK

            ' The log text carries the task as its numeric byte value; for example a Tarefa of 2
            ' logs "Tarefa: 2".
            Comum.modPUBLICO.GeraLog(minhaSESSAO, TiposLog.AgendaComunicacaoInclusao,
                                     "Tarefa: " & CByte(DadosAgendaCom.Tarefa))

            Return mRetorno
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region


#Region "   Alterar"

    ''' <summary>
    ''' Replaces every editable column of row AgendaComID with the values in DadosAgendaCom and
    ''' stamps the alteration audit columns.
    ''' </summary>
    Public Function AlterarAgendaCom(ByVal AgendaComID As Integer, ByVal DadosAgendaCom As stuAGENDACOM) As ResultadoGravacaoAgendaCom
        Try
            Dim mRestricoes As New RestricoesCadastros(minhaSESSAO)
            If mRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.AgendamentoDeComunicacao, RestricoesCadastros.TiposAcao.Alterar) = True Then Return ResultadoGravacaoAgendaCom.OK

            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

            ' Checa_Dados runs before the existence check, so a missing ID whose Hora is rejected
            ' reports HoraCaracsInvalidos rather than RegistroNaoEncontrado.
            Dim mRetorno As ResultadoGravacaoAgendaCom = Checa_Dados(DadosAgendaCom, mDB)
            If mRetorno <> ResultadoGravacaoAgendaCom.OK Then Return mRetorno

            ' AgendaComID is an Integer, so only a number is concatenated into this query.
            If mDB.TemRegistros("SELECT ID FROM agenda_comunicacao WHERE ID = " & AgendaComID) = False Then mRetorno = ResultadoGravacaoAgendaCom.RegistroNaoEncontrado

            If mRetorno = ResultadoGravacaoAgendaCom.OK Then
                mDB.Inicia_Update("agenda_comunicacao")

                mDB.Insere_Campo("tarefa", CByte(DadosAgendaCom.Tarefa), TiposCampos.Inteiro)
                mDB.Insere_Campo("data", DadosAgendaCom.Data, TiposCampos.Data)
                mDB.Insere_Campo("hora", DadosAgendaCom.Hora, TiposCampos.Texto)

                mDB.Insere_Campo("enviar_data", DadosAgendaCom.EnviarData, TiposCampos.Logico)
                mDB.Insere_Campo("enviar_pessoas", DadosAgendaCom.EnviarPessoas, TiposCampos.Logico)
                mDB.Insere_Campo("enviar_horarios", DadosAgendaCom.EnviarHorarios, TiposCampos.Logico)
                mDB.Insere_Campo("enviar_acionamentos", DadosAgendaCom.EnviarAcionamentos, TiposCampos.Logico)
                mDB.Insere_Campo("receber_registros", DadosAgendaCom.ReceberRegistros, TiposCampos.Logico)
                mDB.Insere_Campo("enviar_digitais", DadosAgendaCom.EnviarDigitais, TiposCampos.Logico)
                mDB.Insere_Campo("digitais_tipo_acao", DadosAgendaCom.TipoEnvioDigital, TiposCampos.Inteiro)
                mDB.Insere_Campo("digitais_liberados", DadosAgendaCom.EnviarDigitaisLiberados, TiposCampos.Logico)
                mDB.Insere_Campo("receber_digitais", DadosAgendaCom.ReceberDigitais, TiposCampos.Logico)
                mDB.Insere_Campo("somente_digitais_novas", DadosAgendaCom.ReceberSomenteDigitaisNovas, TiposCampos.Logico)

                mDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                mDB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)

                ' Without this Where the update would not be limited to the chosen row.
                mDB.Insere_Where("id", AgendaComID, TiposCampos.Inteiro)

                mDB.Atualiza()

                Comum.modPUBLICO.GeraLog(minhaSESSAO, TiposLog.AgendaComunicacaoAlteracao, "ID " & AgendaComID)

                mRetorno = ResultadoGravacaoAgendaCom.OK
            End If

            Return mRetorno
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region


#Region "   Excluir"

    ''' <summary>
    ''' Deletes only the schedule row itself; links in agenda_comunicacao_equips are removed through
    ''' ApagaEquipamentoAgenda.
    ''' </summary>
    Public Function ExcluirAgendaCom(ByVal AgendaComID As Integer) As ResultadoExclusaoAgendaCom
        Try
            Dim mRestricoes As New RestricoesCadastros(minhaSESSAO)
            If mRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.AgendamentoDeComunicacao, RestricoesCadastros.TiposAcao.Excluir) = True Then Return ResultadoExclusaoAgendaCom.OK

            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
            ' A user ID of 0 stops the delete before any SQL is built.
            If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoAgendaCom.UsuarioNaoEncontrado

            mDB.Inicia_Delete("agenda_comunicacao")
            mDB.Insere_Where("id", AgendaComID, TiposCampos.Inteiro)

            ' A zero result from Atualiza means no row had this ID, and it is reported as
            ' RegistroNaoEncontrado; the log entry is written only after a non-zero result.
            Dim mRetorno As Integer = mDB.Atualiza()
            If mRetorno = 0 Then Return ResultadoExclusaoAgendaCom.RegistroNaoEncontrado

            Comum.modPUBLICO.GeraLog(minhaSESSAO, TiposLog.AgendaComunicacaoExclusao, "ID " & AgendaComID)


            Return ResultadoExclusaoAgendaCom.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region


#Region "   Localizar"

    ''' <summary>
    ''' Returns True and fills DadosAgendaCom only when a row exists; on False the caller's
    ''' structure is left as passed in.
    ''' </summary>
    Public Function LocalizarAgendaCom(ByVal AgendaComID As Integer, ByRef DadosAgendaCom As AgendaComunicacao.stuAGENDACOM) As Boolean
        Try
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

            Dim mDT As DataTable = mDB.RetornaTabela("SELECT * FROM agenda_comunicacao WHERE ID = " & AgendaComID)
            If mDT.Rows.Count <> 0 Then

                ' LoadData assigns nullable columns only when they hold a value, so the caller's
                ' values stay in the fields whose columns are null.
                LoadData(mDT, DadosAgendaCom)

                mDT.Dispose()

                Return True

            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Adds one link between a schedule and a piece of equipment; there is no restriction check,
    ''' validation or log entry here.
    ''' </summary>
    Public Function IncluiEquipamentoAgenda(ByVal AgendamentoID As Integer, ByVal EquipamentoID As Integer) As Boolean
        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Insert("agenda_comunicacao_equips")
        mDB.Insere_Campo("agenda_id", AgendamentoID, TiposCampos.Inteiro)

        mDB.Insere_Campo("equipamento_id", EquipamentoID, TiposCampos.Inteiro)

        Dim mRetorno As Integer = mDB.Atualiza()


        ' Atualiza's result is turned into a Boolean: any non-zero value gives True.
        If mRetorno <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes only the link that matches both IDs; False means no such link was found.
    ''' </summary>
    Public Function ApagaEquipamentoAgenda(ByVal AgendamentoID As Integer, ByVal EquipamentoID As Integer) As Boolean
        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("agenda_comunicacao_equips")

        mDB.Insere_Where("agenda_id", AgendamentoID, TiposCampos.Inteiro)
        mDB.Insere_Where("equipamento_id", EquipamentoID, TiposCampos.Inteiro)

        Dim mRetorno As Integer = mDB.Atualiza()

        If mRetorno <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes every equipment link of the schedule; a schedule with no links returns False.
    ''' </summary>
    Public Function ApagaEquipamentoAgenda(ByVal AgendamentoID As Integer) As Boolean
        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("agenda_comunicacao_equips")

        mDB.Insere_Where("agenda_id", AgendamentoID, TiposCampos.Inteiro)

        Dim mRetorno As Integer = mDB.Atualiza()

        If mRetorno <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Writes the current time into ultima_execucao for one schedule, with no restriction check or
    ''' log entry.
    ''' </summary>
    Public Function AtualizaUltimaExecucao(ByVal AgendaComID As Integer) As ResultadoGravacaoAgendaCom
        Try
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

            ' Declared without a value, so it starts at OK (0); only the existence check below can
            ' change it.
            Dim mRetorno As ResultadoGravacaoAgendaCom
            If mRetorno <> ResultadoGravacaoAgendaCom.OK Then Return mRetorno

            If mDB.TemRegistros("SELECT ID FROM agenda_comunicacao WHERE ID = " & AgendaComID) = False Then mRetorno = ResultadoGravacaoAgendaCom.RegistroNaoEncontrado

            If mRetorno = ResultadoGravacaoAgendaCom.OK Then
                mDB.Inicia_Update("agenda_comunicacao")

                mDB.Insere_Campo("ultima_execucao", DateTime.Now, TiposCampos.Data)

                mDB.Insere_Where("id", AgendaComID, TiposCampos.Inteiro)

                mDB.Atualiza()


                mRetorno = ResultadoGravacaoAgendaCom.OK
            End If

            Return mRetorno
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    Public Function RetornaComunicacoesAgendadas(ByVal DataAgenda As DateTime) As DataTable
        Try
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

            mDB.PreparaSelectComando("SELECT * FROM agenda_comunicacao WHERE data <= @data")
            mDB.Insere_Parametro("@data", DataAgenda, TiposCampos.Data)
            Return mDB.RetornaSelectComando
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads only the first row of xDT; for example, a null hora becomes an empty string and a null
    ''' digitais_tipo_acao leaves TipoEnvioDigital unchanged.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As AgendaComunicacao.stuAGENDACOM)
        With xDT
            ' id, tarefa and the enviar_*, receber_* and digitais_liberados flags are assigned
            ' without a DBNull check, unlike the optional columns.
            Data.ID = .Rows(0).Item("id")
            Data.Tarefa = .Rows(0).Item("tarefa")

            If IsDBNull(.Rows(0).Item("data")) = False Then Data.Data = .Rows(0).Item("data")

            If IsDBNull(.Rows(0).Item("hora")) = True Then

                Data.Hora = ""

            Else

                Data.Hora = .Rows(0).Item("hora")

            End If

            Data.EnviarData = .Rows(0).Item("enviar_data")
            Data.EnviarPessoas = .Rows(0).Item("enviar_pessoas")
            Data.EnviarHorarios = .Rows(0).Item("enviar_horarios")
            Data.EnviarAcionamentos = .Rows(0).Item("enviar_acionamentos")
            Data.ReceberRegistros = .Rows(0).Item("receber_registros")
            Data.EnviarDigitais = .Rows(0).Item("enviar_digitais")
            If Not (.Rows(0).Item("digitais_tipo_acao") Is DBNull.Value) Then Data.TipoEnvioDigital = .Rows(0).Item("digitais_tipo_acao")
            Data.EnviarDigitaisLiberados = .Rows(0).Item("digitais_liberados")
            Data.ReceberDigitais = .Rows(0).Item("receber_digitais")
            Data.ReceberSomenteDigitaisNovas = .Rows(0).Item("somente_digitais_novas")

            If IsDBNull(.Rows(0).Item("ultima_execucao")) = False Then Data.UltimaExecucao = .Rows(0).Item("ultima_execucao")

            If IsDBNull(.Rows(0).Item("criacao_usu_id")) = False Then Data.ControleReg.CriacaoIDUsuario = .Rows(0).Item("criacao_usu_id")
            If IsDBNull(.Rows(0).Item("criacao_data")) = False Then Data.ControleReg.CriacaoData = .Rows(0).Item("criacao_data")
            If IsDBNull(.Rows(0).Item("alteracao_usu_id")) = False Then Data.ControleReg.AlteracaoIDUsuario = .Rows(0).Item("alteracao_usu_id")
            If IsDBNull(.Rows(0).Item("alteracao_data")) = False Then Data.ControleReg.AlteracaoData = .Rows(0).Item("alteracao_data")
        End With
    End Sub

    ''' <summary>
    ''' Checks run in this order, so input that fails both checks returns HoraCaracsInvalidos; xDB
    ''' is used only for AntiSQLIn.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosAgendaCom As stuAGENDACOM, ByRef xDB As IDBConnection) As ResultadoGravacaoAgendaCom
        If xDB.AntiSQLIn(DadosAgendaCom.Hora) = True Then Return ResultadoGravacaoAgendaCom.HoraCaracsInvalidos

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoAgendaCom.UsuarioNaoEncontrado

        Return ResultadoGravacaoAgendaCom.OK
    End Function


End Class
