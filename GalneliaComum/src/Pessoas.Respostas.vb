''' <summary>
''' Keeps at most one free-text answer per pair of person and question in the pessoas_respostas
''' table, with add, change, delete and lookup operations. The session passed to the constructor is
''' the shared state: each public method opens its database connection from it, and the checks read
''' the logged-in user's ID from it. Add and change both go through Checa_Dados first and stop at
''' the first code it returns that is not OK. Add, change and delete write a log entry only after
''' the database write has run.
''' </summary>
Public Class PessoasRespostas
    Private minhaSESSAO As Galnelia.Comum.Sessao
    Sub New(ByRef SessaoAtual As Galnelia.Comum.Sessao)
        minhaSESSAO = SessaoAtual
    End Sub
    ''' <summary>
    ''' Byte-backed result of ExcluirResposta. Any value other than OK means nothing was logged.
    ''' </summary>
    Public Enum ResultadoExclusaoResposta As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum
    ''' <summary>
    ''' Byte-backed result of IncluirResposta and AlterarResposta. Checa_Dados produces the
    ''' validation codes, and the two methods add RespostaJaExiste and RegistroNaoEncontrado after
    ''' their existence query.
    ''' </summary>
    Public Enum ResultadoGravacaoResposta As Byte
        OK
        RespostaJaExiste
        RespostaVazia
        RespostaCaracsInvalidos
        PessoaIDVazia
        PerguntaIDVazia
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum
    ''' <summary>
    ''' One answer row. The two IDs together identify the row, and Resposta is the only column
    ''' AlterarResposta rewrites.
    ''' </summary>
    Public Structure stuRESPOSTA
        Public PessoaID As Integer
        Public PerguntaID As Integer
        Public Resposta As String
    End Structure
    Public Function IncluirResposta(ByVal DadosResposta As stuRESPOSTA) As ResultadoGravacaoResposta
        Dim dbs As DBA.IDBConnection
        Dim Ret As ResultadoGravacaoResposta
        Try
            dbs = Cria_Database(minhaSESSAO)

            Ret = Checa_Dados(DadosResposta, dbs)

            If Ret <> ResultadoGravacaoResposta.OK Then
                Return Ret
            End If

            ' Rejects a second answer for the same person and question. The pair acts as the row
            ' key, so the insert runs only when this query finds nothing.
            If dbs.TemRegistros("SELECT pessoa_id" &
                                " FROM pessoas_respostas " &
                                "WHERE pessoa_id = " & DadosResposta.PessoaID & " AND " &
                                      "pergunta_id = " & DadosResposta.PerguntaID, 0) Then
                Ret = ResultadoGravacaoResposta.RespostaJaExiste
            Else
                dbs.Inicia_Insert("pessoas_respostas")
                dbs.Insere_Campo("pessoa_id", DadosResposta.PessoaID, DBA.TiposCampos.Inteiro)
                dbs.Insere_Campo("pergunta_id", DadosResposta.PerguntaID, DBA.TiposCampos.Inteiro)
                dbs.Insere_Campo("resposta", DadosResposta.Resposta, DBA.TiposCampos.Texto)
                dbs.Atualiza()
                Ret = ResultadoGravacaoResposta.OK
                GeraLog(minhaSESSAO, 46, "PesID " & DadosResposta.PessoaID & " - PergID " & DadosResposta.PerguntaID)
            End If
            Return Ret
        Catch ex As System.Exception
            Throw
        End Try
    End Function
    Public Function AlterarResposta(ByVal PessoaID As Integer, ByVal PerguntaID As Integer, ByVal DadosResposta As stuRESPOSTA) As ResultadoGravacaoResposta
        Dim dbs As DBA.IDBConnection
        Dim Ret As ResultadoGravacaoResposta
        Try
            dbs = Cria_Database(minhaSESSAO)

            ' Checks the IDs inside DadosResposta, not the PessoaID and PerguntaID arguments.
            ' Those fields must therefore be non-zero even though only the arguments choose the
            ' row.
            Ret = Checa_Dados(DadosResposta, dbs)

            If Ret <> ResultadoGravacaoResposta.OK Then
                Return Ret
            End If

            If dbs.TemRegistros("SELECT pessoa_id" &
                                " FROM pessoas_respostas " &
                                "WHERE pessoa_id = " & PessoaID & " AND " &
                                      "pergunta_id = " & PerguntaID, 0) = False Then
                Ret = ResultadoGravacaoResposta.RegistroNaoEncontrado
            End If

            ' Ret can only be OK here if the existence query found the row.
            If Ret = ResultadoGravacaoResposta.OK Then
                dbs.Inicia_Update("pessoas_respostas")
                ' Only the answer text changes. The two key columns are never rewritten, so an
                ' answer cannot be moved to another person or question.
                dbs.Insere_Campo("resposta", DadosResposta.Resposta, DBA.TiposCampos.Texto)
                dbs.Insere_Where("pessoa_id", PessoaID, DBA.TiposCampos.Inteiro, "=")
                dbs.Insere_Where("pergunta_id", PerguntaID, DBA.TiposCampos.Inteiro, "=")
                dbs.Atualiza()
                GeraLog(minhaSESSAO, 47, "PesID " & PessoaID & " - PergID " & PerguntaID)
                Ret = ResultadoGravacaoResposta.OK
            End If
            Return Ret
        Catch ex As System.Exception
            Throw
        End Try
    End Function
    Public Function ExcluirResposta(ByVal PessoaID As Integer, ByVal PerguntaID As Integer) As ResultadoExclusaoResposta
        Dim dbs As DBA.IDBConnection
        Dim Ret As Integer
        Try
            dbs = Cria_Database(minhaSESSAO)

            Dim DadosUsuario = minhaSESSAO.DadosUsuario
            ' A session with no logged-in user (ID 0) is refused before any delete is built.
            If DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoResposta.UsuarioNaoEncontrado
            End If

            dbs.Inicia_Delete("pessoas_respostas")
            dbs.Insere_Where("pessoa_id", PessoaID, DBA.TiposCampos.Inteiro, "=")
            dbs.Insere_Where("pergunta_id", PerguntaID, DBA.TiposCampos.Inteiro, "=")

            Ret = dbs.Atualiza()

            ' The return value of Atualiza is treated as a count of affected rows. Zero means no
            ' answer matched the pair, and nothing is logged.
            If Ret = 0 Then
                Return ResultadoExclusaoResposta.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 48, "PesID " & PessoaID & " - PergID " & PerguntaID)
            Return ResultadoExclusaoResposta.OK

        Catch ex As System.Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Fills DadosResposta only when a row exists. On False the caller's structure is left exactly
    ''' as it was passed in.
    ''' </summary>
    Public Function LocalizarResposta(ByVal PessoaID As Integer, ByVal PerguntaID As Integer, ByRef DadosResposta As stuRESPOSTA) As Boolean
        Dim dbs As DBA.IDBConnection
        Dim xDT As DataTable
        Try
            dbs = Cria_Database(minhaSESSAO)
            xDT = dbs.RetornaTabela("SELECT pessoa_id, pergunta_id, resposta" &
                                    " FROM pessoas_respostas " &
                                    "WHERE pessoa_id = " & PessoaID & " AND " &
                                          "pergunta_id = " & PerguntaID, 0)
            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosResposta)
                LocalizarResposta = True
                xDT.Dispose()
            Else
                LocalizarResposta = False
            End If
        Catch ex As System.Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Copies the first row of the table into the structure. LocalizarResposta calls it only when
    ''' the table has at least one row.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuRESPOSTA)
        With xDT
            Data.PessoaID = .Rows(0).Item("pessoa_id")
            Data.PerguntaID = .Rows(0).Item("pergunta_id")
            Data.Resposta = .Rows(0).Item("resposta")
        End With
    End Sub
    ''' <summary>
    ''' Returns the first failing check, in this order: text, characters, question, person, user.
    ''' For example, an answer of "   " with PessoaID 0 returns RespostaVazia, because Trim reduces
    ''' the text to "" before the ID checks run.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosResposta As stuRESPOSTA, ByRef xDB As DBA.IDBConnection) As ResultadoGravacaoResposta
        If String.IsNullOrEmpty(DadosResposta.Resposta) OrElse DadosResposta.Resposta.Trim.Equals("") Then
            Return ResultadoGravacaoResposta.RespostaVazia
        End If
        ' A True result from the connection's AntiSQLIn check on the text is reported as
        ' RespostaCaracsInvalidos.
        If xDB.AntiSQLIn(DadosResposta.Resposta) Then
            Return ResultadoGravacaoResposta.RespostaCaracsInvalidos
        End If
        If DadosResposta.PerguntaID = 0 Then
            Return ResultadoGravacaoResposta.PerguntaIDVazia
        End If
        If DadosResposta.PessoaID = 0 Then
            Return ResultadoGravacaoResposta.PessoaIDVazia
        End If
        Dim DadosUsuario = minhaSESSAO.DadosUsuario
        If DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoResposta.UsuarioNaoEncontrado
        End If
        Return ResultadoGravacaoResposta.OK
    End Function
End Class
