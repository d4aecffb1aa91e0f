''' <summary>
''' Manages the groups of extra releases kept in table liberacoes_extras_grupo, letting callers
''' create, rename, delete and look them up by description or ID. Each public method opens its own
''' connection through modPUBLICO.Cria_Database, so the session passed to the constructor is the
''' only state the methods share. Writes first consult RestricoesCadastros for the current user and
''' action. They then pass the data through Checa_Dados, check that the description is unique, and
''' only then insert, update or delete. Lookups fill a stuLIBEXTRAGRUPO from the first returned row
''' through LoadData, write outcomes come back as the nested enums, and database exceptions are
''' rethrown unchanged.
''' </summary>
Public Class LiberacoesExtrasGrupo
    ''' <summary>
    ''' Session given to the constructor; it supplies the current user ID and is handed to every
    ''' connection and restriction object the methods create.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function IncluirGrupoLibExtra(ByVal DadosGrupoLibExtra As stuLIBEXTRAGRUPO) As ResultadoGravacaoGrupoLibExtra
        Try
            ' se o usuário não tiver a restrição 
            Dim objRestricoes As New RestricoesCadastros(minhaSESSAO)
            ' When the restriction check returns True, the method returns OK at once without
            ' validating or inserting, so the result alone cannot tell this case apart from a real
            ' insert.
            If objRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, RestricoesCadastros.TiposAcao.Incluir) = True Then Return ResultadoGravacaoGrupoLibExtra.OK


            Dim xDb As DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' Checa_Dados trims Descricao in place on this local copy, so the duplicate query and
            ' the insert use the trimmed text; for example "  Vendas " is checked and stored as
            ' "Vendas".
            Dim ResultadoCheckDados As ResultadoGravacaoGrupoLibExtra = Checa_Dados(DadosGrupoLibExtra, xDb)
            If ResultadoCheckDados <> ResultadoGravacaoGrupoLibExtra.OK Then Return ResultadoCheckDados

            ' Uniqueness is an exact match on the whole description, tested before anything is
            ' written.
            If xDb.TemRegistros("SELECT ID FROM liberacoes_extras_grupo WHERE descricao = '" & DadosGrupoLibExtra.Descricao & "'", 0) = True Then Return ResultadoGravacaoGrupoLibExtra.DescricaoJaExistente

            xDb.Inicia_Insert("liberacoes_extras_grupo")
            xDb.Insere_Campo("descricao", DadosGrupoLibExtra.Descricao, DBA.TiposCampos.Texto)
            xDb.Atualiza()

            Return ResultadoGravacaoGrupoLibExtra.OK


        Catch ex As Exception
            Throw
        End Try

    End Function


    Public Function AlterarGrupoLibExtra(ByVal GrupoLibExtraID As Integer, ByVal DadosGrupoLibExtra As stuLIBEXTRAGRUPO) As ResultadoGravacaoGrupoLibExtra
        Try
            ' se o usuário não tiver a restrição 
            Dim objRestricoes As New RestricoesCadastros(minhaSESSAO)
            If objRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, RestricoesCadastros.TiposAcao.Alterar) = True Then Return ResultadoGravacaoGrupoLibExtra.OK

            Dim xDb As DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim ResultadoCheckDados As ResultadoGravacaoGrupoLibExtra = Checa_Dados(DadosGrupoLibExtra, xDb)
            If ResultadoCheckDados <> ResultadoGravacaoGrupoLibExtra.OK Then Return ResultadoCheckDados

            ' The target ID is checked before the duplicate test, so a missing ID yields
            ' RegistroNaoEncontrado even when the new description also clashes with another group.
            If xDb.TemRegistros("SELECT ID FROM liberacoes_extras_grupo WHERE ID = " & GrupoLibExtraID, 0) = False Then Return ResultadoGravacaoGrupoLibExtra.RegistroNaoEncontrado

            If ResultadoCheckDados = ResultadoGravacaoGrupoLibExtra.OK Then
                ' Rows with the same ID are excluded, so saving a group under its current
                ' description is not reported as a duplicate.
                If xDb.TemRegistros("SELECT ID FROM liberacoes_extras_grupo WHERE ID <> " & GrupoLibExtraID & " AND descricao = '" & DadosGrupoLibExtra.Descricao & "'", 0) = True Then ResultadoCheckDados = ResultadoGravacaoGrupoLibExtra.DescricaoJaExistente
            End If


            If ResultadoCheckDados = ResultadoGravacaoGrupoLibExtra.OK Then
                xDb.Inicia_Update("liberacoes_extras_grupo")
                xDb.Insere_Campo("descricao", DadosGrupoLibExtra.Descricao, DBA.TiposCampos.Texto)
                xDb.Insere_Where("id", GrupoLibExtraID, DBA.TiposCampos.Inteiro, "=")
                xDb.Atualiza()

                Return ResultadoGravacaoGrupoLibExtra.OK
            End If

            Return ResultadoCheckDados

        Catch ex As Exception
            Throw
        End Try

    End Function


    Public Function ExcluirGrupoLibExtra(ByVal GrupoLibExtraID As Integer) As ResultadoExclusaoGrupoLibExtra
        Dim NumRecsAtualizados As Integer
        Try
            ' se o usuário não tiver a restrição 
            Dim objRestricoes As New RestricoesCadastros(minhaSESSAO)
            If objRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.LiberacoesExtras, RestricoesCadastros.TiposAcao.Excluir) = True Then Return ResultadoExclusaoGrupoLibExtra.OK

            Dim xDb As DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' A user ID of 0 stops the deletion before either delete statement runs.
            If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoGrupoLibExtra.UsuarioNaoEncontrado

            ' Rows in liberacoes_extras that point to the group are deleted first, before the
            ' group row itself; this step runs even when no group with this ID exists.
            xDb.Inicia_Delete("liberacoes_extras")
            xDb.Insere_Where("grupo_extra_id", GrupoLibExtraID, DBA.TiposCampos.Inteiro, "=")
            xDb.Atualiza()

            xDb.Inicia_Delete("liberacoes_extras_grupo")
            xDb.Insere_Where("id", GrupoLibExtraID, DBA.TiposCampos.Inteiro, "=")
            ' Only the count from the group delete is kept, so a result of 0 reports
            ' RegistroNaoEncontrado even though the child delete above has already run.
            NumRecsAtualizados = xDb.Atualiza()

            If NumRecsAtualizados = 0 Then Return ResultadoExclusaoGrupoLibExtra.RegistroNaoEncontrado
            Return ResultadoExclusaoGrupoLibExtra.OK
        Catch ex As Exception
            Throw
        End Try

    End Function


    Public Function LocalizarGrupoLibExtra(ByVal Descricao As String, ByRef DadosGrupoLibExtra As stuLIBEXTRAGRUPO) As Boolean
        Try
            Dim xDT As DataTable
            Dim xDb As DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' A description flagged by AntiSQLIn gives the same False as a missing group, and
            ' DadosGrupoLibExtra is left as the caller passed it.
            If xDb.AntiSQLIn(Descricao) = True Then Return False

            xDT = xDb.RetornaTabela("SELECT * FROM liberacoes_extras_grupo WHERE descricao = '" & Descricao & "'", 0)

            If xDT.Rows.Count = 0 Then
                Return False
            Else

                ' If several rows share the description, only the first one is loaded.
                LoadData(xDT, DadosGrupoLibExtra)
                xDT.Dispose()
                Return True
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function


    Public Function RetornaID(ByVal Descricao As String) As Integer
        Try
            Dim Retorno As Integer = 0
            Dim xDT As DataTable
            Dim xDb As DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' The value 0 means either "not found" or "description rejected"; callers cannot
            ' distinguish the two.
            If xDb.AntiSQLIn(Descricao) = True Then Return 0

            xDT = xDb.RetornaTabela("SELECT ID FROM liberacoes_extras_grupo WHERE descricao = '" & Descricao & "'", 0)

            If xDT.Rows.Count > 0 Then
                Retorno = CInt(xDT.Rows(0).Item(0))
            End If

            xDT.Dispose()

            Return Retorno

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns an empty string when no row has this ID.
    ''' </summary>
    Public Function RetornaDescricao(ByVal GrupoLibExtraID As Integer) As String
        Try
            Dim Retorno As String = ""
            Dim xDT As DataTable
            Dim xDb As DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            'Retorna os dados da tabela 
            xDT = xDb.RetornaTabela("SELECT Descricao FROM liberacoes_extras_grupo WHERE id = " & GrupoLibExtraID, 0)
            If xDT.Rows.Count > 0 Then
                Retorno = CStr(xDT.Rows(0).Item(0))
            End If
            xDT.Dispose()

            Return Retorno

        Catch ex As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' This overload looks the group up by integer ID; DadosGrupoLibExtra is filled only when the
    ''' method returns True.
    ''' </summary>
    Public Function LocalizarGrupoLibExtra(ByVal GrupoLibExtraID As Integer, ByRef DadosGrupoLibExtra As stuLIBEXTRAGRUPO) As Boolean
        Try
            Dim xDT As DataTable
            Dim xDb As DBA.IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            'Retorna os dados da tabela 
            xDT = xDb.RetornaTabela("SELECT * FROM liberacoes_extras_grupo WHERE ID = " & GrupoLibExtraID, 0)

            If xDT.Rows.Count > 0 Then
                LoadData(xDT, DadosGrupoLibExtra)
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
    ''' Reads the columns id and descricao from row 0, so the table must have at least one row; both
    ''' callers check Rows.Count before calling.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuLIBEXTRAGRUPO)

        With xDT
            Data.ID = CInt(.Rows(0).Item("id"))
            Data.Descricao = CStr(.Rows(0).Item("descricao"))
        End With

    End Sub

    ''' <summary>
    ''' The order of the checks decides which code is returned. "   " trims to empty and gives
    ''' DescricaoVazia before AntiSQLIn runs, and the user check comes last, so an invalid
    ''' description is reported even when no user is set.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosGrupoLibExtra As stuLIBEXTRAGRUPO, ByRef xDB As DBA.IDBConnection) As ResultadoGravacaoGrupoLibExtra

        If String.IsNullOrEmpty(DadosGrupoLibExtra.Descricao) = False Then DadosGrupoLibExtra.Descricao = DadosGrupoLibExtra.Descricao.Trim()
        If String.IsNullOrEmpty(DadosGrupoLibExtra.Descricao) = True Then Return ResultadoGravacaoGrupoLibExtra.DescricaoVazia

        If xDB.AntiSQLIn(DadosGrupoLibExtra.Descricao) = True Then Return ResultadoGravacaoGrupoLibExtra.DescricaoCaracsInvalidos

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoGrupoLibExtra.UsuarioNaoEncontrado

        Return ResultadoGravacaoGrupoLibExtra.OK

    End Function


    ''' <summary>
    ''' The enum is stored as a Byte with fixed values, so callers may store or compare the numbers
    ''' directly.
    ''' </summary>
    Public Enum ResultadoGravacaoGrupoLibExtra As Byte
        OK = 0
        DescricaoVazia = 1
        DescricaoJaExistente = 2
        DescricaoCaracsInvalidos = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum


    ''' <summary>
    ''' Deletion has its own result set; description errors cannot occur here.
    ''' </summary>
    Public Enum ResultadoExclusaoGrupoLibExtra As Byte
        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2
    End Enum

    ''' <summary>
    ''' ID is set only by LoadData. IncluirGrupoLibExtra ignores it, and AlterarGrupoLibExtra takes
    ''' the ID as a separate argument.
    ''' </summary>
    Public Structure stuLIBEXTRAGRUPO
        Dim ID As Integer
        Dim Descricao As String
    End Structure

End Class
