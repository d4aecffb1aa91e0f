' Validates, stores, deletes and loads extra-release records in the liberacoes_extras table on
' behalf of the user held by the session given to the constructor. Inclusion and alteration share
' Checa_Dados, which returns the first broken rule as a ResultadoGravacaoLibExtras code before any
' SQL is built, while deletion answers with its own smaller enum. Each public method opens its own
' connection from the session through Cria_Database, and a log entry is written through GeraLog
' only after Atualiza has run. Lookups fill a caller's stuLIBEXTRA through LoadData, and every
' caught exception is rethrown unchanged.
Imports Galnelia.DBA

Public Class LiberacoesExtras

#Region "Types"
    ''' <summary>
    ''' Codes for include and alter; OK is zero, and any other value means nothing was written.
    ''' </summary>
    Public Enum ResultadoGravacaoLibExtras As Byte

        OK = 0
        PessoaIDVazio = 1
        DataInicioVazia = 2
        DataFimVazia = 3
        HoraInicioVazia = 4
        HoraFimVazia = 5
        HoraInicioCaracsInvalidos = 6
        HoraFimCaracsInvalidos = 7
        ObsCaracsInvalidos = 8
        EquipamentosCaracsInvalidos = 9
        RegistroNaoEncontrado = 10
        UsuarioNaoEncontrado = 11
        DataInicioMaiorFinal = 12

    End Enum

    Public Enum ResultadoExclusaoLibExtras As Byte

        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2

    End Enum

    ''' <summary>
    ''' In-memory copy of one liberacoes_extras row; on write, zero in GrupoExtraID and a
    ''' non-positive AutorizacaoUsuarioID become NULL in the table.
    ''' </summary>
    Public Structure stuLIBEXTRA

        Public ID As Integer
        Public PessoaID As Integer
        Public DataInicio As Date
        Public DataFim As Date
        Public HoraInicio As String
        Public HoraFim As String
        Public Obs As String
        Public Equipamentos As String
        Public GrupoExtraID As Integer
        Public ControleReg As ControleDeRegistro
        Public AutorizacaoUsuarioID As Integer

    End Structure

#End Region

#Region "Variables"

    ''' <summary>
    ''' Supplies the connection and the current user ID used both for validation and for the
    ''' creation and alteration audit columns.
    ''' </summary>
    Private minhaSESSAO As Sessao

#End Region

#Region "Constructor"

    Public Sub New(ByRef SessaoAtual As Sessao)
        Me.minhaSESSAO = SessaoAtual
    End Sub

#End Region

#Region "Incluir, Excluir e alterar"

    Public Function IncluirLiberacaoExtra(DadosLibExtra As stuLIBEXTRA) As ResultadoGravacaoLibExtras

        Try

            ' A new connection per call; no connection is kept between methods.
            Dim xDB As IDBConnection = Cria_Database(Me.minhaSESSAO)

            'verifica os dados
            Dim Resultado As ResultadoGravacaoLibExtras = Checa_Dados(DadosLibExtra, xDB)
            ' Validation runs before the insert is started, so a failing record leaves the table
            ' untouched.
            If Resultado <> ResultadoGravacaoLibExtras.OK Then Return Resultado

            xDB.Inicia_Insert("liberacoes_extras")
            xDB.Insere_Campo("pessoa_id", DadosLibExtra.PessoaID, TiposCampos.Inteiro)
            xDB.Insere_Campo("data_inicio", DadosLibExtra.DataInicio, TiposCampos.Data)
            xDB.Insere_Campo("data_fim", DadosLibExtra.DataFim, TiposCampos.Data)
            xDB.Insere_Campo("hora_inicio", DadosLibExtra.HoraInicio, TiposCampos.Texto)
            xDB.Insere_Campo("hora_fim", DadosLibExtra.HoraFim, TiposCampos.Texto)
            xDB.Insere_Campo("obs", DadosLibExtra.Obs, TiposCampos.Texto)
            xDB.Insere_Campo("equipamentos", DadosLibExtra.Equipamentos, TiposCampos.Texto)
            ' Positive IDs are stored, zero or negative ones become NULL, while GrupoExtraID below
            ' tests for exactly zero, so a negative group ID is written as given.
            If DadosLibExtra.AutorizacaoUsuarioID > 0 Then
                xDB.Insere_Campo("autorizacao_usu_id", DadosLibExtra.AutorizacaoUsuarioID, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("autorizacao_usu_id", DBNull.Value, TiposCampos.Inteiro)
            End If
            If DadosLibExtra.GrupoExtraID = 0 Then
                xDB.Insere_Campo("grupo_extra_id", DBNull.Value, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("grupo_extra_id", DadosLibExtra.GrupoExtraID, TiposCampos.Inteiro)
            End If
            ' Creation audit: current session user and the local clock at the moment of insertion.
            xDB.Insere_Campo("criacao_usu_id", Me.minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            xDB.Insere_Campo("criacao_data", Now, TiposCampos.Data)
            xDB.Atualiza()

            Resultado = ResultadoGravacaoLibExtras.OK

            ' The insert does not hand back the new key, so the log looks the row up again by
            ' person and start date; when several rows share that pair the first one returned is
            ' logged, and 0 when none is found.
            GeraLog(Me.minhaSESSAO, TiposLog.LiberacoesExtrasInclusao, "ID " & Me.RetornaID(DadosLibExtra.PessoaID, DadosLibExtra.DataInicio))

            Return Resultado

        Catch ex As Exception

            Throw

        End Try

    End Function

    Public Function AlterarLiberacaoExtra(LibExtraID As Integer, DadosLibExtra As stuLIBEXTRA) As ResultadoGravacaoLibExtras

        Try

            'verifica a restricao de cadastro/alteracao
            Dim ValidacaoRestricao As New RestricoesCadastros(Me.minhaSESSAO)
            ' When the restriction check answers True the method returns OK at once, with no
            ' validation, update or log entry.
            If ValidacaoRestricao.VerificaRestricaoCadastro(Me.minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoLibExtras.OK
            End If

            Dim xDB As IDBConnection = Cria_Database(Me.minhaSESSAO)

            'verifica os dados
            Dim Resultado As ResultadoGravacaoLibExtras = Checa_Dados(DadosLibExtra, xDB)
            If Resultado <> ResultadoGravacaoLibExtras.OK Then Return Resultado

            'verifica se o registro existe
            If Not xDB.TemRegistros("SELECT ID FROM liberacoes_extras WHERE ID = " & LibExtraID.ToString, 0) Then Resultado = ResultadoGravacaoLibExtras.RegistroNaoEncontrado

            If Resultado = ResultadoGravacaoLibExtras.OK Then

                xDB.Inicia_Update("liberacoes_extras")
                xDB.Insere_Campo("pessoa_id", DadosLibExtra.PessoaID, TiposCampos.Inteiro)
                xDB.Insere_Campo("data_inicio", DadosLibExtra.DataInicio, TiposCampos.Data)
                xDB.Insere_Campo("data_fim", DadosLibExtra.DataFim, TiposCampos.Data)
                xDB.Insere_Campo("hora_inicio", DadosLibExtra.HoraInicio, TiposCampos.Texto)
                xDB.Insere_Campo("hora_fim", DadosLibExtra.HoraFim, TiposCampos.Texto)
                xDB.Insere_Campo("obs", DadosLibExtra.Obs, TiposCampos.Texto)
                xDB.Insere_Campo("equipamentos", DadosLibExtra.Equipamentos, TiposCampos.Texto)
                If DadosLibExtra.AutorizacaoUsuarioID > 0 Then
                    xDB.Insere_Campo("autorizacao_usu_id", DadosLibExtra.AutorizacaoUsuarioID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("autorizacao_usu_id", DBNull.Value, TiposCampos.Inteiro)
                End If
                If DadosLibExtra.GrupoExtraID = 0 Then
                    xDB.Insere_Campo("grupo_extra_id", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("grupo_extra_id", DadosLibExtra.GrupoExtraID, TiposCampos.Inteiro)
                End If
                xDB.Insere_Campo("alteracao_usu_id", Me.minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)
                ' Limits the update to the single row whose id matches LibExtraID.
                xDB.Insere_Where("id", LibExtraID, TiposCampos.Inteiro, "=")
                xDB.Atualiza()

                GeraLog(Me.minhaSESSAO, TiposLog.LiberacoesExtrasAlteracao, "ID " & LibExtraID.ToString)

                Resultado = ResultadoGravacaoLibExtras.OK

            End If


            Return Resultado

        Catch ex As Exception

            Throw

        End Try

    End Function

    Public Function ExcluirLiberacaoExtra(LibExtraID As Integer) As ResultadoExclusaoLibExtras

        Try

            Dim qtdeRegistros As Integer
            Dim xDB As IDBConnection = Cria_Database(Me.minhaSESSAO)
            ' Refuses deletion when the session holds no user, before any SQL is sent.
            If Me.minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoLibExtras.UsuarioNaoEncontrado

            xDB.Inicia_Delete("liberacoes_extras")
            xDB.Insere_Where("id", LibExtraID, TiposCampos.Inteiro, "=")
            ' Atualiza returns the number of affected rows; zero means no row had this id, and
            ' then no log entry is written.
            qtdeRegistros = xDB.Atualiza()
            If qtdeRegistros = 0 Then Return ResultadoExclusaoLibExtras.RegistroNaoEncontrado

            GeraLog(Me.minhaSESSAO, TiposLog.LiberacoesExtrasExclusao, "ID " & LibExtraID.ToString)

            Return ResultadoExclusaoLibExtras.OK


        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Finds a record by person and exact start date, returning its ID or 0 when no row matches;
    ''' used to name the new row in the inclusion log.
    ''' </summary>
    Public Function RetornaID(IDPessoa As Integer, DataInicio As Date) As Integer

        Try

            Dim xID As Integer = 0
            Dim xDB As IDBConnection = Cria_Database(Me.minhaSESSAO)
            ' DataSQL formats the date for the database so the comparison is against the stored
            ' data_inicio value.
            Dim SQL As String = "SELECT ID FROM liberacoes_extras WHERE pessoa_id = " & IDPessoa.ToString & " AND data_inicio = " & xDB.DataSQL(DataInicio)
            Dim xDT As DataTable = xDB.RetornaTabela(SQL, 0)

            If xDT.Rows.Count <> 0 Then xID = CInt(xDT.Rows(0).Item(0))
            xDT.Dispose()

            Return xID

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "Localizar"

    ''' <summary>
    ''' Returns True and fills DadosLibExtra when the ID exists; on False the caller's structure is
    ''' left as it was.
    ''' </summary>
    Public Function LocalizarLiberacaoExtra(LibExtraID As Integer, ByRef DadosLibExtra As stuLIBEXTRA) As Boolean

        Try

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim SQL As String = "SELECT * FROM liberacoes_extras WHERE ID = " & LibExtraID.ToString
            Dim dt As DataTable = xDB.RetornaTabela(SQL, 0)

            If dt.Rows.Count <> 0 Then
                Me.LoadData(dt, DadosLibExtra)
                LocalizarLiberacaoExtra = True
                dt.Dispose()
            Else
                LocalizarLiberacaoExtra = False
            End If

        Catch ex As Exception

            Throw

        End Try

    End Function

#End Region

#Region "Carrega Dados - var = campos do BD"

    ''' <summary>
    ''' Reads only the first row. Required columns are cast directly, so a NULL there makes CType
    ''' throw; optional columns that are NULL are skipped, keeping whatever the structure already
    ''' held.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuLIBEXTRA)

        With xDT

            Data.ID = CType(.Rows(0).Item("id"), Integer)
            Data.PessoaID = CType(.Rows(0).Item("pessoa_id"), Integer)
            Data.DataInicio = CType(.Rows(0).Item("data_inicio"), Date)
            Data.DataFim = CType(.Rows(0).Item("data_fim"), Date)
            Data.HoraInicio = CType(.Rows(0).Item("hora_inicio"), String)
            Data.HoraFim = CType(.Rows(0).Item("hora_fim"), String)

            If Not IsDBNull(.Rows(0).Item("obs")) Then Data.Obs = CType(.Rows(0).Item("obs"), String)

            If Not IsDBNull(.Rows(0).Item("equipamentos")) Then Data.Equipamentos = CType(.Rows(0).Item("equipamentos"), String)

            If Not IsDBNull(.Rows(0).Item("grupo_extra_id")) Then Data.GrupoExtraID = CType(.Rows(0).Item("grupo_extra_id"), Integer)
            If Not IsDBNull(.Rows(0).Item("autorizacao_usu_id")) Then Data.AutorizacaoUsuarioID = CType(.Rows(0).Item("autorizacao_usu_id"), Integer)

            'controle de registro
            If Not IsDBNull(.Rows(0).Item("criacao_usu_id")) Then Data.ControleReg.CriacaoIDUsuario = CType(.Rows(0).Item("criacao_usu_id"), Integer)
            If Not IsDBNull(.Rows(0).Item("criacao_data")) Then Data.ControleReg.CriacaoData = CType(.Rows(0).Item("criacao_data"), DateTime)
            If Not IsDBNull(.Rows(0).Item("alteracao_usu_id")) Then Data.ControleReg.AlteracaoIDUsuario = CType(.Rows(0).Item("alteracao_usu_id"), Integer)
            If Not IsDBNull(.Rows(0).Item("alteracao_data")) Then Data.ControleReg.AlteracaoData = CType(.Rows(0).Item("alteracao_data"), DateTime)

        End With

    End Sub

#End Region

#Region "Checagem de dados"

    ''' <summary>
    ''' Checks run in a fixed order and the first failure wins; for example PessoaID 0 with DataFim
    ''' before DataInicio yields PessoaIDVazio, not DataInicioMaiorFinal.
    ''' </summary>
    Private Function Checa_Dados(DadosLibExtra As stuLIBEXTRA, ByRef xDB As IDBConnection) As ResultadoGravacaoLibExtras

        If DadosLibExtra.PessoaID = 0 Then Return ResultadoGravacaoLibExtras.PessoaIDVazio

        ' A Date equal to Nothing is the default value, so an unset date in the structure counts
        ' as empty.
        If DadosLibExtra.DataInicio = Nothing Then Return ResultadoGravacaoLibExtras.DataInicioVazia

        If DadosLibExtra.DataFim = Nothing Then Return ResultadoGravacaoLibExtras.DataFimVazia

        ' Whitespace-only text is treated the same as an empty hour.
        If String.IsNullOrEmpty(DadosLibExtra.HoraInicio) OrElse DadosLibExtra.HoraInicio.Trim.Equals("") Then Return ResultadoGravacaoLibExtras.HoraInicioVazia

        ' AntiSQLIn returning True rejects the text; this runs before IsDate, so forbidden
        ' characters are reported with their own code.
        If xDB.AntiSQLIn(DadosLibExtra.HoraInicio) Then Return ResultadoGravacaoLibExtras.HoraInicioCaracsInvalidos

        ' A non-empty value that IsDate rejects, such as "25:00", is reported with the same code
        ' as an empty hour.
        If Not IsDate(DadosLibExtra.HoraInicio) Then Return ResultadoGravacaoLibExtras.HoraInicioVazia

        If String.IsNullOrEmpty(DadosLibExtra.HoraFim) OrElse DadosLibExtra.HoraFim.Trim.Equals("") Then Return ResultadoGravacaoLibExtras.HoraFimVazia

        If xDB.AntiSQLIn(DadosLibExtra.HoraFim) Then Return ResultadoGravacaoLibExtras.HoraFimCaracsInvalidos

        If Not IsDate(DadosLibExtra.HoraFim) Then Return ResultadoGravacaoLibExtras.HoraFimVazia

        ' Obs and Equipamentos may be empty; they are only screened by AntiSQLIn, never required.
        If xDB.AntiSQLIn(DadosLibExtra.Obs) Then Return ResultadoGravacaoLibExtras.ObsCaracsInvalidos

        If xDB.AntiSQLIn(DadosLibExtra.Equipamentos) Then Return ResultadoGravacaoLibExtras.EquipamentosCaracsInvalidos

        ' The user check comes after the field checks, so field errors are reported first even
        ' when the session has no user.
        If Me.minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoLibExtras.UsuarioNaoEncontrado

        ' Only the dates are compared; the hours are not checked against each other, so start and
        ' end on the same day with HoraInicio "18:00" and HoraFim "08:00" passes as OK.
        If DadosLibExtra.DataInicio > DadosLibExtra.DataFim Then Return ResultadoGravacaoLibExtras.DataInicioMaiorFinal

        Return ResultadoGravacaoLibExtras.OK

    End Function

#End Region

End Class
