' Manages rows of the horarios table for the current session: it inserts, updates and deletes a
' row, and looks one up by name or ID. Each public method opens a connection from the stored
' session through Cria_Database. Insert and update first consult RestricoesCadastros, then
' validate with Checa_Dados before any SQL, and both keep names unique. Delete refuses while
' pessoas, niveis_itens or turmas still reference the ID. Lookups fill a stuHORARIO through
' LoadData, outcomes come back as Byte enum codes, and exceptions from the database layer are
' rethrown unchanged.
Imports System.Data
Imports System.Windows.Forms
Imports Galnelia.DBA
Imports Galnelia.Comum

Public Class Horarios

    ''' <summary>
    ''' Outcome codes of IncluirHorario and AlterarHorario. Checa_Dados produces NomeVazio,
    ''' NomeCaracsInvalidos and UsuarioNaoEncontrado, and the callers add NomeJaExistente and
    ''' RegistroNaoEncontrado.
    ''' </summary>
    Public Enum ResultadoGravacaoHorario As Byte
        OK = 0
        NomeVazio = 1
        NomeJaExistente = 2
        NomeCaracsInvalidos = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum

    ''' <summary>
    ''' Outcome codes of ExcluirHorario. The three Registros values name the first referencing table
    ''' found, checked in the order pessoas, niveis_itens, turmas.
    ''' </summary>
    Public Enum ResultadoExclusaoHorario As Byte
        OK = 0
        RegistrosEmPessoas = 1
        RegistrosEmNiveisDeAcesso = 2
        RegistrosEmTurmas = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum

    ''' <summary>
    ''' Image of one horarios row as filled by LoadData. ID and ControleReg are only read back;
    ''' inserts and updates take the audit user from the session and the time from Now().
    ''' </summary>
    Public Structure stuHORARIO
        Dim ID As Integer
        Dim Nome As String
        Dim EscalaTamanho As Integer
        Dim EscalaData As Date
        Dim ControleReg As ControleDeRegistro
    End Structure

    ''' <summary>
    ''' Session used by every call: it supplies the user ID for the audit columns and checks, and is
    ''' passed to Cria_Database, RestricoesCadastros and GeraLog.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function IncluirHorario(ByVal DadosHorario As stuHORARIO) As ResultadoGravacaoHorario
        Try
            ' When VerificaRestricaoCadastro returns True the method returns OK at once, before
            ' any validation or write, which is the same value a completed insert gives.
            If (New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Horarios, RestricoesCadastros.TiposAcao.Incluir) = True) Then Return ResultadoGravacaoHorario.OK

            Dim xDB As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            ' Checa_Dados takes the structure ByRef, so the trimmed name it stores is what the
            ' duplicate check and the insert use; " Manhã " is saved as "Manhã".
            IncluirHorario = Checa_Dados(DadosHorario, xDB)
            If (IncluirHorario <> ResultadoGravacaoHorario.OK) Then Exit Function
            ' Name uniqueness is checked here in code, with single quotes doubled so O'Brien is
            ' sent as O''Brien inside the SQL literal.
            If (xDB.TemRegistros("SELECT ID FROM horarios WHERE nome = '" & Replace(DadosHorario.Nome, "'", "''") & "'", 0) = True) Then
                IncluirHorario = ResultadoGravacaoHorario.NomeJaExistente
            Else
                Call xDB.Inicia_Insert("horarios")
                Call xDB.Insere_Campo("nome", DadosHorario.Nome, TiposCampos.Texto)
                Call xDB.Insere_Campo("escala_tamanho", DadosHorario.EscalaTamanho, TiposCampos.Inteiro)
                Call xDB.Insere_Campo("escala_data", DadosHorario.EscalaData, TiposCampos.DataHora)
                Call xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                Call xDB.Insere_Campo("criacao_data", Now(), TiposCampos.DataHora)
                Call xDB.Atualiza()

                IncluirHorario = ResultadoGravacaoHorario.OK
                ' The new ID is looked up by name for the log entry, which relies on the
                ' uniqueness enforced above.
                Call Comum.modPUBLICO.GeraLog(minhaSESSAO, 22, "ID " & RetornaID(DadosHorario.Nome))
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function AlterarHorario(ByVal HorarioID As Integer, ByVal DadosHorario As stuHORARIO) As ResultadoGravacaoHorario
        Try
            If (New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Horarios, RestricoesCadastros.TiposAcao.Alterar) = True) Then Return ResultadoGravacaoHorario.OK

            Dim xDB As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            AlterarHorario = Checa_Dados(DadosHorario, xDB)
            If (AlterarHorario <> ResultadoGravacaoHorario.OK) Then Exit Function

            ' A missing ID replaces OK, and the blocks below run only while the result is still
            ' OK, so once one check fails the later ones are skipped.
            If (xDB.TemRegistros("SELECT ID FROM horarios WHERE ID = " & HorarioID, 0) = False) Then
                AlterarHorario = ResultadoGravacaoHorario.RegistroNaoEncontrado
            End If

            If (AlterarHorario = ResultadoGravacaoHorario.OK) Then
                ' ID <> HorarioID excludes the row itself, so saving row 5 under its current name
                ' passes, while taking row 7's name yields NomeJaExistente.
                If (xDB.TemRegistros("SELECT ID FROM horarios WHERE ID <> " & HorarioID & " AND nome = '" & Replace(DadosHorario.Nome, "'", "''") & "'", 0) = True) Then AlterarHorario = ResultadoGravacaoHorario.NomeJaExistente
            End If

            If (AlterarHorario = ResultadoGravacaoHorario.OK) Then
                Call xDB.Inicia_Update("horarios")
                Call xDB.Insere_Campo("nome", DadosHorario.Nome, TiposCampos.Texto)
                Call xDB.Insere_Campo("escala_tamanho", DadosHorario.EscalaTamanho, TiposCampos.Inteiro)
                Call xDB.Insere_Campo("escala_data", DadosHorario.EscalaData, TiposCampos.DataHora)
                Call xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                Call xDB.Insere_Campo("alteracao_data", Now(), TiposCampos.DataHora)
                Call xDB.Insere_Where("id", HorarioID, TiposCampos.Inteiro, "=")
                Call xDB.Atualiza()

                Call Comum.modPUBLICO.GeraLog(minhaSESSAO, 23, "ID " & HorarioID)

                AlterarHorario = ResultadoGravacaoHorario.OK
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function ExcluirHorario(ByVal HorarioID As Integer) As ResultadoExclusaoHorario
        Try
            If (New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Horarios, RestricoesCadastros.TiposAcao.Excluir) = True) Then Return ResultadoExclusaoHorario.OK

            Dim erro As Integer
            Dim xDB As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            ' Checked separately here because deletion does not go through Checa_Dados.
            If (minhaSESSAO.DadosUsuario.ID = Nothing) Then
                ExcluirHorario = ResultadoExclusaoHorario.UsuarioNaoEncontrado
                Exit Function
            End If

            ' Any reference in these three tables blocks deletion: the first match decides the
            ' returned code and nothing is deleted.
            If (xDB.TemRegistros("select id from pessoas where horario_id = " & HorarioID, 0) = True) Then
                ExcluirHorario = ResultadoExclusaoHorario.RegistrosEmPessoas
                Exit Function
            End If

            If (xDB.TemRegistros("select id from niveis_itens where horario_id = " & HorarioID, 0) = True) Then
                ExcluirHorario = ResultadoExclusaoHorario.RegistrosEmNiveisDeAcesso
                Exit Function
            End If

            If (xDB.TemRegistros("select id from turmas where horario_id = " & HorarioID, 0) = True) Then
                ExcluirHorario = ResultadoExclusaoHorario.RegistrosEmTurmas
                Exit Function
            End If

            ' Dependent rows in pessoas_hor_funcoes and horarios_itens are removed before the
            ' horarios row itself.
            Call xDB.Inicia_Delete("pessoas_hor_funcoes")
            Call xDB.Insere_Where("horario_id", HorarioID, TiposCampos.Inteiro, "=")
            Call xDB.Atualiza()

            Call xDB.Inicia_Delete("horarios_itens")
            Call xDB.Insere_Where("horario_id", HorarioID, TiposCampos.Inteiro, "=")
            erro = xDB.Atualiza()

            Call xDB.Inicia_Delete("horarios")
            Call xDB.Insere_Where("id", HorarioID, TiposCampos.Inteiro, "=")
            erro = xDB.Atualiza()

            ' Only the result of the last Atualiza, the one for the horarios row, is tested, and
            ' zero is reported as RegistroNaoEncontrado.
            If (erro = 0) Then
                ExcluirHorario = ResultadoExclusaoHorario.RegistroNaoEncontrado
                Exit Function
            End If

            Call Comum.modPUBLICO.GeraLog(minhaSESSAO, 23, "ID " & HorarioID)

            ExcluirHorario = ResultadoExclusaoHorario.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function LocalizarHorario(ByVal Nome As String, ByRef DadosHorario As stuHORARIO) As Boolean
        Try
            Dim xDB As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            ' A name flagged by AntiSQLIn returns Nothing, which this Boolean function turns into
            ' False, the same result as not found.
            If (xDB.AntiSQLIn(Nome) = True) Then Return Nothing
            Dim xDT As DataTable = xDB.RetornaTabela("SELECT * FROM horarios WHERE nome = '" & Replace(Nome, "'", "''") & "'", 0)
            If (xDT.Rows.Count = 0) Then
                Return False
            Else
                LoadData(xDT, DadosHorario)
                xDT.Dispose()
                Return True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when the name is flagged by AntiSQLIn or no row matches; otherwise returns the
    ''' first matching row's ID.
    ''' </summary>
    Public Function RetornaID(ByVal Nome As String) As Integer
        Try
            Dim retorno As Integer = 0
            Dim xDB As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            If (xDB.AntiSQLIn(Nome) = True) Then Return Nothing
            Dim xDT As DataTable = xDB.RetornaTabela("SELECT ID FROM horarios WHERE nome = '" & Replace(Nome, "'", "''") & "'", 0)
            If (xDT.Rows.Count = 0) Then
            Else
                retorno = xDT.Rows(0).Item(0)
            End If
            xDT.Dispose()
            Return retorno
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string when no row has the given ID.
    ''' </summary>
    Public Function RetornaNome(ByVal HorarioID As Integer) As String
        Try
            Dim retorno As String = ""
            Dim xDB As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            Dim xDT As DataTable = xDB.RetornaTabela("SELECT Nome FROM horarios WHERE id = " & HorarioID, 0)
            If (xDT.Rows.Count = 0) Then
            Else
                retorno = xDT.Rows(0).Item(0)
            End If
            xDT.Dispose()
            Return retorno
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ID overload: HorarioID is an Integer, so it is concatenated into the SQL without quotes and
    ''' needs no AntiSQLIn check.
    ''' </summary>
    Public Function LocalizarHorario(ByVal HorarioID As Integer, ByRef DadosHorario As stuHORARIO) As Boolean
        Try
            Dim xDB As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            Dim xDT As DataTable = xDB.RetornaTabela("SELECT * FROM horarios WHERE ID = " & HorarioID, 0)
            If (xDT.Rows.Count = 0) Then
                Return False
            Else
                LoadData(xDT, DadosHorario)
                xDT.Dispose()
                Return True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads only the first row. id and nome are assigned directly, while each nullable column is
    ''' copied only when it is not DBNull, so a null column leaves that field of the caller's
    ''' structure unchanged.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuHORARIO)
        With xDT
            Data.ID = .Rows(0).Item("id")
            Data.Nome = .Rows(0).Item("nome")
            If (IsDBNull(.Rows(0).Item("escala_tamanho")) = False) Then Data.EscalaTamanho = .Rows(0).Item("escala_tamanho")
            If (IsDBNull(.Rows(0).Item("escala_data")) = False) Then Data.EscalaData = .Rows(0).Item("escala_data")
            If (IsDBNull(.Rows(0).Item("criacao_usu_id")) = False) Then Data.ControleReg.CriacaoIDUsuario = .Rows(0).Item("criacao_usu_id")
            If (IsDBNull(.Rows(0).Item("criacao_data")) = False) Then Data.ControleReg.CriacaoData = .Rows(0).Item("criacao_data")
            If (IsDBNull(.Rows(0).Item("alteracao_usu_id")) = False) Then Data.ControleReg.AlteracaoIDUsuario = .Rows(0).Item("alteracao_usu_id")
            If (IsDBNull(.Rows(0).Item("alteracao_data")) = False) Then Data.ControleReg.AlteracaoData = .Rows(0).Item("alteracao_data")
        End With
    End Sub

    ''' <summary>
    ''' Checks run in this order: empty or whitespace-only name, then AntiSQLIn on the name, then a
    ''' session user ID equal to Nothing. The first failure is returned, so an empty name wins over
    ''' a missing user.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosHorario As stuHORARIO, ByRef xDB As Galnelia.DBA.IDBConnection) As ResultadoGravacaoHorario
        ' Trimming before the empty test makes "   " count as NomeVazio.
        If (String.IsNullOrEmpty(DadosHorario.Nome) = False) Then DadosHorario.Nome = DadosHorario.Nome.Trim()
        If (String.IsNullOrEmpty(DadosHorario.Nome) = True) Then
            Checa_Dados = ResultadoGravacaoHorario.NomeVazio
        ElseIf (xDB.AntiSQLIn(DadosHorario.Nome) = True) Then
            Checa_Dados = ResultadoGravacaoHorario.NomeCaracsInvalidos
        ElseIf (minhaSESSAO.DadosUsuario.ID = Nothing) Then
            Checa_Dados = ResultadoGravacaoHorario.UsuarioNaoEncontrado
        Else
            Checa_Dados = ResultadoGravacaoHorario.OK
        End If
    End Function
End Class
