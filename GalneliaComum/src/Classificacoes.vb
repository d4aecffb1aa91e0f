Imports Galnelia.DBA

''' <summary>
''' Handles creating, updating, deleting and looking up rows in the classificacoes table for the
''' current session. The write methods return enum codes for validation outcomes and rethrow
''' database exceptions. The lookups either fill a stuCLASSIF or return a single column.
''' </summary>
Public Class Classificacoes

    ' variaveis privadas
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' Outcome codes for IncluirClassificacao and AlterarClassificacao. The validation codes come
    ''' from Checa_Dados, and DescricaoJaExistente and RegistroNaoEncontrado come from the methods'
    ''' own queries.
    ''' </summary>
    Enum ResultadoGravacaoClassif As Byte
        OK
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Outcome codes for ExcluirClassificacao. The three RegistrosEm values tell which referencing
    ''' table blocked the delete, and the tables are checked in the same order as they are declared
    ''' here.
    ''' </summary>
    Enum ResultadoExclusaoClassif As Byte
        OK
        RegistrosEmPessoas
        RegistrosEmConfigTelas
        RegistrosEmHistoricoClassif
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        ClassificacaoVisitante
    End Enum

#Region "Struct - Classificacoes"

    ''' <summary>
    ''' Carries one classificacoes row between callers and the database. LoadData fills it, and the
    ''' insert and update methods write each field to its column. ExigirServicos is read or written
    ''' only for AcademiaNet and ClubeNet systems.
    ''' </summary>
    Public Structure stuCLASSIF
        Dim ID As Integer
        Dim Descricao As String
        Dim UsarUrna As Boolean
        Dim EstacionamentoVagasMaxima As Integer
        Dim EstacionamentoVagasOcupadas As Integer
        Dim ExigirServicos As Boolean
    End Structure

#End Region

#Region "Construtor"

    ''' <summary>
    ''' Every method reads the user ID and TipoSistema from this stored session when it is called.
    ''' </summary>
    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#End Region

#Region "Metodos privados"

    ''' <summary>
    ''' Copies only the first row of xDT into Data, so callers must make sure the table has a row. A
    ''' null parking column leaves that field of Data as it was. ExigirServicos is also left as it
    ''' was when the system type is neither AcademiaNet nor ClubeNet, so a reused struct can keep
    ''' old values in those fields.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuCLASSIF)

        With xDT

            Data.ID = .Rows(0)("id")
            Data.Descricao = .Rows(0)("descricao")

            Data.UsarUrna = .Rows(0)("usar_urna")

            If Not IsDBNull(.Rows(0)("estacionamento_vagas_maxima")) Then
                Data.EstacionamentoVagasMaxima = .Rows(0)("estacionamento_vagas_maxima")
            End If

            If Not IsDBNull(.Rows(0)("estacionamento_vagas_ocupadas")) Then
                Data.EstacionamentoVagasOcupadas = .Rows(0)("estacionamento_vagas_ocupadas")
            End If

            If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Or minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Then
                Data.ExigirServicos = .Rows(0)("exigir_servico")
            End If

        End With

    End Sub

    ''' <summary>
    ''' Normalises and validates the data before any write. DadosClassif is ByRef, so the trimmed
    ''' description replaces the caller's value, and the later duplicate checks and the write use
    ''' the trimmed text. For example, '  Sócio  ' becomes 'Sócio', and '   ' becomes empty and
    ''' gives DescricaoVazia. The checks run in this order: empty, AntiSQLIn rejection, missing
    ''' user; the first failure is returned.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosClassif As stuCLASSIF,
                                 ByRef xDB As IDBConnection) As Classificacoes.ResultadoGravacaoClassif

        If Not String.IsNullOrEmpty(DadosClassif.Descricao) Then
            DadosClassif.Descricao = DadosClassif.Descricao.Trim()
        End If

        If String.IsNullOrEmpty(DadosClassif.Descricao) Then
            Return ResultadoGravacaoClassif.DescricaoVazia
        End If

        If xDB.AntiSQLIn(DadosClassif.Descricao) Then
            Return ResultadoGravacaoClassif.DescricaoCaracsInvalidos
        End If

        Dim DadosUsuario = minhaSESSAO.DadosUsuario
        ' A user ID of 0 is taken to mean that no user is logged in.
        If DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoClassif.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoClassif.OK

    End Function

#End Region

#Region "Metodos publicos"

    ''' <summary>
    ''' Inserts a new classification after the restriction check, Checa_Dados and a
    ''' duplicate-description test. If the description already exists, it returns
    ''' DescricaoJaExistente and writes nothing.
    ''' </summary>
    Function IncluirClassificacao(ByVal DadosClassif As stuCLASSIF) As ResultadoGravacaoClassif

        Try

            Dim Res As ResultadoGravacaoClassif

            Dim RestricaoCad As New RestricoesCadastros(minhaSESSAO)
            ' When VerificaRestricaoCadastro returns True, the method returns OK without
            ' validating or inserting. The result alone therefore does not tell callers whether a
            ' row was written.
            If RestricaoCad.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID,
                                                      RestricoesCadastros.TiposTelasCadastro.Classificacoes,
                                                      RestricoesCadastros.TiposAcao.Incluir) = True Then

                Return ResultadoGravacaoClassif.OK

            End If

            ' cria os objetos
            Dim dbLocal = Cria_Database(minhaSESSAO)

            ' Checa dados
            Res = Checa_Dados(DadosClassif, dbLocal)
            If Res <> ResultadoGravacaoClassif.OK Then
                Return Res
            End If

            ' Compares against the trimmed description from Checa_Dados, so ' A' and 'A' count as
            ' the same description.
            If dbLocal.TemRegistros("SELECT ID FROM classificacoes WHERE descricao = '" & DadosClassif.Descricao & "'", 0) Then
                Res = ResultadoGravacaoClassif.DescricaoJaExistente
            Else
                dbLocal.Inicia_Insert("classificacoes")

                dbLocal.Insere_Campo("descricao",
                                     DadosClassif.Descricao,
                                     0)

                dbLocal.Insere_Campo("usar_urna",
                                     DadosClassif.UsarUrna,
                                     4)

                ' Integer fields default to 0, so a parking count the caller never set is passed
                ' as 0.
                dbLocal.Insere_Campo("estacionamento_vagas_maxima",
                                     DadosClassif.EstacionamentoVagasMaxima,
                                     1)

                dbLocal.Insere_Campo("estacionamento_vagas_ocupadas",
                                     DadosClassif.EstacionamentoVagasOcupadas,
                                     1)

                If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Or minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Then
                    dbLocal.Insere_Campo("exigir_servico",
                                         DadosClassif.ExigirServicos,
                                         4)
                End If

                ' Atualiza runs the statement built by Inicia_Insert and the Insere_Campo calls;
                ' the log entry is written only after it returns.
                dbLocal.Atualiza()

                ' The log entry gets the new ID by calling RetornaID with the description, which
                ' works because the description was just checked to be unique.
                Res = ResultadoGravacaoClassif.OK

                ' Gera log
                GeraLog(minhaSESSAO, TiposLog.ClassificacoesInclusao, "ID " & RetornaID(DadosClassif.Descricao))
            End If

            Return Res

        Catch ex As Exception
            ' Throw rethrows the exception unchanged, so callers see the original database
            ' exception and its stack trace.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Updates an existing row. It checks the restriction, validates the data, confirms the ID
    ''' exists, and then rejects a description already used by a different ID.
    ''' </summary>
    Function AlterarClassificacao(ByVal ClassifID As Integer,
                                  ByVal DadosClassif As stuCLASSIF) As ResultadoGravacaoClassif

        Try

            Dim Res As ResultadoGravacaoClassif

            Dim RestricaoCad As New RestricoesCadastros(minhaSESSAO)
            If RestricaoCad.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID,
                                                      RestricoesCadastros.TiposTelasCadastro.Classificacoes,
                                                      RestricoesCadastros.TiposAcao.Alterar) = True Then

                ' As with insert, a True restriction result returns OK without writing anything.
                Return ResultadoGravacaoClassif.OK

            End If

            ' cria os objetos
            Dim dbLocal = Cria_Database(minhaSESSAO)

            ' Checa dados
            Res = Checa_Dados(DadosClassif, dbLocal)

            If Res <> ResultadoGravacaoClassif.OK Then
                Return Res
            End If

            'Tenta localizar o cadastro
            If Not dbLocal.TemRegistros("SELECT ID FROM classificacoes WHERE ID = " & CStr(ClassifID), 0) Then
                Res = ResultadoGravacaoClassif.RegistroNaoEncontrado
            End If

            ' The duplicate query leaves out ClassifID itself, so saving a row with its unchanged
            ' description passes. For example, renaming ID 5 to 'Sócio' while ID 7 holds 'Sócio'
            ' gives DescricaoJaExistente, but ID 5 keeping its own 'Sócio' does not.
            If Res = ResultadoGravacaoClassif.OK Then
                If dbLocal.TemRegistros("SELECT ID FROM classificacoes WHERE ID <> " & ClassifID & " AND descricao = '" & DadosClassif.Descricao & "'", 0) Then
                    Res = ResultadoGravacaoClassif.DescricaoJaExistente
                End If
            End If

            If Res = ResultadoGravacaoClassif.OK Then
                ' faz o update
                dbLocal.Inicia_Update("classificacoes")

                dbLocal.Insere_Campo("descricao",
                                     DadosClassif.Descricao,
                                     0)

                dbLocal.Insere_Campo("usar_urna",
                                     DadosClassif.UsarUrna,
                                     4)

                dbLocal.Insere_Campo("estacionamento_vagas_maxima",
                                     DadosClassif.EstacionamentoVagasMaxima,
                                     1)

                dbLocal.Insere_Campo("estacionamento_vagas_ocupadas",
                                     DadosClassif.EstacionamentoVagasOcupadas,
                                     1)

                If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Or minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Then
                    dbLocal.Insere_Campo("exigir_servico",
                                         DadosClassif.ExigirServicos,
                                         4)
                End If

                ' Limits the update to ClassifID, whose existence was confirmed above.
                dbLocal.Insere_Where("id", ClassifID, 1, "=")

                dbLocal.Atualiza()

                ' gera log
                GeraLog(minhaSESSAO, TiposLog.ClassificacoesAlteracao, "ID " & CStr(ClassifID))

                Res = ResultadoGravacaoClassif.OK
            End If

            Return Res

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Deletes a classification only when nothing references it. The checks run in this order:
    ''' user, reserved ID 1, restriction, then pessoas, telas_pessoas and classificacao_historico.
    ''' The first one that matches is returned and nothing is deleted.
    ''' </summary>
    Function ExcluirClassificacao(ByVal ClassifID As Integer) As ResultadoExclusaoClassif

        Dim Retorno As Integer
        Dim dbLocal As IDBConnection

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoClassif.UsuarioNaoEncontrado
        End If

        ' ID 1 is refused before any query runs, whether or not anything references it.
        If ClassifID = 1 Then
            Return ResultadoExclusaoClassif.ClassificacaoVisitante
        End If

        Dim RestricaoCad As New RestricoesCadastros(minhaSESSAO)
        If RestricaoCad.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID,
                                                  RestricoesCadastros.TiposTelasCadastro.Classificacoes,
                                                  RestricoesCadastros.TiposAcao.Excluir) = True Then

            ' A True restriction result returns OK without deleting anything.
            Return ResultadoExclusaoClassif.OK

        End If

        Try
            dbLocal = Cria_Database(minhaSESSAO)

            ' Checa se existem registros dentro de Pessoas ligados a tabela classificacoes.
            If dbLocal.TemRegistros("select id from pessoas where classificacao_id = " & CStr(ClassifID), 0) Then
                Return ResultadoExclusaoClassif.RegistrosEmPessoas
            End If

            ' checka se existe ligação com config telas
            If dbLocal.TemRegistros("select classificacao_id" &
                                    " from telas_pessoas" &
                                    " where classificacao_id = " & ClassifID.ToString(), 0) Then

                Return ResultadoExclusaoClassif.RegistrosEmConfigTelas
            End If

            If dbLocal.TemRegistros("select classificacao_id" &
                                    " from classificacao_historico" &
                                    " where classificacao_id = " & ClassifID.ToString(), 0) Then

                Return ResultadoExclusaoClassif.RegistrosEmHistoricoClassif
            End If

            ' faz o delete
            dbLocal.Inicia_Delete("classificacoes")
            dbLocal.Insere_Where("id", ClassifID, 1, "=")
            ' A result of 0 is reported as RegistroNaoEncontrado. An unknown ID does reach this
            ' point, because the reference queries above find nothing for it.
            Retorno = dbLocal.Atualiza()

            ' Checa se excluiu algomesmo
            If Retorno = 0 Then
                Return ResultadoExclusaoClassif.RegistroNaoEncontrado
            End If

            ' gera log
            GeraLog(minhaSESSAO, TiposLog.ClassificacoesExclusao, "ID " & CStr(ClassifID))

            Return ResultadoExclusaoClassif.OK

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Looks up a row by exact description. No trim is applied here, unlike in the write methods,
    ''' so surrounding spaces make the lookup miss. It returns False both for text that AntiSQLIn
    ''' rejects and when no row matches.
    ''' </summary>
    Function LocalizarClassificacao(ByVal Descricao As String,
                                    ByRef DadosClassif As stuCLASSIF) As Boolean
        Dim dt As DataTable
        Dim dbLocal As IDBConnection

        Try
            ' cria os objetos
            dbLocal = Cria_Database(minhaSESSAO)

            If dbLocal.AntiSQLIn(Descricao) Then
                Return False
            End If

            dt = dbLocal.RetornaTabela("SELECT * FROM classificacoes WHERE descricao = '" & Descricao & "'", 0)

            ' On a match, DadosClassif is filled from the first row only.
            If dt.Rows.Count <> 0 Then
                LoadData(dt, DadosClassif)
                dt.Dispose()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the ID for an exact description. It returns 0 both when AntiSQLIn rejects the text
    ''' and when no row matches, so callers cannot tell those two cases apart.
    ''' </summary>
    Function RetornaID(ByVal Descricao As String) As Integer
        Dim dt As DataTable
        Dim dbLocal As IDBConnection
        Dim Retorno As Integer = 0

        Try
            ' cria os objetos
            dbLocal = Cria_Database(minhaSESSAO)
            If dbLocal.AntiSQLIn(Descricao) Then
                Return 0
            End If

            dt = dbLocal.RetornaTabela("SELECT ID FROM classificacoes WHERE descricao = '" & Descricao & "'", 0)

            If dt.Rows.Count <> 0 Then
                ' Item(0) is the ID column, the only column selected.
                Retorno = dt.Rows(0).Item(0)
            End If

            dt.Dispose()
            Return Retorno
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the description for ClassifID, or an empty string when no row matches.
    ''' </summary>
    Function RetornaDescricao(ByVal ClassifID As Integer) As String
        Try
            Dim Retorno As String = ""
            Dim dt As DataTable

            Dim dbLocal = Cria_Database(minhaSESSAO)

            dt = dbLocal.RetornaTabela("SELECT Descricao FROM classificacoes WHERE id = " & CStr(ClassifID), 0)

            ' Any nonzero Count converts to True here, so a match takes the first row.
            If dt.Rows.Count Then
                Retorno = dt.Rows(0).Item(0)
            End If

            dt.Dispose()

            Return Retorno
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Integer version of the lookup. There is no AntiSQLIn check because only a number is added to
    ''' the query text.
    ''' </summary>
    Function LocalizarClassificacao(ByVal ClassifID As Integer,
                                    ByRef DadosClassif As stuCLASSIF) As Boolean
        Try
            Dim dt As DataTable

            ' cria os objetos
            Dim dbLocal = Cria_Database(minhaSESSAO)

            dt = dbLocal.RetornaTabela("SELECT * FROM classificacoes WHERE ID = " & CStr(ClassifID), 0)

            If dt.Rows.Count <> 0 Then
                LoadData(dt, DadosClassif)
                dt.Dispose()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads exigir_servico for one ID and returns False when there is no row. Finally disposes the
    ''' table whichever branch returns.
    ''' </summary>
    Function VerificaExigirServicos(ByVal ClassificacaoID As Integer) As Boolean

        Dim dbLocal = Cria_Database(minhaSESSAO)
        Dim dt = dbLocal.RetornaTabela("select exigir_servico from classificacoes where id = " & ClassificacaoID.ToString, 0)

        Try

            ' AndAlso stops Rows(0) from being read when the table is empty.
            If dt.Rows.Count() > 0 AndAlso CBool(dt.Rows(0)("exigir_servico")) Then
                Return True
            End If

        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
        End Try

        Return False

    End Function

#End Region


End Class
