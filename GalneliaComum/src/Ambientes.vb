' Reads and writes rows of the ambientes table and its ambientes_empresas child rows through the
' session held by the class. Each public method opens its own connection with Cria_Database. Write
' methods run a restriction check first, then Checa_Dados, then SQL existence checks, and only
' then build an insert, update or delete with Inicia_*, Insere_Campo and Insere_Where, which
' Atualiza runs. Reads fill a stuAMBIENTE through LoadData. Successful include, alter and delete
' calls write a log entry.
Imports Galnelia.DBA
Imports System.Text

Public Class Ambientes
    ''' <summary>
    ''' Every method uses this session for its connection, the current user ID, the system type that
    ''' decides whether the parking columns are touched, and logging.
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' Result codes for ExcluirAmbiente. OK is also returned when the restriction check stops the
    ''' call.
    ''' </summary>
    Public Enum ResultadoExclusaoAmbientes As Byte
        OK = 0
        RegistrosEmEquipamentos = 1
        RegistroNaoEncontrado = 2
        UsuarioNaoEncontrado = 3
    End Enum

    ''' <summary>
    ''' Result codes for IncluirAmbiente and AlterarAmbiente. Checa_Dados returns most of them, in
    ''' the order it tests them.
    ''' </summary>
    Public Enum ResultadoGravacaoAmbientes As Byte
        OK = 0
        DescricaoVazia = 1
        DescricaoJaExistente = 2
        DescricaoCaracsInvalidos = 3
        LotacaoMaximaVazia = 4
        RegistroNaoEncontrado = 5
        UsuarioNaoEncontrado = 6
        QuantidadeMaiorLotacao = 7
        QuantidadeAtualNegativo = 8
    End Enum
    ''' <summary>
    ''' In-memory copy of one ambientes row. A zero in LotacaoMaxima or QuantidadeAtual stands for a
    ''' null column when the row is read or written.
    ''' </summary>
    Public Structure stuAMBIENTE
        Dim ID As Integer
        Dim Descricao As String
        Dim LotacaoMaxima As Integer
        Dim QuantidadeAtual As Integer
        Dim ControleReg As ControleDeRegistro
        Dim AmbienteControleEstacionamento As Boolean
        Dim BloqueiaAcessoSemVeiculosCadastrado As Boolean
    End Structure

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Function IncluirAmbiente(ByVal DadosAmbiente As stuAMBIENTE) As ResultadoGravacaoAmbientes
        Try
            Dim restricao As New RestricoesCadastros(minhaSESSAO)
            ' When the restriction check returns True, the method returns OK without validating or
            ' writing anything.
            If restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Ambientes, RestricoesCadastros.TiposAcao.Incluir) Then
                Return ResultadoGravacaoAmbientes.OK
            End If

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            ' Checa_Dados takes the structure ByRef, so this local copy comes back with Descricao
            ' trimmed, and the queries below use the trimmed text.
            Dim resultado As ResultadoGravacaoAmbientes = Checa_Dados(DadosAmbiente, xDB)

            If resultado <> ResultadoGravacaoAmbientes.OK Then
                Return resultado
            End If

            ' A description must be unique across the table. Any existing row with the same text
            ' blocks the insert.
            If xDB.TemRegistros("SELECT ID FROM ambientes WHERE descricao = '" & DadosAmbiente.Descricao & "'", 0) Then
                resultado = ResultadoGravacaoAmbientes.DescricaoJaExistente
            Else
                xDB.Inicia_Insert("ambientes")
                xDB.Insere_Campo("descricao", DadosAmbiente.Descricao, TiposCampos.Texto)

                ' Zero is stored as NULL, and LoadData turns NULL back into zero.
                If DadosAmbiente.LotacaoMaxima = 0 Then
                    xDB.Insere_Campo("lotacao_maxima", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("lotacao_maxima", DadosAmbiente.LotacaoMaxima, TiposCampos.Inteiro)
                End If

                If DadosAmbiente.QuantidadeAtual = 0 Then
                    xDB.Insere_Campo("quantidade_atual", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("quantidade_atual", DadosAmbiente.QuantidadeAtual, TiposCampos.Inteiro)
                End If

                ' The two parking flags are written only by the main system, so other system types
                ' leave those columns to their database defaults.
                If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
                    xDB.Insere_Campo("amb_controle_est", DadosAmbiente.AmbienteControleEstacionamento, TiposCampos.Logico)
                    xDB.Insere_Campo("bloq_acesso_veiculos", DadosAmbiente.BloqueiaAcessoSemVeiculosCadastrado, TiposCampos.Logico)
                End If

                xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("criacao_data", Now, TiposCampos.Data)

                xDB.Atualiza()
                resultado = ResultadoGravacaoAmbientes.OK
                ' The new ID is found again by description after Atualiza has run. This works
                ' because the uniqueness check above allows only one row with that description.
                GeraLog(minhaSESSAO, TiposLog.AmbientesInclusao, "ID " & RetornaID(DadosAmbiente.Descricao))
            End If

            Return resultado
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Same flow as IncluirAmbiente, with two extra steps: the row must exist, and the description
    ''' must be unique among the other rows.
    ''' </summary>
    Function AlterarAmbiente(ByVal AmbienteID As Integer, ByVal DadosAmbiente As stuAMBIENTE) As ResultadoGravacaoAmbientes
        Try
            Dim restricao As New RestricoesCadastros(minhaSESSAO)
            If restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Ambientes, RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoAmbientes.OK
            End If

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim resultado As ResultadoGravacaoAmbientes

            resultado = Checa_Dados(DadosAmbiente, xDB)
            If resultado <> ResultadoGravacaoAmbientes.OK Then
                Return resultado
            End If

            ' When the ID is not found, resultado stops being OK, so the later steps are skipped
            ' and RegistroNaoEncontrado is returned.
            If Not xDB.TemRegistros("SELECT ID FROM ambientes WHERE ID = " & AmbienteID, 0) Then
                resultado = ResultadoGravacaoAmbientes.RegistroNaoEncontrado
            End If

            If resultado = ResultadoGravacaoAmbientes.OK Then
                ' The row being edited is left out of the check, so saving an unchanged
                ' description does not count as a duplicate.
                If xDB.TemRegistros("SELECT ID FROM ambientes WHERE ID <> " & AmbienteID & " AND descricao = '" & DadosAmbiente.Descricao & "'", 0) Then
                    resultado = ResultadoGravacaoAmbientes.DescricaoJaExistente
                End If
            End If

            If resultado = ResultadoGravacaoAmbientes.OK Then
                xDB.Inicia_Update("ambientes")
                xDB.Insere_Campo("descricao", DadosAmbiente.Descricao, TiposCampos.Texto)

                If DadosAmbiente.LotacaoMaxima = 0 Then
                    xDB.Insere_Campo("lotacao_maxima", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("lotacao_maxima", DadosAmbiente.LotacaoMaxima, TiposCampos.Inteiro)
                End If

                If DadosAmbiente.QuantidadeAtual = 0 Then
                    xDB.Insere_Campo("quantidade_atual", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("quantidade_atual", DadosAmbiente.QuantidadeAtual, TiposCampos.Inteiro)
                End If

                If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
                    xDB.Insere_Campo("amb_controle_est", DadosAmbiente.AmbienteControleEstacionamento, TiposCampos.Logico)
                    xDB.Insere_Campo("bloq_acesso_veiculos", DadosAmbiente.BloqueiaAcessoSemVeiculosCadastrado, TiposCampos.Logico)
                End If

                xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)
                ' This WHERE clause limits the update to the single row with this ID.
                xDB.Insere_Where("id", AmbienteID, TiposCampos.Inteiro, "=")
                xDB.Atualiza()

                GeraLog(minhaSESSAO, TiposLog.AmbientesAlteracao, "ID " & AmbienteID)

                resultado = ResultadoGravacaoAmbientes.OK
            End If

            Return resultado
        Catch ex As Exception
            Throw
        End Try
    End Function

    Function ExcluirAmbiente(ByVal AmbienteID As Integer) As ResultadoExclusaoAmbientes
        Try
            Dim restricao As New RestricoesCadastros(minhaSESSAO)
            If restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Ambientes, RestricoesCadastros.TiposAcao.Excluir) Then
                Return ResultadoExclusaoAmbientes.OK
            End If

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            ' A session without a user ID (zero) cannot delete. The check runs before any query.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoAmbientes.UsuarioNaoEncontrado
            End If

            ' An ambiente that any equipamentos row points to is never deleted, and nothing is
            ' removed.
            If xDB.TemRegistros("select id from equipamentos where ambiente_id = " & AmbienteID, 0) Then
                Return ResultadoExclusaoAmbientes.RegistrosEmEquipamentos
            End If

            Dim reg As Integer
            ' In the main system, the ambientes_empresas child rows are deleted before the parent
            ' row. The count from this delete is overwritten below.
            If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Then
                xDB.Inicia_Delete("ambientes_empresas")
                xDB.Insere_Where("ambiente_id", AmbienteID, TiposCampos.Inteiro, "=")
                reg = xDB.Atualiza
            End If

            xDB.Inicia_Delete("ambientes")
            xDB.Insere_Where("id", AmbienteID, TiposCampos.Inteiro, "=")
            ' reg now holds only the number of ambientes rows deleted. That count alone decides
            ' whether the result is RegistroNaoEncontrado.
            reg = xDB.Atualiza

            If reg = 0 Then
                Return ResultadoExclusaoAmbientes.RegistroNaoEncontrado
            Else
                GeraLog(minhaSESSAO, TiposLog.AmbientesExclusao, "ID " & AmbienteID)
                Return ResultadoExclusaoAmbientes.OK
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Looks up an ambiente by its exact description and fills DadosAmbiente through LoadData. It
    ''' returns False when nothing matches.
    ''' </summary>
    Function LocalizarAmbiente(ByVal Descricao As String, ByRef DadosAmbiente As stuAMBIENTE) As Boolean
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            ' A description that AntiSQLIn flags is treated as not found, and no query runs.
            If xDB.AntiSQLIn(Descricao) Then Return False

            Dim xDT As DataTable = xDB.RetornaTabela("SELECT * FROM ambientes WHERE descricao = '" & Descricao & "'", 0)
            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosAmbiente)
                xDT.Dispose()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the ID of the row whose description matches exactly. It returns 0 when the text is
    ''' flagged by AntiSQLIn or no row matches. IncluirAmbiente uses it to log a new row's ID.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer
        Try
            RetornaID = 0

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            If xDB.AntiSQLIn(Descricao) Then Return 0

            Dim xDT As DataTable = xDB.RetornaTabela("SELECT ID FROM ambientes WHERE descricao = '" & Descricao & "'", 0)

            If xDT.Rows.Count <> 0 Then
                ' The value is assigned to the function name, so it becomes the return value. Only
                ' the first row's first column is read.
                RetornaID = xDT.Rows(0)(0)
            End If

            xDT.Dispose()
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the description for an ID, or an empty string when no row has that ID.
    ''' </summary>
    Public Function RetornaDescricao(ByVal AmbienteID As Integer) As String
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xDT As DataTable
            Dim x As String = ""

            xDT = xDB.RetornaTabela("SELECT Descricao FROM ambientes WHERE id = " & AmbienteID, 0)

            If xDT.Rows.Count <> 0 Then
                x = xDT.Rows(0)(0)
            End If

            xDT.Dispose()

            Return x
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Same as the description lookup, but keyed by ID. It fills DadosAmbiente only when a row is
    ''' found.
    ''' </summary>
    Function LocalizarAmbiente(ByVal AmbienteID As Integer, ByRef DadosAmbiente As stuAMBIENTE) As Boolean
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xDT As DataTable

            xDT = xDB.RetornaTabela("SELECT * FROM ambientes WHERE ID = " & AmbienteID, 0)
            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosAmbiente)
                xDT.Dispose()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Sets the current count directly, with no validation against LotacaoMaxima and no log entry.
    ''' It returns True when at least one row was updated.
    ''' </summary>
    Public Function SalvaQuantidadeAtual(ByVal AmbienteID As Integer, ByVal NovaQuantidade As Integer) As Boolean
        Try
            Dim Reg As Integer
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            xDB.Inicia_Update("ambientes")
            xDB.Insere_Campo("quantidade_atual", NovaQuantidade, TiposCampos.Inteiro)
            xDB.Insere_Where("id", AmbienteID, TiposCampos.Inteiro, "=")

            Reg = xDB.Atualiza()
            ' When no row matched, execution reaches the end of the function and the default
            ' Boolean result, False, is returned.
            If Reg <> 0 Then Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Deletes every company link of an ambiente without checking whether any existed.
    ''' </summary>
    Public Sub ApagarEmpresasAmbiente(ByVal ambienteId As Integer)
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        xDB.Inicia_Delete("ambientes_empresas")
        xDB.Insere_Where("ambiente_id", ambienteId, TiposCampos.Inteiro, "=")
        xDB.Atualiza()
    End Sub

    ''' <summary>
    ''' Adds one company link with its own capacity and current count. Unlike the ambiente itself,
    ''' zero values are stored as given, not as NULL.
    ''' </summary>
    Public Sub InserirEmpresaAmbiente(ByVal ambienteId As Integer, ByVal empresaId As Integer, ByVal lotacaoMaxima As Integer, ByVal quantidadeAtual As Integer)
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        xDB.Inicia_Insert("ambientes_empresas")
        xDB.Insere_Campo("ambiente_id", ambienteId, TiposCampos.Inteiro)
        xDB.Insere_Campo("empresa_id", empresaId, TiposCampos.Inteiro)
        xDB.Insere_Campo("lotacao_maxima", lotacaoMaxima, TiposCampos.Inteiro)
        xDB.Insere_Campo("quantidade_atual", quantidadeAtual, TiposCampos.Inteiro)
        xDB.Atualiza()
    End Sub

    ''' <summary>
    ''' Returns the company links of one ambiente as a table that the caller then holds.
    ''' </summary>
    Public Function RetornaEmpresas(ByVal ambienteId As Integer) As DataTable
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim sql As New StringBuilder
        sql.Append("select ambiente_id, empresa_id, lotacao_maxima, quantidade_atual ")
        sql.Append("from ambientes_empresas where ambiente_id = ")
        sql.Append(ambienteId)
        Return xDB.RetornaTabela(sql.ToString, 0)
    End Function

    ''' <summary>
    ''' Updates the current count of the one link that matches both the ambiente ID and the company
    ''' ID.
    ''' </summary>
    Public Sub AlterarQuantidadeAtualEmpresa(ByVal ambienteId As Integer, ByVal empresaId As Integer, ByVal quantidadeAtual As Integer)
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        xDB.Inicia_Update("ambientes_empresas")
        xDB.Insere_Campo("quantidade_atual", quantidadeAtual, TiposCampos.Inteiro)
        xDB.Insere_Where("ambiente_id", ambienteId, TiposCampos.Inteiro, "=")
        xDB.Insere_Where("empresa_id", empresaId, TiposCampos.Inteiro, "=")
        xDB.Atualiza()
    End Sub

    ''' <summary>
    ''' Copies only the first row of xDT into Data. Callers call it only after checking that the
    ''' table has at least one row.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuAMBIENTE)
        With xDT
            Data.ID = .Rows(0)("id")
            Data.Descricao = .Rows(0)("descricao")

            If IsDBNull(.Rows(0)("lotacao_maxima")) Then
                Data.LotacaoMaxima = 0
            Else
                Data.LotacaoMaxima = .Rows(0)("lotacao_maxima")
            End If

            If IsDBNull(.Rows(0)("quantidade_atual")) Then
                Data.QuantidadeAtual = 0
            Else
                Data.QuantidadeAtual = .Rows(0)("quantidade_atual")
            End If

            ' The parking flags are read for the main system and the online communication service.
            ' For other system types, Data keeps whatever values it already had.
            If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnline Then
                Data.AmbienteControleEstacionamento = .Rows(0)("amb_controle_est")
                Data.BloqueiaAcessoSemVeiculosCadastrado = .Rows(0)("bloq_acesso_veiculos")
            End If

            ' Audit fields are copied only when they are not NULL, so a null column leaves the
            ' earlier value in Data.ControleReg unchanged.
            If Not IsDBNull(.Rows(0)("criacao_usu_id")) Then Data.ControleReg.CriacaoIDUsuario = .Rows(0)("criacao_usu_id")
            If Not IsDBNull(.Rows(0)("criacao_data")) Then Data.ControleReg.CriacaoData = .Rows(0)("criacao_data")
            If Not IsDBNull(.Rows(0)("alteracao_usu_id")) Then Data.ControleReg.AlteracaoIDUsuario = .Rows(0)("alteracao_usu_id")
            If Not IsDBNull(.Rows(0)("alteracao_data")) Then Data.ControleReg.AlteracaoData = .Rows(0)("alteracao_data")
        End With
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure is returned. For example, LotacaoMaxima 10
    ''' with QuantidadeAtual 12 gives QuantidadeMaiorLotacao, while LotacaoMaxima 0 gives
    ''' LotacaoMaximaVazia before the count is ever checked.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosAmbiente As stuAMBIENTE, ByRef xDB As IDBConnection) As ResultadoGravacaoAmbientes
        ' Trimming happens before the empty test, so a description made only of spaces is reported
        ' as DescricaoVazia. For example, " Sala 1 " becomes "Sala 1".
        If Not String.IsNullOrEmpty(DadosAmbiente.Descricao) Then DadosAmbiente.Descricao = DadosAmbiente.Descricao.Trim
        If String.IsNullOrEmpty(DadosAmbiente.Descricao) Then Return ResultadoGravacaoAmbientes.DescricaoVazia
        If xDB.AntiSQLIn(DadosAmbiente.Descricao) Then Return ResultadoGravacaoAmbientes.DescricaoCaracsInvalidos
        ' Any capacity of zero or below fails here, so the capacity checked next is always at
        ' least 1.
        If DadosAmbiente.LotacaoMaxima < 1 Then Return ResultadoGravacaoAmbientes.LotacaoMaximaVazia
        If DadosAmbiente.QuantidadeAtual < 0 Then Return ResultadoGravacaoAmbientes.QuantidadeAtualNegativo
        ' A count equal to the capacity is accepted. For example, 5 of 5 passes, while 6 of 5
        ' fails.
        If DadosAmbiente.QuantidadeAtual > DadosAmbiente.LotacaoMaxima Then Return ResultadoGravacaoAmbientes.QuantidadeMaiorLotacao
        ' The user check comes last, so a session with user ID 0 sees data errors first.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoAmbientes.UsuarioNaoEncontrado
        Return ResultadoGravacaoAmbientes.OK
    End Function

End Class
