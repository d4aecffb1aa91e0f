Imports Galnelia.DBA

''' <summary>
''' Create, update, delete and lookup operations for rows of the filtro1 table. Every method builds
''' its own connection from the session held in minhaSESSAO, and writes report expected outcomes
''' through the enums below rather than by throwing.
''' </summary>
Public Class Filtro1
    ''' <summary>
    ''' Outcome of ExcluirFiltro1. Database or other errors are not mapped here; they propagate to
    ''' the caller.
    ''' </summary>
    Public Enum ResultadoExclusaoFiltro1 As Byte
        OK
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Outcome of IncluirFiltro1 and AlterarFiltro1. The first three failure values come from
    ''' Checa_Dados or the uniqueness queries. RegistroNaoEncontrado is set only by AlterarFiltro1.
    ''' </summary>
    Public Enum ResultadoGravacaoFiltro1 As Byte
        OK
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' In-memory copy of one filtro1 row. A process ID of 0 stands for a NULL column in both
    ''' directions: the write methods store 0 or negative values as NULL, and LoadData turns NULL
    ''' back into 0.
    ''' </summary>
    Public Structure stuFILTRO1
        Public ID As Integer
        Public Descricao As String

        Public ProcessoLiberadoID As Integer
        Public ProcessoNegadoID As Integer
    End Structure

    ''' <summary>
    ''' Session shared by every method. Its DadosUsuario.ID is used for the restriction checks and
    ''' the user-zero checks, and the session itself is passed to Cria_Database and GeraLog.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Inserts a new row with a trimmed, unique description. The order is restriction check,
    ''' Checa_Dados validation, duplicate-description query, insert, then log. A failure at any step
    ''' returns before later steps run.
    ''' </summary>
    Public Function IncluirFiltro1(ByVal DadosFiltro1 As stuFILTRO1) As ResultadoGravacaoFiltro1
        Try
            Dim ResultadoGravacao As ResultadoGravacaoFiltro1
            Dim RESTRICOES As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)
            Dim xDB As IDBConnection

            ' When VerificaRestricaoCadastro returns True, the method returns OK at once. No
            ' validation, insert or log takes place in that case.
            If RESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro1, RestricoesCadastros.TiposAcao.Incluir) Then Return ResultadoGravacaoFiltro1.OK

            xDB = Cria_Database(minhaSESSAO)

            ' Checa_Dados receives the structure ByRef, so it trims the method's local copy.
            ' Because DadosFiltro1 is passed ByVal, the caller's value is unchanged. All later
            ' queries and the insert use the trimmed text, so "  Azul " is stored and checked as
            ' "Azul".
            ResultadoGravacao = Checa_Dados(DadosFiltro1, xDB)
            If ResultadoGravacao <> ResultadoGravacaoFiltro1.OK Then
                Return ResultadoGravacao
            End If

            ' Uniqueness is checked with an exact match on the already-trimmed description.
            ' RetornaID relies on this check after the insert to find the single new row.
            If xDB.TemRegistros("SELECT ID FROM filtro1 WHERE descricao = '" & DadosFiltro1.Descricao & "'") Then
                Return ResultadoGravacaoFiltro1.DescricaoJaExistente
            Else
                xDB.Inicia_Insert("filtro1")
                xDB.Insere_Campo("descricao", DadosFiltro1.Descricao, TiposCampos.Texto)

                ' Zero or negative IDs are written as NULL. For example, ProcessoLiberadoID = 0
                ' stores NULL, and LoadData later reads that NULL back as 0.
                If DadosFiltro1.ProcessoLiberadoID > 0 Then
                    xDB.Insere_Campo("processo_id_liberado", DadosFiltro1.ProcessoLiberadoID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
                End If

                If DadosFiltro1.ProcessoNegadoID > 0 Then
                    xDB.Insere_Campo("processo_id_negado", DadosFiltro1.ProcessoNegadoID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
                End If

                xDB.Atualiza()

                ResultadoGravacao = ResultadoGravacaoFiltro1.OK

                ' The new row's ID is looked up by description, which the earlier duplicate check
                ' keeps unique. If the lookup were rejected or found nothing, the log text would
                ' read "ID 0".
                GeraLog(minhaSESSAO, 89, "ID " & RetornaID(DadosFiltro1.Descricao))

                Return ResultadoGravacao
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Updates the row Filtro1ID with the same validation as IncluirFiltro1. It additionally
    ''' reports RegistroNaoEncontrado when no such row exists.
    ''' </summary>
    Public Function AlterarFiltro1(ByVal Filtro1ID As Integer,
                                   ByVal DadosFiltro1 As stuFILTRO1) As ResultadoGravacaoFiltro1
        Try
            Dim ResultadoGravacao As ResultadoGravacaoFiltro1
            Dim RESTRICOES As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)
            Dim xDB As IDBConnection

            If RESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro1, RestricoesCadastros.TiposAcao.Alterar) Then Return ResultadoGravacaoFiltro1.OK

            xDB = Cria_Database(minhaSESSAO)

            ResultadoGravacao = Checa_Dados(DadosFiltro1, xDB)

            If ResultadoGravacao <> ResultadoGravacaoFiltro1.OK Then Return ResultadoGravacao

            ' A missing row only sets the result here. The following OK checks then skip both the
            ' duplicate query and the update, and the method falls through to the final Return.
            If Not xDB.TemRegistros("SELECT ID FROM filtro1 WHERE ID = " & Filtro1ID) Then ResultadoGravacao = ResultadoGravacaoFiltro1.RegistroNaoEncontrado

            If ResultadoGravacao = ResultadoGravacaoFiltro1.OK Then
                ' The duplicate query excludes the row being edited. Saving a row with its own
                ' unchanged description therefore passes, while taking another row's description
                ' returns DescricaoJaExistente.
                If xDB.TemRegistros("SELECT ID FROM filtro1 WHERE ID <> " & Filtro1ID & " AND descricao = '" & DadosFiltro1.Descricao & "'") Then ResultadoGravacao = ResultadoGravacaoFiltro1.DescricaoJaExistente
            End If

            If ResultadoGravacao = ResultadoGravacaoFiltro1.OK Then

                ' Both process columns are always rewritten, so a 0 in the structure clears a
                ' previously stored process ID to NULL.
                xDB.Inicia_Update("filtro1")
                xDB.Insere_Campo("descricao", DadosFiltro1.Descricao, TiposCampos.Texto)

                If DadosFiltro1.ProcessoLiberadoID > 0 Then
                    xDB.Insere_Campo("processo_id_liberado", DadosFiltro1.ProcessoLiberadoID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
                End If

                If DadosFiltro1.ProcessoNegadoID > 0 Then
                    xDB.Insere_Campo("processo_id_negado", DadosFiltro1.ProcessoNegadoID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
                End If

                ' The WHERE clause limits the update to this ID. Existence was confirmed above,
                ' but Atualiza's row count is not checked here.
                xDB.Insere_Where("id", Filtro1ID, TiposCampos.Inteiro)
                xDB.Atualiza()

                GeraLog(minhaSESSAO, 90, "ID " & Filtro1ID)

                ResultadoGravacao = ResultadoGravacaoFiltro1.OK

            End If

            Return ResultadoGravacao

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Deletes one row, refusing when any pessoas row still references it through filtro1_id. It
    ''' logs only when a row was actually removed.
    ''' </summary>
    Public Function ExcluirFiltro1(ByVal Filtro1ID As Integer) As ResultadoExclusaoFiltro1
        Dim RowsAffected As Integer
        Dim xDB As IDBConnection

        ' A user ID of 0 is rejected before the restriction check and any database access. The
        ' insert and update paths make this check later, inside Checa_Dados.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoFiltro1.UsuarioNaoEncontrado
        End If

        Try
            Dim RESTRICOES As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)

            If RESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro1, RestricoesCadastros.TiposAcao.Excluir) Then Return ResultadoExclusaoFiltro1.OK

            xDB = Cria_Database(minhaSESSAO)

            ' This reference check runs before the delete. A referenced ID returns
            ' RegistrosEmPessoas and leaves the row in place.
            If xDB.TemRegistros("select id from pessoas where filtro1_id = " & Filtro1ID) Then
                Return ResultadoExclusaoFiltro1.RegistrosEmPessoas
            End If

            xDB.Inicia_Delete("filtro1")
            xDB.Insere_Where("id", Filtro1ID, TiposCampos.Inteiro)
            ' Atualiza's return value is read as the affected-row count. A count of 0 means the ID
            ' did not exist, so no log entry is written.
            RowsAffected = xDB.Atualiza()

            If RowsAffected = 0 Then
                Return ResultadoExclusaoFiltro1.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 91, "ID " & Filtro1ID)

            Return ResultadoExclusaoFiltro1.OK

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Fills DadosFiltro1 from the row whose description matches exactly. Returns False when the
    ''' text is rejected by AntiSQLIn or no row matches; in those cases DadosFiltro1 is left
    ''' untouched.
    ''' </summary>
    Public Function LocalizarFiltro1(ByVal Descricao As String,
                                     ByRef DadosFiltro1 As stuFILTRO1) As Boolean
        Try
            Dim xDB As IDBConnection
            Dim TabelaFiltro1 As System.Data.DataTable

            xDB = Cria_Database(minhaSESSAO)

            ' Unlike the write methods, the description is not trimmed here. " Azul" will not
            ' match a row stored as "Azul".
            If xDB.AntiSQLIn(Descricao) Then Return False

            TabelaFiltro1 = xDB.RetornaTabela("SELECT * FROM filtro1 WHERE descricao = '" & Descricao & "'")

            ' The table is disposed only on the found branch.
            If TabelaFiltro1.Rows.Count <> 0 Then
                LoadData(TabelaFiltro1, DadosFiltro1)
                LocalizarFiltro1 = True
                TabelaFiltro1.Dispose()
            Else
                LocalizarFiltro1 = False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the ID of the row with this exact description, or 0 when the description is rejected
    ''' or not found. IncluirFiltro1 uses it to obtain the new row's ID for the log.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer
        Dim xDB As IDBConnection
        Dim TabelaFiltro1 As System.Data.DataTable

        Try
            RetornaID = 0

            xDB = Cria_Database(minhaSESSAO)

            ' The early Return 0 exits before any table exists, so only the query path reaches
            ' Dispose.
            If xDB.AntiSQLIn(Descricao) Then Return 0

            TabelaFiltro1 = xDB.RetornaTabela("SELECT ID FROM filtro1 WHERE descricao = '" & Descricao & "'")

            If TabelaFiltro1.Rows.Count <> 0 Then
                RetornaID = TabelaFiltro1.Rows(0)(0)
            End If

            TabelaFiltro1.Dispose()

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the description of row Filtro1ID, or "" when no row has that ID.
    ''' </summary>
    Public Function RetornaDescricao(ByVal Filtro1ID As Integer) As String
        Try
            Dim xDB As IDBConnection
            Dim TabelaFiltro1 As System.Data.DataTable
            RetornaDescricao = ""

            xDB = Cria_Database(minhaSESSAO)

            TabelaFiltro1 = xDB.RetornaTabela("SELECT Descricao FROM filtro1 WHERE id = " & Filtro1ID)

            If TabelaFiltro1.Rows.Count <> 0 Then
                RetornaDescricao = TabelaFiltro1.Rows(0)(0)
            End If

            TabelaFiltro1.Dispose()

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Overload of the lookup by primary key. No text check is needed because the ID is an Integer.
    ''' Returns False and leaves DadosFiltro1 unchanged when the ID is absent.
    ''' </summary>
    Public Function LocalizarFiltro1(ByVal Filtro1ID As Integer,
                                     ByRef DadosFiltro1 As stuFILTRO1) As Boolean
        Try
            Dim xDB As IDBConnection
            Dim TabelaFiltro1 As System.Data.DataTable

            xDB = Cria_Database(minhaSESSAO)

            TabelaFiltro1 = xDB.RetornaTabela("SELECT * FROM filtro1 WHERE ID = " & Filtro1ID)

            If TabelaFiltro1.Rows.Count <> 0 Then
                LoadData(TabelaFiltro1, DadosFiltro1)
                LocalizarFiltro1 = True
                TabelaFiltro1.Dispose()
            Else
                LocalizarFiltro1 = False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Copies the first row of xDT into Data. Callers reach it only after confirming Rows.Count is
    ''' not zero; an empty table would fail on Rows(0).
    ''' </summary>
    Private Sub LoadData(ByRef xDT As System.Data.DataTable, ByRef Data As stuFILTRO1)

        With xDT

            Data.ID = .Rows(0)("id")
            Data.Descricao = .Rows(0)("descricao")

            ' NULL process columns become 0, matching the convention used when the row was
            ' written.
            If .Rows(0)("processo_id_liberado") Is System.DBNull.Value Then
                Data.ProcessoLiberadoID = 0
            Else
                Data.ProcessoLiberadoID = .Rows(0)("processo_id_liberado")
            End If

            If .Rows(0)("processo_id_negado") Is System.DBNull.Value Then
                Data.ProcessoNegadoID = 0
            Else
                Data.ProcessoNegadoID = .Rows(0)("processo_id_negado")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Shared validation for insert and update. It trims the description in place, then returns the
    ''' first failure in this order: empty, rejected by AntiSQLIn, user ID 0.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosFiltro1 As stuFILTRO1, ByRef xDB As IDBConnection) As ResultadoGravacaoFiltro1

        ' Null or empty text is left as is, and only real text is trimmed. Null, "" and "   " all
        ' end up reporting DescricaoVazia, because "   " trims to "".
        If Not String.IsNullOrEmpty(DadosFiltro1.Descricao) Then
            DadosFiltro1.Descricao = DadosFiltro1.Descricao.Trim
        End If
        If String.IsNullOrEmpty(DadosFiltro1.Descricao) Then
            Return ResultadoGravacaoFiltro1.DescricaoVazia
        Else
            If xDB.AntiSQLIn(DadosFiltro1.Descricao) Then Return ResultadoGravacaoFiltro1.DescricaoCaracsInvalidos
        End If

        ' The user check comes after the description checks. An empty description from user 0
        ' therefore reports DescricaoVazia, not UsuarioNaoEncontrado.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoFiltro1.UsuarioNaoEncontrado

        Return ResultadoGravacaoFiltro1.OK

    End Function

End Class

''' <summary>
''' Same operations as Filtro1, applied to the filtro2 table. Deletes are blocked by
''' pessoas.filtro2_id, the restriction checks use TiposTelasCadastro.Filtro2, and log codes 92, 93
''' and 94 are used.
''' </summary>
Public Class Filtro2
    Public Enum ResultadoExclusaoFiltro2 As Byte
        OK
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoGravacaoFiltro2 As Byte
        OK
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Structure stuFILTRO2
        Public ID As Integer
        Public Descricao As String

        Public ProcessoLiberadoID As Integer
        Public ProcessoNegadoID As Integer
    End Structure

    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Restriction check, Checa_Dados (which trims the local copy), duplicate check, insert, then
    ''' log. This is the same order as IncluirFiltro1, and any failure returns before the insert.
    ''' </summary>
    Public Function IncluirFiltro2(ByVal DadosFiltro2 As stuFILTRO2) As ResultadoGravacaoFiltro2
        Try
            Dim ResultadoGravacao As ResultadoGravacaoFiltro2
            Dim RESTRICOES As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)
            Dim xDB As IDBConnection

            If RESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro2, RestricoesCadastros.TiposAcao.Incluir) Then Return ResultadoGravacaoFiltro2.OK

            xDB = Cria_Database(minhaSESSAO)

            ResultadoGravacao = Checa_Dados(DadosFiltro2, xDB)
            If ResultadoGravacao <> ResultadoGravacaoFiltro2.OK Then
                Return ResultadoGravacao
            End If

            ' Exact match on the trimmed description. Keeping descriptions unique lets RetornaID
            ' below locate the single new row.
            If xDB.TemRegistros("SELECT ID FROM filtro2 WHERE descricao = '" & DadosFiltro2.Descricao & "'") Then
                Return ResultadoGravacaoFiltro2.DescricaoJaExistente
            Else
                xDB.Inicia_Insert("filtro2")
                xDB.Insere_Campo("descricao", DadosFiltro2.Descricao, TiposCampos.Texto)

                If DadosFiltro2.ProcessoLiberadoID > 0 Then
                    xDB.Insere_Campo("processo_id_liberado", DadosFiltro2.ProcessoLiberadoID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
                End If

                If DadosFiltro2.ProcessoNegadoID > 0 Then
                    xDB.Insere_Campo("processo_id_negado", DadosFiltro2.ProcessoNegadoID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
                End If

                xDB.Atualiza()

                ResultadoGravacao = ResultadoGravacaoFiltro2.OK

                ' The logged ID comes from a lookup by description after the insert, and reads "ID
                ' 0" if nothing is found.
                GeraLog(minhaSESSAO, 92, "ID " & RetornaID(DadosFiltro2.Descricao))

                Return ResultadoGravacao
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Update flow: validate, confirm that Filtro2ID exists, reject a description used by another
    ''' row, then rewrite all three columns.
    ''' </summary>
    Public Function AlterarFiltro2(ByVal Filtro2ID As Integer,
                                   ByVal DadosFiltro2 As stuFILTRO2) As ResultadoGravacaoFiltro2
        Try
            Dim ResultadoGravacao As ResultadoGravacaoFiltro2
            Dim RESTRICOES As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)
            Dim xDB As IDBConnection

            If RESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro2, RestricoesCadastros.TiposAcao.Alterar) Then Return ResultadoGravacaoFiltro2.OK

            xDB = Cria_Database(minhaSESSAO)

            ResultadoGravacao = Checa_Dados(DadosFiltro2, xDB)

            If ResultadoGravacao <> ResultadoGravacaoFiltro2.OK Then Return ResultadoGravacao

            If Not xDB.TemRegistros("SELECT ID FROM filtro2 WHERE ID = " & Filtro2ID) Then ResultadoGravacao = ResultadoGravacaoFiltro2.RegistroNaoEncontrado

            If ResultadoGravacao = ResultadoGravacaoFiltro2.OK Then
                ' Excluding Filtro2ID lets a row keep its current description unchanged.
                If xDB.TemRegistros("SELECT ID FROM filtro2 WHERE ID <> " & Filtro2ID & " AND descricao = '" & DadosFiltro2.Descricao & "'") Then ResultadoGravacao = ResultadoGravacaoFiltro2.DescricaoJaExistente
            End If

            If ResultadoGravacao = ResultadoGravacaoFiltro2.OK Then

                xDB.Inicia_Update("filtro2")
                xDB.Insere_Campo("descricao", DadosFiltro2.Descricao, TiposCampos.Texto)

                If DadosFiltro2.ProcessoLiberadoID > 0 Then
                    xDB.Insere_Campo("processo_id_liberado", DadosFiltro2.ProcessoLiberadoID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
                End If

                If DadosFiltro2.ProcessoNegadoID > 0 Then
                    xDB.Insere_Campo("processo_id_negado", DadosFiltro2.ProcessoNegadoID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
                End If


                xDB.Insere_Where("id", Filtro2ID, TiposCampos.Inteiro)
                xDB.Atualiza()

                GeraLog(minhaSESSAO, 93, "ID " & Filtro2ID)

                ResultadoGravacao = ResultadoGravacaoFiltro2.OK

            End If

            Return ResultadoGravacao

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Delete flow: user-zero check, restriction check, pessoas reference check, then delete. The
    ''' log entry is written only when the affected-row count is not zero.
    ''' </summary>
    Public Function ExcluirFiltro2(ByVal Filtro2ID As Integer) As ResultadoExclusaoFiltro2
        Dim RowsAffected As Integer
        Dim xDB As IDBConnection

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoFiltro2.UsuarioNaoEncontrado
        End If

        Try
            Dim RESTRICOES As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)

            If RESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro2, RestricoesCadastros.TiposAcao.Excluir) Then Return ResultadoExclusaoFiltro2.OK

            xDB = Cria_Database(minhaSESSAO)

            ' Any pessoas row with this filtro2_id blocks the delete and returns
            ' RegistrosEmPessoas.
            If xDB.TemRegistros("select id from pessoas where filtro2_id = " & Filtro2ID) Then
                Return ResultadoExclusaoFiltro2.RegistrosEmPessoas
            End If

            xDB.Inicia_Delete("filtro2")
            xDB.Insere_Where("id", Filtro2ID, TiposCampos.Inteiro)
            ' A returned count of 0 means no row had this ID, reported as RegistroNaoEncontrado.
            RowsAffected = xDB.Atualiza()

            If RowsAffected = 0 Then
                Return ResultadoExclusaoFiltro2.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 94, "ID " & Filtro2ID)

            Return ResultadoExclusaoFiltro2.OK

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Lookup by exact, untrimmed description. It returns False for rejected text or no match,
    ''' leaving DadosFiltro2 untouched.
    ''' </summary>
    Public Function LocalizarFiltro2(ByVal Descricao As String,
                                     ByRef DadosFiltro2 As stuFILTRO2) As Boolean
        Try
            Dim xDB As IDBConnection
            Dim TabelaFiltro2 As System.Data.DataTable

            xDB = Cria_Database(minhaSESSAO)

            If xDB.AntiSQLIn(Descricao) Then Return False

            TabelaFiltro2 = xDB.RetornaTabela("SELECT * FROM filtro2 WHERE descricao = '" & Descricao & "'")

            If TabelaFiltro2.Rows.Count <> 0 Then
                LoadData(TabelaFiltro2, DadosFiltro2)
                LocalizarFiltro2 = True
                TabelaFiltro2.Dispose()
            Else
                LocalizarFiltro2 = False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the ID for an exact description, or 0 when the text is rejected or no row matches.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer
        Dim xDB As IDBConnection
        Dim TabelaFiltro2 As System.Data.DataTable

        Try
            RetornaID = 0
            xDB = Cria_Database(minhaSESSAO)

            If xDB.AntiSQLIn(Descricao) Then Return 0

            TabelaFiltro2 = xDB.RetornaTabela("SELECT ID FROM filtro2 WHERE descricao = '" & Descricao & "'")

            If TabelaFiltro2.Rows.Count <> 0 Then
                RetornaID = TabelaFiltro2.Rows(0)(0)
            End If

            TabelaFiltro2.Dispose()

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the description for Filtro2ID, or "" when the ID is absent.
    ''' </summary>
    Public Function RetornaDescricao(ByVal Filtro2ID As Integer) As String
        Try
            Dim xDB As IDBConnection
            Dim TabelaFiltro2 As System.Data.DataTable
            RetornaDescricao = ""

            xDB = Cria_Database(minhaSESSAO)

            TabelaFiltro2 = xDB.RetornaTabela("SELECT Descricao FROM filtro2 WHERE id = " & Filtro2ID)

            If TabelaFiltro2.Rows.Count <> 0 Then
                RetornaDescricao = TabelaFiltro2.Rows(0)(0)
            End If

            TabelaFiltro2.Dispose()

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Lookup by primary key. It returns False and leaves DadosFiltro2 unchanged when no row has
    ''' this ID.
    ''' </summary>
    Public Function LocalizarFiltro2(ByVal Filtro2ID As Integer,
                                     ByRef DadosFiltro2 As stuFILTRO2) As Boolean
        Try
            Dim xDB As IDBConnection
            Dim TabelaFiltro2 As System.Data.DataTable

            xDB = Cria_Database(minhaSESSAO)

            TabelaFiltro2 = xDB.RetornaTabela("SELECT * FROM filtro2 WHERE ID = " & Filtro2ID)

            If TabelaFiltro2.Rows.Count <> 0 Then
                LoadData(TabelaFiltro2, DadosFiltro2)
                LocalizarFiltro2 = True
                TabelaFiltro2.Dispose()
            Else
                LocalizarFiltro2 = False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads only the first row, and maps NULL process columns to 0. Callers must ensure the table
    ''' is not empty.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As System.Data.DataTable, ByRef Data As stuFILTRO2)

        With xDT

            Data.ID = .Rows(0)("id")
            Data.Descricao = .Rows(0)("descricao")

            If .Rows(0)("processo_id_liberado") Is System.DBNull.Value Then
                Data.ProcessoLiberadoID = 0
            Else
                Data.ProcessoLiberadoID = .Rows(0)("processo_id_liberado")
            End If

            If .Rows(0)("processo_id_negado") Is System.DBNull.Value Then
                Data.ProcessoNegadoID = 0
            Else
                Data.ProcessoNegadoID = .Rows(0)("processo_id_negado")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Trims the description in place, then checks in order for empty text, AntiSQLIn rejection and
    ''' user ID 0. The first failure found is returned.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosFiltro2 As stuFILTRO2, ByRef xDB As IDBConnection) As ResultadoGravacaoFiltro2

        If Not String.IsNullOrEmpty(DadosFiltro2.Descricao) Then
            DadosFiltro2.Descricao = DadosFiltro2.Descricao.Trim
        End If
        If String.IsNullOrEmpty(DadosFiltro2.Descricao) Then
            Return ResultadoGravacaoFiltro2.DescricaoVazia
        Else
            If xDB.AntiSQLIn(DadosFiltro2.Descricao) Then Return ResultadoGravacaoFiltro2.DescricaoCaracsInvalidos
        End If

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoFiltro2.UsuarioNaoEncontrado

        Return ResultadoGravacaoFiltro2.OK

    End Function

End Class
