''' <summary>
''' Creates, changes, deletes and reads rows of the bloqueios_extras table for the user of the
''' session given to the constructor. Each public method opens its own connection through
''' Cria_Database with that session, and the two writing methods run the record through Checa_Dados
''' before building an insert or update field by field. Records of type Periodo carry an end date
''' and hour, while for Vencimento those columns are written as null. After an insert the new row's
''' id is found with RetornaUltimoID and logged; updates and deletes log the id they were given.
''' Reading fills an stuBLOQEXTRAS through LoadData.
''' </summary>
Public Class BloqueiosExtras
#Region "Enumeradores"
    ''' <summary>
    ''' Outcome of ExcluirBloqueioExtra, stored as a Byte with OK as zero.
    ''' </summary>
    Public Enum ResultadoExclusaoBloqueioExtra As Byte
        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2
    End Enum
    ''' <summary>
    ''' Outcome of IncluirBloqueioExtra and AlterarBloqueioExtra. Each non-OK value names the first
    ''' check in Checa_Dados that failed, or a missing row or user.
    ''' </summary>
    Public Enum ResultadoGravacaoBloqueioExtra As Byte
        OK = 0
        PessoaIDVazio = 1
        DataInicioVazia = 2
        DataFimVazia = 3
        HoraInicioVazia = 4
        HoraFimVazia = 5
        HoraInicioCaracsInvalidos = 6
        HoraFimCaracsInvalidos = 7
        ObsVazia = 8
        ObsCaracsInvalidos = 9
        MsgDisplayVazia = 10
        MsgDisplayCaracsInvalidos = 11
        EquipamentosCaracsInvalidos = 12
        RegistroNaoEncontrado = 13
        UsuarioNaoEncontrado = 14
    End Enum
    ''' <summary>
    ''' Periodo blocks have both a start and an end, while Vencimento blocks keep only the start and
    ''' have their end columns stored as null.
    ''' </summary>
    Public Enum TiposBloqueiosExtras As Byte
        Periodo = 0
        Vencimento = 1
    End Enum
#End Region

#Region "Estruturas"
    ''' <summary>
    ''' In-memory copy of one bloqueios_extras row. ID is filled only when the row is loaded; the
    ''' write methods ignore it and take the row id from their own parameter or from the database.
    ''' </summary>
    Public Structure stuBLOQEXTRAS
        Dim ID As Integer
        Dim PessoaID As Integer
        Dim Tipo As TiposBloqueiosExtras
        Dim DataInicio As DateTime
        Dim DataFim As DateTime
        Dim HoraInicio As String
        Dim HoraFim As String
        Dim Obs As String
        Dim MsgDisplay As String
        Dim Equipamentos As String
        ''' <summary>
        ''' Zero means no group and is written as a database null.
        ''' </summary>
        Dim GrupoBloqueioID As Integer
        ''' <summary>
        ''' Creation and last-change user and date, which only LoadData fills, from the audit
        ''' columns.
        ''' </summary>
        Dim ControleReg As ControleDeRegistro
    End Structure
#End Region

#Region "Variaveis Privadas"
    ''' <summary>
    ''' Session shared by every call: it supplies the database connection and the current user's ID
    ''' used by the checks and the audit columns.
    ''' </summary>
    Private minhaSESSAO As Sessao
#End Region

    ''' <summary>
    ''' The session is only stored here; no connection is opened until a method runs.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#Region "Métodos Públicos"
    ''' <summary>
    ''' Returns the Checa_Dados code without touching the table when validation fails, and otherwise
    ''' inserts the row and returns OK. Database errors are rethrown unchanged.
    ''' </summary>
    Public Function IncluirBloqueioExtra(ByVal DadosBloqueioExtra As stuBLOQEXTRAS) As ResultadoGravacaoBloqueioExtra
        Try
            Dim DBCx As DBA.IDBConnection
            Dim ResultadoRegistroBloq As ResultadoGravacaoBloqueioExtra

            'Cria a cx com o banco de dados
            DBCx = Cria_Database(minhaSESSAO)

            'Verifica se o registro possui todos os dados necessarios preenchidos
            ResultadoRegistroBloq = Checa_Dados(DadosBloqueioExtra, DBCx)

            ' Validation runs before Inicia_Insert, so nothing is written when any check fails.
            If ResultadoRegistroBloq <> ResultadoGravacaoBloqueioExtra.OK Then Return ResultadoRegistroBloq

            'Inicia o Insert de gravacao
            DBCx.Inicia_Insert("bloqueios_extras")

            'Pessoa
            DBCx.Insere_Campo("pessoa_id", DadosBloqueioExtra.PessoaID, DBA.TiposCampos.Inteiro)

            'Tipo
            DBCx.Insere_Campo("tipo", CByte(DadosBloqueioExtra.Tipo), DBA.TiposCampos.Inteiro)

            'Data/hora Inicio
            DBCx.Insere_Campo("data_inicio", DadosBloqueioExtra.DataInicio, DBA.TiposCampos.Data)
            ' HoraInicio is stored as text that Checa_Dados has already accepted as a readable
            ' time.
            DBCx.Insere_Campo("hora_inicio", DadosBloqueioExtra.HoraInicio, DBA.TiposCampos.Texto)

            'Data/hora Fim
            If DadosBloqueioExtra.Tipo = BloqueiosExtras.TiposBloqueiosExtras.Periodo Then
                'So grava se o tipo for Periodo
                DBCx.Insere_Campo("data_fim", DadosBloqueioExtra.DataFim, DBA.TiposCampos.Data)
                DBCx.Insere_Campo("hora_fim", DadosBloqueioExtra.HoraFim, DBA.TiposCampos.Texto)
            Else
                ' For Vencimento any DataFim or HoraFim left in the structure is ignored, so
                ' values from an earlier Periodo edit are not saved.
                DBCx.Insere_Campo("data_fim", DBNull.Value, DBA.TiposCampos.Data)
                DBCx.Insere_Campo("hora_fim", DBNull.Value, DBA.TiposCampos.Texto)
            End If

            'Observacao
            DBCx.Insere_Campo("obs", DadosBloqueioExtra.Obs, DBA.TiposCampos.Texto)

            'Mensagem de Display
            DBCx.Insere_Campo("msg_display", DadosBloqueioExtra.MsgDisplay, DBA.TiposCampos.Texto)

            'Equipamentos.
            DBCx.Insere_Campo("equipamentos", DadosBloqueioExtra.Equipamentos, DBA.TiposCampos.Texto)

            ' Zero is the structure's default, so an unset group is stored as null rather than as
            ' a reference to id 0.
            If DadosBloqueioExtra.GrupoBloqueioID = 0 Then
                'protecao para o caso de nao estar preenchido o grupo de bloqueio. NAO deverá ser necessário, porém...
                DBCx.Insere_Campo("grupo_bloqueio_id", DBNull.Value, DBA.TiposCampos.Inteiro)
            Else
                DBCx.Insere_Campo("grupo_bloqueio_id", DadosBloqueioExtra.GrupoBloqueioID, DBA.TiposCampos.Inteiro)
            End If

            ' Records the creating user; RetornaUltimoID relies on this column to find the row
            ' just inserted.
            DBCx.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, DBA.TiposCampos.Inteiro)
            DBCx.Insere_Campo("criacao_data", Now(), DBA.TiposCampos.Data)

            ' Executes the insert, so the log below is written only after it succeeds.
            DBCx.Atualiza()

            'Retorno positivo da insercao
            IncluirBloqueioExtra = ResultadoGravacaoBloqueioExtra.OK

            'Gera o LOG
            GeraLog(minhaSESSAO, 138, "ID " & RetornaUltimoID())
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Updates the row whose id is BloqueioExtraID. The steps run in order: restriction check,
    ''' validation, existence check, then the update, and the first step that stops decides the
    ''' returned code.
    ''' </summary>
    Public Function AlterarBloqueioExtra(ByVal BloqueioExtraID As Integer, ByVal DadosBloqueioExtra As stuBLOQEXTRAS) As ResultadoGravacaoBloqueioExtra
        Try
            Dim DBCx As DBA.IDBConnection
            Dim ResultadoDadosBloqueioExtra As ResultadoGravacaoBloqueioExtra
            Dim RestricoesCadastro As New RestricoesCadastros(minhaSESSAO)

            'Verifica se o usuario possui acesso a opcao selecionada
            If RestricoesCadastro.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.BloqueiosExtras, RestricoesCadastros.TiposAcao.Alterar) Then Return ResultadoGravacaoBloqueioExtra.OK

            'Cria a cx com o banco de dados
            DBCx = Cria_Database(minhaSESSAO)

            'Verifica se os dados do registro sao validos
            ResultadoDadosBloqueioExtra = Checa_Dados(DadosBloqueioExtra, DBCx)
            ' Invalid data is reported before the table is queried for the row.
            If ResultadoDadosBloqueioExtra <> ResultadoGravacaoBloqueioExtra.OK Then Return ResultadoDadosBloqueioExtra

            'Testa se o registro existe
            If Not DBCx.TemRegistros("SELECT ID FROM bloqueios_extras WHERE ID = " & BloqueioExtraID, 0) Then ResultadoDadosBloqueioExtra = ResultadoGravacaoBloqueioExtra.RegistroNaoEncontrado

            ' ResultadoDadosBloqueioExtra is still OK here only when the row exists; otherwise it
            ' holds RegistroNaoEncontrado and is returned unchanged.
            If ResultadoDadosBloqueioExtra = ResultadoGravacaoBloqueioExtra.OK Then
                DBCx.Inicia_Update("bloqueios_extras")

                'Pessoa
                DBCx.Insere_Campo("pessoa_id", DadosBloqueioExtra.PessoaID, DBA.TiposCampos.Inteiro)

                'Tipo
                DBCx.Insere_Campo("tipo", CByte(DadosBloqueioExtra.Tipo), DBA.TiposCampos.Inteiro)

                'Data/hora Inicio
                DBCx.Insere_Campo("data_inicio", DadosBloqueioExtra.DataInicio, DBA.TiposCampos.Data)
                DBCx.Insere_Campo("hora_inicio", DadosBloqueioExtra.HoraInicio, DBA.TiposCampos.Texto)

                'Data/hora Fim
                If DadosBloqueioExtra.Tipo = BloqueiosExtras.TiposBloqueiosExtras.Periodo Then
                    'So grava se o tipo for Periodo
                    DBCx.Insere_Campo("data_fim", DadosBloqueioExtra.DataFim, DBA.TiposCampos.Data)
                    DBCx.Insere_Campo("hora_fim", DadosBloqueioExtra.HoraFim, DBA.TiposCampos.Texto)
                Else
                    'Caso o tipo seja Vencimento, o Update deve atualizar estes campos para nulos.
                    DBCx.Insere_Campo("data_fim", DBNull.Value, DBA.TiposCampos.Data)
                    DBCx.Insere_Campo("hora_fim", DBNull.Value, DBA.TiposCampos.Texto)
                End If

                'Observacao
                DBCx.Insere_Campo("obs", DadosBloqueioExtra.Obs, DBA.TiposCampos.Texto)

                'Mensagem de Display
                DBCx.Insere_Campo("msg_display", DadosBloqueioExtra.MsgDisplay, DBA.TiposCampos.Texto)

                'Equipamentos
                DBCx.Insere_Campo("equipamentos", DadosBloqueioExtra.Equipamentos, DBA.TiposCampos.Texto)

                If DadosBloqueioExtra.GrupoBloqueioID = 0 Then
                    'protecao para o caso de nao estar preenchido o grupo de bloqueio. NAO deverá ser necessário, porém...
                    DBCx.Insere_Campo("grupo_bloqueio_id", DBNull.Value, DBA.TiposCampos.Inteiro)
                Else
                    DBCx.Insere_Campo("grupo_bloqueio_id", DadosBloqueioExtra.GrupoBloqueioID, DBA.TiposCampos.Inteiro)
                End If

                ' Only the alteration columns are set, so the creation user and date written by
                ' the insert are kept.
                DBCx.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, DBA.TiposCampos.Inteiro)
                DBCx.Insere_Campo("alteracao_data", Now(), DBA.TiposCampos.Data)

                ' Restricts the update to the single id that was just checked to exist.
                DBCx.Insere_Where("id", BloqueioExtraID, DBA.TiposCampos.Inteiro, "=")

                DBCx.Atualiza()

                GeraLog(minhaSESSAO, 139, "ID " & BloqueioExtraID)

                ResultadoDadosBloqueioExtra = ResultadoGravacaoBloqueioExtra.OK
            End If

            Return ResultadoDadosBloqueioExtra
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Deletes by id. Returns UsuarioNaoEncontrado when the session user's ID is 0 and
    ''' RegistroNaoEncontrado when nothing was deleted. Neither Checa_Dados nor a restriction check
    ''' runs here.
    ''' </summary>
    Public Function ExcluirBloqueioExtra(ByVal BloqueioExtraID As Integer) As ResultadoExclusaoBloqueioExtra
        Try
            Dim DBCx As DBA.IDBConnection
            Dim AFETADOS As Integer

            'Cria a cx com o banco de dados
            DBCx = Cria_Database(minhaSESSAO)

            'Verifica se o usuario existe
            If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoBloqueioExtra.UsuarioNaoEncontrado

            DBCx.Inicia_Delete("bloqueios_extras")

            DBCx.Insere_Where("id", BloqueioExtraID, DBA.TiposCampos.Inteiro, "=")

            ' The value from Atualiza is taken as the number of rows removed, so an id that does
            ' not exist gives 0.
            AFETADOS = DBCx.Atualiza

            If AFETADOS = 0 Then Return ResultadoExclusaoBloqueioExtra.RegistroNaoEncontrado

            ' Logged only after a row was actually deleted.
            GeraLog(minhaSESSAO, 140, "ID " & BloqueioExtraID)
            Return ResultadoExclusaoBloqueioExtra.OK
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Fills DadosBloqueioExtra from the row with that id and returns True. When no row matches it
    ''' returns False and leaves the structure untouched.
    ''' </summary>
    Public Function LocalizarBloqueioExtra(ByVal BloqueioExtraID As Integer, ByRef DadosBloqueioExtra As stuBLOQEXTRAS) As Boolean
        Try
            Dim DBCx As DBA.IDBConnection
            Dim DTB As DataTable

            'Cria a cx com o banco de dados
            DBCx = Cria_Database(minhaSESSAO)

            DTB = DBCx.RetornaTabela("SELECT * FROM bloqueios_extras WHERE ID = " & BloqueioExtraID.ToString, 0)

            ' Any nonzero row count converts to True, and only the first row is read.
            If DTB.Rows.Count Then
                LoadData(DTB.Rows(0), DadosBloqueioExtra)
                LocalizarBloqueioExtra = True
            Else
                LocalizarBloqueioExtra = False
            End If

            ' The table is disposed on both the found and the not-found path; if an exception
            ' occurs, this line is skipped and the exception is rethrown.
            DTB.Dispose()
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns 0 when this user has created no block.
    ''' </summary>
    Public Function RetornaUltimoID() As Integer
        Dim DBCx As DBA.IDBConnection

        DBCx = Cria_Database(minhaSESSAO)

        RetornaUltimoID = 0
        ' The highest id among the blocks this user created, so one saved meanwhile by another user
        ' is not taken.
        DBCx.PreparaSelectComando("select id from bloqueios_extras where criacao_usu_id = @usuario_id order by id desc", 1)
        ' The user id goes in as a parameter instead of being joined into the SQL text.
        DBCx.Insere_Parametro("@usuario_id", minhaSESSAO.DadosUsuario.ID, DBA.TiposCampos.Inteiro)
        Using DTB As DataTable = DBCx.RetornaSelectComando()
            If DTB.Rows.Count > 0 Then
                ' Rows are ordered by id descending, so row 0 holds the largest id.
                RetornaUltimoID = DTB.Rows(0).Item("id")
            End If
        End Using
    End Function
#End Region

#Region "Métodos Privados"
    ''' <summary>
    ''' Data is ByRef, and nullable columns are copied only when not null. A null column therefore
    ''' leaves the caller's previous value in that field, so pass a fresh structure to avoid mixing
    ''' two records.
    ''' </summary>
    Private Sub LoadData(ByVal dr As DataRow, ByRef Data As stuBLOQEXTRAS)
        'Carrega dados da linha.
        Data.ID = dr.Item("id")
        Data.PessoaID = dr.Item("pessoa_id")
        ' The stored byte is converted back to TiposBloqueiosExtras: 0 gives Periodo and 1 gives
        ' Vencimento.
        Data.Tipo = dr.Item("tipo")
        Data.DataInicio = dr.Item("data_inicio")
        Data.HoraInicio = dr.Item("hora_inicio").ToString
        If dr.Item("data_fim") IsNot DBNull.Value Then
            Data.DataFim = dr.Item("data_fim")
        End If
        If dr.Item("hora_fim") IsNot DBNull.Value Then
            Data.HoraFim = dr.Item("hora_fim").ToString
        End If
        If dr.Item("obs") IsNot DBNull.Value Then
            Data.Obs = dr.Item("obs").ToString
        End If
        If dr.Item("msg_display") IsNot DBNull.Value Then
            Data.MsgDisplay = dr.Item("msg_display").ToString
        End If
        If dr.Item("equipamentos") IsNot DBNull.Value Then
            Data.Equipamentos = dr.Item("equipamentos").ToString
        End If
        If dr.Item("grupo_bloqueio_id") IsNot DBNull.Value Then
            Data.GrupoBloqueioID = dr.Item("grupo_bloqueio_id")
        End If

        If dr.Item("criacao_usu_id") IsNot DBNull.Value Then
            Data.ControleReg.CriacaoIDUsuario = dr.Item("criacao_usu_id")
        End If
        If dr.Item("criacao_data") IsNot DBNull.Value Then
            Data.ControleReg.CriacaoData = dr.Item("criacao_data")
        End If
        If dr.Item("alteracao_usu_id") IsNot DBNull.Value Then
            Data.ControleReg.AlteracaoIDUsuario = dr.Item("alteracao_usu_id")
        End If
        If dr.Item("alteracao_data") IsNot DBNull.Value Then
            Data.ControleReg.AlteracaoData = dr.Item("alteracao_data")
        End If
    End Sub

    ''' <summary>
    ''' Returns the first failing check in a fixed order: person, start date, start hour, end date
    ''' and hour (Periodo only), Obs, MsgDisplay, Equipamentos, then the session user. xDB is used
    ''' only for AntiSQLIn.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosBloqExtra As stuBLOQEXTRAS, ByRef xDB As DBA.IDBConnection) As ResultadoGravacaoBloqueioExtra
        Dim DadosUsuarios As Usuarios.stuUSUARIOS

        If DadosBloqExtra.PessoaID = 0 Then Return ResultadoGravacaoBloqueioExtra.PessoaIDVazio
        ' An unset DateTime equals Nothing (DateTime.MinValue), which counts as empty.
        If DadosBloqExtra.DataInicio = Nothing Then Return ResultadoGravacaoBloqueioExtra.DataInicioVazia

        ' Text made only of whitespace is treated as empty.
        If String.IsNullOrEmpty(DadosBloqExtra.HoraInicio) OrElse DadosBloqExtra.HoraInicio.Trim.Equals("") Then Return ResultadoGravacaoBloqueioExtra.HoraInicioVazia
        If xDB.AntiSQLIn(DadosBloqExtra.HoraInicio) Then Return ResultadoGravacaoBloqueioExtra.HoraInicioCaracsInvalidos
        ' Text that IsDate cannot read as a time, such as "25:00", reports the same
        ' HoraInicioVazia code as an empty hour.
        If (Not IsDate(DadosBloqExtra.HoraInicio)) Then Return ResultadoGravacaoBloqueioExtra.HoraInicioVazia

        ' For Vencimento the end fields are not checked at all, which matches the null values the
        ' writers store.
        If DadosBloqExtra.Tipo = BloqueiosExtras.TiposBloqueiosExtras.Periodo Then
            'So testa se o tipo for Periodo
            If DadosBloqExtra.DataFim = Nothing Then Return ResultadoGravacaoBloqueioExtra.DataFimVazia
            If String.IsNullOrEmpty(DadosBloqExtra.HoraFim) OrElse DadosBloqExtra.HoraFim.Trim.Equals("") Then Return ResultadoGravacaoBloqueioExtra.HoraFimVazia
            If xDB.AntiSQLIn(DadosBloqExtra.HoraFim) Then Return ResultadoGravacaoBloqueioExtra.HoraFimCaracsInvalidos
            If (Not IsDate(DadosBloqExtra.HoraFim)) Then Return ResultadoGravacaoBloqueioExtra.HoraFimVazia
        End If

        'Testa Observacao
        If String.IsNullOrEmpty(DadosBloqExtra.Obs) OrElse DadosBloqExtra.Obs.Trim.Equals("") Then Return ResultadoGravacaoBloqueioExtra.ObsVazia
        If xDB.AntiSQLIn(DadosBloqExtra.Obs) Then Return ResultadoGravacaoBloqueioExtra.ObsCaracsInvalidos

        'Testa Mensagem de Display
        If String.IsNullOrEmpty(DadosBloqExtra.MsgDisplay) OrElse DadosBloqExtra.MsgDisplay.Trim.Equals("") Then Return ResultadoGravacaoBloqueioExtra.MsgDisplayVazia
        ' Equipamentos gets no emptiness test after this, so it is the only optional text field.
        If xDB.AntiSQLIn(DadosBloqExtra.MsgDisplay) Then Return ResultadoGravacaoBloqueioExtra.MsgDisplayCaracsInvalidos

        'Testa Equipamentos
        If xDB.AntiSQLIn(DadosBloqExtra.Equipamentos) Then Return ResultadoGravacaoBloqueioExtra.EquipamentosCaracsInvalidos

        DadosUsuarios = minhaSESSAO.DadosUsuario
        ' Checked last, so a missing user is reported only when all the data is valid.
        If DadosUsuarios.ID = 0 Then Return ResultadoGravacaoBloqueioExtra.UsuarioNaoEncontrado

        'Retorna positivo
        Return ResultadoGravacaoBloqueioExtra.OK
    End Function
#End Region
End Class
