Imports Galnelia.DBA

''' <summary>
''' Stores rows of the filtro3 table. Each row holds a description that must be unique, plus two
''' optional process IDs. Inserts, updates and deletes are checked against the session's user and
''' its registration restrictions.
''' </summary>
Public Class Filtro3

    ''' <summary>
    ''' This session supplies the user ID read by Checa_Dados and the restriction checks. It is also
    ''' passed to Cria_Database, so every method opens its connection from it.
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' IncluirFiltro3 and AlterarFiltro3 return these values. OK is also returned when a
    ''' restriction blocks the call and nothing is written.
    ''' </summary>
    Public Enum ResultadoGravacaoFiltro3 As Byte
        OK
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' RegistrosEmPessoas means at least one pessoas row still refers to the filter through
    ''' filtro3_id, so the delete was refused.
    ''' </summary>
    Public Enum ResultadoExclusaoFiltro3 As Byte
        OK
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' ProcessoLiberadoID and ProcessoNegadoID use 0 to mean no process. The save methods send
    ''' Nothing for any value of 0 or below, and LoadData turns a DBNull column back into 0.
    ''' </summary>
    Public Structure stuFILTRO3
        Dim ID As Integer
        Dim Descricao As String
        Dim ProcessoLiberadoID As Integer
        Dim ProcessoNegadoID As Integer
    End Structure

    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function IncluirFiltro3(ByVal DadosFiltro3 As stuFILTRO3) As ResultadoGravacaoFiltro3
        Try
            'Teste de Restrições
            Dim xRestricao As New RestricoesCadastros(minhaSESSAO)
            ' When the restriction check returns True, nothing is inserted and OK is returned
            ' anyway. A blocked insert therefore looks like a successful one to the caller.
            If xRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro3, RestricoesCadastros.TiposAcao.Incluir) = True Then
                Return ResultadoGravacaoFiltro3.OK
            End If
            '----------
            Dim DBX As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' Checa_Dados takes the structure ByRef, so its trimmed description replaces this
            ' local copy. The trimmed text is what the duplicate query and the insert below use.
            ' For example, "  Norte " is checked and saved as "Norte".
            Dim xRESULT As ResultadoGravacaoFiltro3 = Checa_Dados(DadosFiltro3, DBX)
            If xRESULT <> ResultadoGravacaoFiltro3.OK Then
                Return xRESULT
            End If
            ' Descriptions must be unique within filtro3. By this point the description has passed
            ' AntiSQLIn in Checa_Dados, and it is placed inside a quoted SQL literal.
            If DBX.TemRegistros("SELECT ID FROM filtro3 WHERE descricao = '" & DadosFiltro3.Descricao & "'") = True Then
                xRESULT = ResultadoGravacaoFiltro3.DescricaoJaExistente
            Else
                Call DBX.Inicia_Insert("filtro3")
                DBX.Insere_Campo("descricao", DadosFiltro3.Descricao, TiposCampos.Texto)
                ' Only a positive ID is stored as given. A value of 0 or -3 is sent as Nothing,
                ' and reading the record back through LoadData yields 0.
                If DadosFiltro3.ProcessoLiberadoID > 0 Then
                    DBX.Insere_Campo("processo_id_liberado", DadosFiltro3.ProcessoLiberadoID, TiposCampos.Inteiro)
                Else
                    DBX.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
                End If
                If DadosFiltro3.ProcessoNegadoID > 0 Then
                    DBX.Insere_Campo("processo_id_negado", DadosFiltro3.ProcessoNegadoID, TiposCampos.Inteiro)
                Else
                    DBX.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
                End If
                Call DBX.Atualiza()
                xRESULT = ResultadoGravacaoFiltro3.OK
                ' The insert does not return the new ID, so RetornaID finds it again by
                ' description. The duplicate check above leaves exactly one row with that
                ' description.
                GeraLog(minhaSESSAO, 95, "ID " & RetornaID(DadosFiltro3.Descricao))
            End If
            Return xRESULT
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function AlterarFiltro3(ByVal Filtro3ID As Integer, ByVal DadosFiltro3 As stuFILTRO3) As ResultadoGravacaoFiltro3
        Try
            'Teste de Restrições
            Dim xRestricao As New RestricoesCadastros(minhaSESSAO)
            If xRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro3, RestricoesCadastros.TiposAcao.Alterar) = True Then
                Return ResultadoGravacaoFiltro3.OK
            End If
            '----------
            Dim DBX As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim xRESULT As ResultadoGravacaoFiltro3 = Checa_Dados(DadosFiltro3, DBX)
            If xRESULT <> ResultadoGravacaoFiltro3.OK Then
                Return xRESULT
            End If
            ' Existence is tested before duplicates. A missing ID therefore reports
            ' RegistroNaoEncontrado even when its description would also clash.
            If DBX.TemRegistros("SELECT ID FROM filtro3 WHERE ID = " & Filtro3ID) = False Then
                xRESULT = ResultadoGravacaoFiltro3.RegistroNaoEncontrado
            End If
            If xRESULT = ResultadoGravacaoFiltro3.OK Then
                ' The record's own ID is excluded from this check. Saving a filter with its
                ' current description therefore does not count as a duplicate.
                If DBX.TemRegistros("SELECT ID FROM filtro3 WHERE ID <> " & Filtro3ID & " AND descricao = '" & DadosFiltro3.Descricao & "'") = True Then
                    xRESULT = ResultadoGravacaoFiltro3.DescricaoJaExistente
                End If
            End If
            If xRESULT = ResultadoGravacaoFiltro3.OK Then
                Call DBX.Inicia_Update("filtro3")
                DBX.Insere_Campo("descricao", DadosFiltro3.Descricao, TiposCampos.Texto)
                ' Both process columns are written on every update. Passing 0 for a field clears
                ' any process stored there before.
                If DadosFiltro3.ProcessoLiberadoID > 0 Then
                    DBX.Insere_Campo("processo_id_liberado", DadosFiltro3.ProcessoLiberadoID, TiposCampos.Inteiro)
                Else
                    DBX.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
                End If
                If DadosFiltro3.ProcessoNegadoID > 0 Then
                    DBX.Insere_Campo("processo_id_negado", DadosFiltro3.ProcessoNegadoID, TiposCampos.Inteiro)
                Else
                    DBX.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
                End If
                ' The WHERE on id limits the update to this one record. Its existence was
                ' confirmed above.
                DBX.Insere_Where("id", Filtro3ID, TiposCampos.Inteiro, "=")
                Call DBX.Atualiza()
                GeraLog(minhaSESSAO, 96, "ID " & Filtro3ID)
                xRESULT = ResultadoGravacaoFiltro3.OK
            End If
            Return xRESULT
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function ExcluirFiltro3(ByVal Filtro3ID As Integer) As ResultadoExclusaoFiltro3
        ' Here the user check runs first, before the restriction check and outside the Try block.
        ' With user ID 0, UsuarioNaoEncontrado is returned without touching the database.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoFiltro3.UsuarioNaoEncontrado
        Else
            Try
                'Teste de Restrições
                Dim xRestricao As New RestricoesCadastros(minhaSESSAO)
                ' A blocked delete returns OK and removes nothing, the same as blocked saves.
                If xRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro3, RestricoesCadastros.TiposAcao.Excluir) = True Then
                    Return ResultadoExclusaoFiltro3.OK
                End If
                '----------
                Dim DBX As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
                ' A single pessoas row that refers to this filter is enough to refuse the delete.
                ' The check runs before the DELETE is built, so nothing is removed in that case.
                If DBX.TemRegistros("select id from pessoas where filtro3_id = " & Filtro3ID) = True Then
                    Return ResultadoExclusaoFiltro3.RegistrosEmPessoas
                End If
                Call DBX.Inicia_Delete("filtro3")
                DBX.Insere_Where("id", Filtro3ID, TiposCampos.Inteiro, "=")
                ' Atualiza returns the number of affected rows. A result of 0 means no filtro3 row
                ' had this ID, and then no log entry is written.
                Dim xReg As Integer = DBX.Atualiza
                If xReg = 0 Then
                    Return ResultadoExclusaoFiltro3.RegistroNaoEncontrado
                Else
                    GeraLog(minhaSESSAO, 97, "ID " & Filtro3ID)
                    Return ResultadoExclusaoFiltro3.OK
                End If
            Catch ex As Exception
                Throw
            End Try
        End If
    End Function

    Public Function LocalizarFiltro3(ByVal Descricao As String, ByRef DadosFiltro3 As stuFILTRO3) As Boolean
        Try
            Dim xDT As DataTable
            Dim BANCODEDADOS As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' A description that AntiSQLIn rejects makes the method return False without running
            ' any query. When no row is found, DadosFiltro3 keeps the values it already had.
            If BANCODEDADOS.AntiSQLIn(Descricao) = True Then
                Return False
            End If
            ' Only the first row is loaded. Because the save methods keep descriptions unique, at
            ' most one row is expected here.
            xDT = BANCODEDADOS.RetornaTabela("SELECT * FROM filtro3 WHERE descricao = '" & Descricao & "'")
            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosFiltro3)
                LocalizarFiltro3 = True
                xDT.Dispose()
            Else
                LocalizarFiltro3 = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function RetornaID(ByVal Descricao As String) As Integer
        Try
            Dim xDT As DataTable
            Dim BANCODEDADOS As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' 0 is returned both when AntiSQLIn rejects the description and when no row matches.
            ' Callers cannot tell these two cases apart.
            RetornaID = 0
            If BANCODEDADOS.AntiSQLIn(Descricao) = True Then
                Return 0
            End If
            xDT = BANCODEDADOS.RetornaTabela("SELECT ID FROM filtro3 WHERE descricao = '" & Descricao & "'")
            If xDT.Rows.Count <> 0 Then
                ' The Object cell is converted implicitly to Integer when it is assigned to the
                ' function result.
                RetornaID = xDT.Rows(0)(0)
            End If
            xDT.Dispose()
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function RetornaDescricao(ByVal Filtro3ID As Integer) As String
        Try
            ' This empty string is what the caller gets when the ID does not exist.
            Dim DespesaRef As String = ""
            Dim BANCODEDADOS As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim xDT As DataTable = BANCODEDADOS.RetornaTabela("SELECT Descricao FROM filtro3 WHERE id = " & Filtro3ID)
            If xDT.Rows.Count <> 0 Then
                DespesaRef = xDT.Rows(0)(0)
            End If
            xDT.Dispose()
            Return DespesaRef
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function LocalizarFiltro3(ByVal Filtro3ID As Integer, ByRef DadosFiltro3 As stuFILTRO3) As Boolean
        Try
            Dim xDT As DataTable
            Dim BANCODEDADOS As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' The lookup is by primary key, so the ID needs no AntiSQLIn check. It is an Integer
            ' concatenated into the SQL.
            xDT = BANCODEDADOS.RetornaTabela("SELECT * FROM filtro3 WHERE ID = " & Filtro3ID)
            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosFiltro3)
                LocalizarFiltro3 = True
                xDT.Dispose()
            Else
                LocalizarFiltro3 = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuFILTRO3)
        With xDT
            ' LoadData reads only row 0, so the table passed in must have at least one row. Both
            ' LocalizarFiltro3 overloads check Rows.Count before calling it.
            Data.ID = .Rows(0)("id")
            Data.Descricao = .Rows(0)("descricao")
            ' A null process column becomes 0. This matches the save methods, which turn 0 into
            ' Nothing.
            If .Rows(0)("processo_id_liberado") Is DBNull.Value Then
                Data.ProcessoLiberadoID = 0
            Else
                Data.ProcessoLiberadoID = .Rows(0)("processo_id_liberado")
            End If
            If .Rows(0)("processo_id_negado") Is DBNull.Value Then
                Data.ProcessoNegadoID = 0
            Else
                Data.ProcessoNegadoID = .Rows(0)("processo_id_negado")
            End If
        End With
    End Sub

    Private Function Checa_Dados(ByRef DadosFiltro3 As stuFILTRO3, ByRef xDB As IDBConnection) As ResultadoGravacaoFiltro3
        ' Trim is called only when the text is not empty, because calling Trim on Nothing would
        ' throw. A description of only spaces becomes "" here and is then reported as
        ' DescricaoVazia.
        If String.IsNullOrEmpty(DadosFiltro3.Descricao) = False Then
            DadosFiltro3.Descricao = DadosFiltro3.Descricao.Trim
        End If
        If String.IsNullOrEmpty(DadosFiltro3.Descricao) = True Then
            Return ResultadoGravacaoFiltro3.DescricaoVazia
        End If
        ' The checks run in a fixed order: empty text, then invalid characters, then the user.
        ' Only the first failure is reported. For example, an empty description with user ID 0
        ' returns DescricaoVazia.
        If xDB.AntiSQLIn(DadosFiltro3.Descricao) = True Then
            Return ResultadoGravacaoFiltro3.DescricaoCaracsInvalidos
        End If
        ' A session whose user ID is 0 has no logged-in user, and saving is refused.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoFiltro3.UsuarioNaoEncontrado
        End If
        Return ResultadoGravacaoFiltro3.OK
    End Function

End Class

''' <summary>
''' Filtro4 follows the same rules as Filtro3, step for step, on the filtro4 table. It has its own
''' restriction screen, its own log codes and checks the pessoas.filtro4_id reference. Editing one
''' class does not change the other.
''' </summary>
Public Class Filtro4

    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' These save results have the same meaning as ResultadoGravacaoFiltro3. OK also covers a
    ''' blocked insert or update.
    ''' </summary>
    Public Enum ResultadoGravacaoFiltro4 As Byte
        OK
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoFiltro4 As Byte
        OK
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' 0 in either process field means no process. It is saved as Nothing and read back as 0.
    ''' </summary>
    Public Structure stuFILTRO4
        Dim ID As Integer
        Dim Descricao As String
        Dim ProcessoLiberadoID As Integer
        Dim ProcessoNegadoID As Integer
    End Structure

    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function IncluirFiltro4(ByVal DadosFiltro4 As stuFILTRO4) As ResultadoGravacaoFiltro4
        Try
            'Teste de Restrições
            Dim xRestricao As New RestricoesCadastros(minhaSESSAO)
            ' When the Filtro4 restriction blocks the insert, OK is returned and nothing is
            ' written.
            If xRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro4, RestricoesCadastros.TiposAcao.Incluir) = True Then
                Return ResultadoGravacaoFiltro4.OK
            End If
            '----------
            Dim DBX As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' Because Checa_Dados takes the structure ByRef, the trimmed description replaces the
            ' local copy. The duplicate check and the insert both use the trimmed value.
            Dim xRESULT As ResultadoGravacaoFiltro4 = Checa_Dados(DadosFiltro4, DBX)
            If xRESULT <> ResultadoGravacaoFiltro4.OK Then
                Return xRESULT
            End If
            ' Descriptions are unique within filtro4. The value has already passed AntiSQLIn
            ' before it goes into the quoted literal.
            If DBX.TemRegistros("SELECT ID FROM filtro4 WHERE descricao = '" & DadosFiltro4.Descricao & "'") = True Then
                xRESULT = ResultadoGravacaoFiltro4.DescricaoJaExistente
            Else
                Call DBX.Inicia_Insert("filtro4")
                DBX.Insere_Campo("descricao", DadosFiltro4.Descricao, TiposCampos.Texto)
                ' Any ID of 0 or below is sent as Nothing instead of the number.
                If DadosFiltro4.ProcessoLiberadoID > 0 Then
                    DBX.Insere_Campo("processo_id_liberado", DadosFiltro4.ProcessoLiberadoID, TiposCampos.Inteiro)
                Else
                    DBX.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
                End If
                If DadosFiltro4.ProcessoNegadoID > 0 Then
                    DBX.Insere_Campo("processo_id_negado", DadosFiltro4.ProcessoNegadoID, TiposCampos.Inteiro)
                Else
                    DBX.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
                End If
                Call DBX.Atualiza()
                xRESULT = ResultadoGravacaoFiltro4.OK
                ' The new ID is found again by its description, which was just confirmed to be
                ' unique.
                GeraLog(minhaSESSAO, 98, "ID " & RetornaID(DadosFiltro4.Descricao))
            End If
            Return xRESULT
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function AlterarFiltro4(ByVal Filtro4ID As Integer, ByVal DadosFiltro4 As stuFILTRO4) As ResultadoGravacaoFiltro4
        Try
            'Teste de Restrições
            Dim xRestricao As New RestricoesCadastros(minhaSESSAO)
            If xRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro4, RestricoesCadastros.TiposAcao.Alterar) = True Then
                Return ResultadoGravacaoFiltro4.OK
            End If
            '----------
            Dim DBX As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim xRESULT As ResultadoGravacaoFiltro4 = Checa_Dados(DadosFiltro4, DBX)
            If xRESULT <> ResultadoGravacaoFiltro4.OK Then
                Return xRESULT
            End If
            ' A missing ID wins over a duplicate description, because the duplicate query runs
            ' only while xRESULT is still OK.
            If DBX.TemRegistros("SELECT ID FROM filtro4 WHERE ID = " & Filtro4ID) = False Then
                xRESULT = ResultadoGravacaoFiltro4.RegistroNaoEncontrado
            End If
            If xRESULT = ResultadoGravacaoFiltro4.OK Then
                ' The record's own ID is excluded, so saving with an unchanged description is
                ' allowed.
                If DBX.TemRegistros("SELECT ID FROM filtro4 WHERE ID <> " & Filtro4ID & " AND descricao = '" & DadosFiltro4.Descricao & "'") = True Then
                    xRESULT = ResultadoGravacaoFiltro4.DescricaoJaExistente
                End If
            End If
            If xRESULT = ResultadoGravacaoFiltro4.OK Then
                Call DBX.Inicia_Update("filtro4")
                DBX.Insere_Campo("descricao", DadosFiltro4.Descricao, TiposCampos.Texto)
                ' Both process columns are always rewritten, so 0 clears a stored process.
                If DadosFiltro4.ProcessoLiberadoID > 0 Then
                    DBX.Insere_Campo("processo_id_liberado", DadosFiltro4.ProcessoLiberadoID, TiposCampos.Inteiro)
                Else
                    DBX.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
                End If
                If DadosFiltro4.ProcessoNegadoID > 0 Then
                    DBX.Insere_Campo("processo_id_negado", DadosFiltro4.ProcessoNegadoID, TiposCampos.Inteiro)
                Else
                    DBX.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
                End If
                DBX.Insere_Where("id", Filtro4ID, TiposCampos.Inteiro, "=")
                Call DBX.Atualiza()
                GeraLog(minhaSESSAO, 99, "ID " & Filtro4ID)
                xRESULT = ResultadoGravacaoFiltro4.OK
            End If
            Return xRESULT
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function ExcluirFiltro4(ByVal Filtro4ID As Integer) As ResultadoExclusaoFiltro4
        ' The user check runs before the restriction check and outside the Try block.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoFiltro4.UsuarioNaoEncontrado
        Else
            Try
                'Teste de Restrições
                Dim xRestricao As New RestricoesCadastros(minhaSESSAO)
                If xRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro4, RestricoesCadastros.TiposAcao.Excluir) = True Then
                    Return ResultadoExclusaoFiltro4.OK
                End If
                Dim DBX As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
                ' Deletion is refused while any pessoas row refers to this filter through
                ' filtro4_id.
                If DBX.TemRegistros("select id from pessoas where filtro4_id = " & Filtro4ID) = True Then
                    Return ResultadoExclusaoFiltro4.RegistrosEmPessoas
                End If
                Call DBX.Inicia_Delete("filtro4")
                DBX.Insere_Where("id", Filtro4ID, TiposCampos.Inteiro, "=")
                ' An affected-row count of 0 means the ID did not exist. In that case no log entry
                ' is made.
                Dim xReg As Integer = DBX.Atualiza
                If xReg = 0 Then
                    Return ResultadoExclusaoFiltro4.RegistroNaoEncontrado
                Else
                    GeraLog(minhaSESSAO, 100, "ID " & Filtro4ID)
                    Return ResultadoExclusaoFiltro4.OK
                End If
            Catch ex As Exception
                Throw
            End Try
        End If
    End Function

    Public Function LocalizarFiltro4(ByVal Descricao As String, ByRef DadosFiltro4 As stuFILTRO4) As Boolean
        Try
            Dim xDT As DataTable
            Dim BANCODEDADOS As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' A rejected description returns False without a query, and DadosFiltro4 is left
            ' unchanged.
            If BANCODEDADOS.AntiSQLIn(Descricao) = True Then
                Return False
            End If
            xDT = BANCODEDADOS.RetornaTabela("SELECT * FROM filtro4 WHERE descricao = '" & Descricao & "'")
            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosFiltro4)
                LocalizarFiltro4 = True
                xDT.Dispose()
            Else
                LocalizarFiltro4 = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function RetornaID(ByVal Descricao As String) As Integer
        Try
            Dim xDT As DataTable
            Dim BANCODEDADOS As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' 0 means either that the description was rejected or that no row matched.
            RetornaID = 0
            If BANCODEDADOS.AntiSQLIn(Descricao) = True Then
                Return 0
            End If
            xDT = BANCODEDADOS.RetornaTabela("SELECT ID FROM filtro4 WHERE descricao = '" & Descricao & "'")
            If xDT.Rows.Count <> 0 Then
                RetornaID = xDT.Rows(0)(0)
            End If
            xDT.Dispose()
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function RetornaDescricao(ByVal Filtro4ID As Integer) As String
        Try
            ' An empty string is returned when no filtro4 row has this ID.
            Dim DespesaRef As String = ""
            Dim BANCODEDADOS As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim xDT As DataTable = BANCODEDADOS.RetornaTabela("SELECT Descricao FROM filtro4 WHERE id = " & Filtro4ID)
            If xDT.Rows.Count <> 0 Then
                DespesaRef = xDT.Rows(0)(0)
            End If
            xDT.Dispose()
            Return DespesaRef
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function LocalizarFiltro4(ByVal Filtro4ID As Integer, ByRef DadosFiltro4 As stuFILTRO4) As Boolean
        Try
            Dim xDT As DataTable
            Dim BANCODEDADOS As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            xDT = BANCODEDADOS.RetornaTabela("SELECT * FROM filtro4 WHERE ID = " & Filtro4ID)
            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosFiltro4)
                LocalizarFiltro4 = True
                xDT.Dispose()
            Else
                LocalizarFiltro4 = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' LoadData reads only the first row, and callers make sure that row exists. A null process
    ''' column becomes 0.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuFILTRO4)
        With xDT
            Data.ID = .Rows(0)("id")
            Data.Descricao = .Rows(0)("descricao")
            If .Rows(0)("processo_id_liberado") Is DBNull.Value Then
                Data.ProcessoLiberadoID = 0
            Else
                Data.ProcessoLiberadoID = .Rows(0)("processo_id_liberado")
            End If
            If .Rows(0)("processo_id_negado") Is DBNull.Value Then
                Data.ProcessoNegadoID = 0
            Else
                Data.ProcessoNegadoID = .Rows(0)("processo_id_negado")
            End If
        End With
    End Sub

    Private Function Checa_Dados(ByRef DadosFiltro4 As stuFILTRO4, ByRef xDB As IDBConnection) As ResultadoGravacaoFiltro4
        ' Trim is skipped for Nothing, which avoids an exception. Text of only spaces trims to ""
        ' and then yields DescricaoVazia.
        If String.IsNullOrEmpty(DadosFiltro4.Descricao) = False Then
            DadosFiltro4.Descricao = DadosFiltro4.Descricao.Trim
        End If
        If String.IsNullOrEmpty(DadosFiltro4.Descricao) = True Then
            Return ResultadoGravacaoFiltro4.DescricaoVazia
        End If
        ' The AntiSQLIn check comes after the empty check. An empty description therefore never
        ' reaches it.
        If xDB.AntiSQLIn(DadosFiltro4.Descricao) = True Then
            Return ResultadoGravacaoFiltro4.DescricaoCaracsInvalidos
        End If
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoFiltro4.UsuarioNaoEncontrado
        End If
        Return ResultadoGravacaoFiltro4.OK
    End Function

End Class
