' Reads and deletes rows of the logs table through the connection that Cria_Database builds for
' the stored session. ExcluirLogs deletes entries up to a cutoff date, optionally for one user
' only. It acts only when the session user is logged in and is an administrator, and it reports
' whether any row was removed. RetornaTabelaLogs joins logs with user names and action
' descriptions and applies optional user and date-range filters. Its sort clause is checked by
' ValidaOrdenacao before being concatenated into the SQL. Exceptions are rethrown unchanged.
Imports Galnelia.DBA

Public Class LogsDeInformacoes

    Dim minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub


    Public Function ExcluirLogs(ByVal DataLimite As Date, Optional ByVal UsuarioID As Integer = 0) As Boolean

        Try

            Dim Database As IDBConnection = Cria_Database(minhaSESSAO)


            ' An ID of 0 is treated as no logged-in user, and the method returns False before any
            ' delete is built.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return False
            End If

            If minhaSESSAO.DadosUsuario.Administrador = False Then
                Return False
            End If

            Database.Inicia_Delete("logs")
            ' The "<=" operator includes entries stamped exactly at the cutoff.
            Database.Insere_Where("data_hora", DataLimite, TiposCampos.DataHora, "<=")

            ' The default of 0 means the delete applies to every user's entries.
            If UsuarioID <> 0 Then
                Database.Insere_Where("usuario_id", UsuarioID, TiposCampos.Inteiro, "=")
            End If

            Dim Linhas_Afetadas As Integer = Database.Atualiza()

            ' False is returned both when nothing matched and when permission is refused, so
            ' callers cannot tell the two apart from the result.
            If Linhas_Afetadas = 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function RetornaTabelaLogs(Optional ByVal UsuarioID As Integer = 0, _
                                      Optional ByVal Ordenacao As String = "Nome, Data_Hora DESC", _
                                      Optional ByVal MaximoRegistros As Integer = 100, _
                                      Optional ByVal DataHoraInicio As Date = Nothing, _
                                      Optional ByVal DataHoraFim As Date = Nothing) As DataTable

        Try

            Dim CmdSQL As New System.Text.StringBuilder
            Dim database As IDBConnection = Cria_Database(minhaSESSAO)

            CmdSQL.Append("select nome, descricao, obs, data_hora ")
            CmdSQL.Append("from usuarios, logs, logs_acoes ")
            CmdSQL.Append("where acao_id = logs_acoes.id and usuario_id = usuarios.id ")

            If UsuarioID <> 0 Then
                CmdSQL.Append("AND usuario_id = ")
                CmdSQL.Append(UsuarioID)
            End If

            ' A Date left as Nothing equals Date.MinValue. The range is applied only when both
            ' bounds are given, and setting just one adds no date filter at all.
            If DataHoraInicio <> Nothing And DataHoraFim <> Nothing Then
                CmdSQL.Append(" AND (data_hora between ")
                CmdSQL.Append(database.DataSQL(DataHoraInicio))
                CmdSQL.Append(" AND ")
                CmdSQL.Append(database.DataSQL(DataHoraFim))
                CmdSQL.Append(")")
            End If

            CmdSQL.Append(" ORDER BY ")
            ' The sort text is concatenated directly into the SQL, so it must pass the validation
            ' first.
            CmdSQL.Append(ValidaOrdenacao(Ordenacao))

            ' MaximoRegistros, which defaults to 100, is handed to RetornaTabela along with the
            ' finished query.
            Return database.RetornaTabela(CmdSQL.ToString, MaximoRegistros)
        Catch ex As Exception
            Throw
        End Try

    End Function

    Private Shared Function ValidaOrdenacao(ByVal Ordenacao As String) As String
        If String.IsNullOrEmpty(Ordenacao) Then
            Throw New ArgumentException("Ordenação inválida.", "Ordenacao")
        End If
        ' Each comma-separated term must be a column name, optionally qualified by a table, or a
        ' column position number, optionally followed by ASC or DESC. The default "Nome, Data_Hora
        ' DESC" passes, while "nome desc extra" fails. Valid input is returned unchanged.
        For Each termo As String In Ordenacao.Split(","c)
            If Not System.Text.RegularExpressions.Regex.IsMatch(termo, "^\s*(?:[\p{L}_][\p{L}\p{N}_]*(?:\.[\p{L}_][\p{L}\p{N}_]*)?|[0-9]+)(?:\s+(?:ASC|DESC))?\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Ordenação inválida.", "Ordenacao")
            End If
        Next
        Return Ordenacao
    End Function


End Class
