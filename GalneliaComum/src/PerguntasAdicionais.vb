' Maintains rows of the perguntas_adicionais table: it inserts, updates, deletes, looks them up,
' changes their order and seeds a fixed default set. Each write method first asks
' RestricoesCadastros about the current user and action. It then opens a connection from the
' shared session with Cria_Database and validates through Checa_Dados. It checks existence or
' duplicates with TemRegistros, builds the statement with Inicia_*, Insere_Campo and Insere_Where,
' runs it with Atualiza, and calls GeraLog. Reads go through RetornaTabela and LoadData, and every
' Catch simply rethrows.
Imports Galnelia.DBA

Public Class PerguntasAdicionais

    ''' <summary>
    ''' Returned by IncluirPergunta and AlterarPergunta; each non-OK value comes from a check that
    ''' stops before any write, while OK is also returned when the restriction check short-circuits
    ''' without writing.
    ''' </summary>
    Public Enum ResultadoGravacaoPergunta As Byte
        OK
        DescricaoJaExiste
        DescricaoVazia
        DescricaoCaracsInvalidos
        GrupoCaracsInvalidos
        TamanhoVazio
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Returned by ExcluirPergunta; RegistroNaoEncontrado is decided after the delete runs, from
    ''' the value Atualiza returns.
    ''' </summary>
    Public Enum ResultadoExclusaoPergunta As Byte
        OK
        RegistrosEmPessoasRespostas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Mirrors the table columns; ID is filled only by LoadData and is ignored by the insert and
    ''' update, which key on PerguntaID or the description instead.
    ''' </summary>
    Public Structure stuPERGUNTA

        Public ID As Integer
        Public Descricao As String
        Public Grupo As String
        Public Ordem As Short
        Public Tamanho As Short
        Public NaoImprimir As Boolean

    End Structure

    ''' <summary>
    ''' Shared by every method: its user ID gates writes and it is passed to Cria_Database,
    ''' RestricoesCadastros and GeraLog.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function IncluirPergunta(ByVal DadosPergunta As stuPERGUNTA) As PerguntasAdicionais.ResultadoGravacaoPergunta

        Try

            Dim xRestricoes As New RestricoesCadastros(minhaSESSAO)
            ' When the restriction check returns True the method returns OK at once, with no
            ' validation, insert or log.
            If xRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.PerguntasAdicionais, RestricoesCadastros.TiposAcao.Incluir) Then
                Return ResultadoGravacaoPergunta.OK
            End If

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            ' Checa_Dados takes the structure ByRef, so the trimmed description is what the
            ' duplicate check and the insert use; the caller's copy stays untrimmed because
            ' DadosPergunta is ByVal here.
            Dim xResultado = Checa_Dados(DadosPergunta, xDB)

            If xResultado <> ResultadoGravacaoPergunta.OK Then
                Return xResultado
            End If

            ' Exact-match duplicate test; the description has already passed AntiSQLIn in
            ' Checa_Dados before being placed in the query text.
            If xDB.TemRegistros("SELECT ID FROM perguntas_adicionais WHERE descricao = '" & DadosPergunta.Descricao & "'", 0) Then
                Return ResultadoGravacaoPergunta.DescricaoJaExiste
            End If

            ' Insere_Campo calls only queue column values; nothing is written until Atualiza runs.
            xDB.Inicia_Insert("perguntas_adicionais")

            xDB.Insere_Campo("descricao", DadosPergunta.Descricao, TiposCampos.Texto)
            xDB.Insere_Campo("grupo", DadosPergunta.Grupo, TiposCampos.Texto)
            xDB.Insere_Campo("ordem", DadosPergunta.Ordem, TiposCampos.Inteiro)
            xDB.Insere_Campo("tamanho", DadosPergunta.Tamanho, TiposCampos.Inteiro)
            xDB.Insere_Campo("nao_imprimir", DadosPergunta.NaoImprimir, TiposCampos.Logico)

            xDB.Atualiza()

            ' Assigns the return value instead of returning, so the log call below still runs; an
            ' exception from it propagates even though the row is already saved.
            IncluirPergunta = ResultadoGravacaoPergunta.OK

            ' The new ID is found again by description through RetornaID, which relies on the
            ' uniqueness enforced above.
            GeraLog(minhaSESSAO, 43, "ID " & RetornaID(DadosPergunta.Descricao))

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function AlterarPergunta(ByVal PerguntaID As Integer, DadosPergunta As stuPERGUNTA) As PerguntasAdicionais.ResultadoGravacaoPergunta

        Try

            Dim xRestricoes As New RestricoesCadastros(minhaSESSAO)
            If xRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.PerguntasAdicionais, RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoPergunta.OK
            End If

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            Dim xResultado = Checa_Dados(DadosPergunta, xDB)

            If xResultado <> ResultadoGravacaoPergunta.OK Then
                Return xResultado
            End If

            ' Instead of returning early, the result is carried in xResultado and each later step
            ' runs only while it is still OK.
            If Not xDB.TemRegistros("SELECT ID FROM perguntas_adicionais WHERE ID = " & PerguntaID, 0) Then
                xResultado = ResultadoGravacaoPergunta.RegistroNaoEncontrado
            End If

            If xResultado = ResultadoGravacaoPergunta.OK Then
                ' Excludes the row being edited, so saving a question with its own unchanged
                ' description passes: editing row 5 "ALTURA" finds no row with ID <> 5 and that
                ' text, so the result stays OK.
                If xDB.TemRegistros("SELECT ID FROM perguntas_adicionais WHERE ID <> " & PerguntaID & " AND descricao = '" & DadosPergunta.Descricao & "'", 0) Then
                    xResultado = ResultadoGravacaoPergunta.DescricaoJaExiste
                End If
            End If

            If xResultado = ResultadoGravacaoPergunta.OK Then

                xDB.Inicia_Update("perguntas_adicionais")

                xDB.Insere_Campo("descricao", DadosPergunta.Descricao, TiposCampos.Texto)
                xDB.Insere_Campo("grupo", DadosPergunta.Grupo, TiposCampos.Texto)
                xDB.Insere_Campo("ordem", DadosPergunta.Ordem, TiposCampos.Inteiro)
                xDB.Insere_Campo("tamanho", DadosPergunta.Tamanho, TiposCampos.Inteiro)
                xDB.Insere_Campo("nao_imprimir", DadosPergunta.NaoImprimir, TiposCampos.Logico)

                ' Restricts the update to the single row with this ID.
                xDB.Insere_Where("id", PerguntaID, TiposCampos.Inteiro, "=")

                xDB.Atualiza()

                GeraLog(minhaSESSAO, 44, "ID " & PerguntaID)

                xResultado = ResultadoGravacaoPergunta.OK

            End If

            Return xResultado

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function ExcluirPergunta(ByVal PerguntaID As Integer) As ResultadoExclusaoPergunta

        Try

            Dim xRestricoes As New RestricoesCadastros(minhaSESSAO)
            If xRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.PerguntasAdicionais, RestricoesCadastros.TiposAcao.Excluir) Then
                Return ResultadoExclusaoPergunta.OK
            End If

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            ' This method does not call Checa_Dados, so it repeats the zero-user check here, after
            ' the connection is already created.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoPergunta.UsuarioNaoEncontrado
            End If

            ' Deletion is refused while any answer in pessoas_respostas references this question.
            If xDB.TemRegistros("SELECT pergunta_ID FROM pessoas_respostas WHERE pergunta_ID = " & PerguntaID, 0) Then
                Return ResultadoExclusaoPergunta.RegistrosEmPessoasRespostas
            End If

            xDB.Inicia_Delete("perguntas_adicionais")

            xDB.Insere_Where("id", PerguntaID, TiposCampos.Inteiro, "=")

            ' The value returned by Atualiza is compared with zero; zero means no row had this ID,
            ' reported as RegistroNaoEncontrado.
            Dim xRegistros = xDB.Atualiza()

            If xRegistros = 0 Then
                Return ResultadoExclusaoPergunta.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 45, "ID " & PerguntaID)

            Return ResultadoExclusaoPergunta.OK

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns 0 both when the description fails AntiSQLIn and when no row matches, so callers
    ''' cannot tell those cases apart; the text is not trimmed here.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer

        Try

            RetornaID = 0

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            If xDB.AntiSQLIn(Descricao) Then
                Return 0
            End If

            Dim xDT As DataTable = xDB.RetornaTabela("SELECT ID FROM perguntas_adicionais WHERE descricao = '" & Descricao & "'", 0)

            If xDT.Rows.Count > 0 Then
                ' Takes the first row only; uniqueness of the description is kept by
                ' IncluirPergunta and AlterarPergunta.
                RetornaID = CInt(xDT.Rows(0).Item(0))
            End If

            xDT.Dispose()

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Fills DadosPergunta only when a row is found; on False the structure is left as the caller
    ''' passed it.
    ''' </summary>
    Public Function LocalizarPergunta(ByVal PerguntaID As Integer, ByRef DadosPergunta As stuPERGUNTA) As Boolean

        Try

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            Dim xDT = xDB.RetornaTabela("SELECT * FROM perguntas_adicionais WHERE ID = " & PerguntaID, 0)

            If xDT.Rows.Count <> 0 Then

                LoadData(xDT, DadosPergunta)

                xDT.Dispose()

                Return True

            End If

            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Writes only the ordem column, with no restriction check or Checa_Dados validation; it logs
    ''' with the same code, 44, as AlterarPergunta.
    ''' </summary>
    Public Function ConfigurarOrdem(ByVal PerguntaID As Integer, ByVal NovaOrdem As Integer) As Boolean

        Try

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            If Not xDB.TemRegistros("SELECT ID FROM perguntas_adicionais WHERE ID = " & PerguntaID, 0) Then
                Return False
            End If

            xDB.Inicia_Update("perguntas_adicionais")

            xDB.Insere_Campo("ordem", NovaOrdem, TiposCampos.Inteiro)

            xDB.Insere_Where("id", PerguntaID, TiposCampos.Inteiro, "=")

            xDB.Atualiza()

            GeraLog(minhaSESSAO, 44, "ID " & PerguntaID)

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Seventeen inserts through IncluirPergunta with results ignored; a description that already
    ''' exists comes back as DescricaoJaExiste, so repeated calls add no duplicates. NaoImprimir is
    ''' never set, so every default is saved with False.
    ''' </summary>
    Public Sub IncluirPadroes()

        Dim xDP As New stuPERGUNTA

        xDP.Descricao = "COR DA PELE"
        xDP.Grupo = "FISIONOMIA"
        xDP.Ordem = 1
        xDP.Tamanho = 20

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "ALTURA"
        xDP.Grupo = "FISIONOMIA"
        xDP.Ordem = 2
        xDP.Tamanho = 5

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "PESO"
        xDP.Grupo = "FISIONOMIA"
        xDP.Ordem = 3
        xDP.Tamanho = 5

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "TIPO SANGÜINEO"
        xDP.Grupo = "INFO. MEDICA"
        xDP.Ordem = 4
        xDP.Tamanho = 5

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "ALERGIAS"
        xDP.Grupo = "INFO. MEDICA"
        xDP.Ordem = 5
        xDP.Tamanho = 50

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "MEDICAÇÃO EM USO"
        xDP.Grupo = "INFO. MEDICA"
        xDP.Ordem = 6
        xDP.Tamanho = 50

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "DEFICIENCIA FISICA"
        xDP.Grupo = "INFO. MEDICA"
        xDP.Ordem = 7
        xDP.Tamanho = 50

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "FUMANTE (SIM/NAO)"
        xDP.Grupo = "INFO. MEDICA"
        xDP.Ordem = 8
        xDP.Tamanho = 3

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "DATA EXAME MÉDICO ADMISSIONAL"
        xDP.Grupo = "INFO. MEDICA"
        xDP.Ordem = 9
        xDP.Tamanho = 10

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "DATA EXAME MEDICO PERIÓDICO"
        xDP.Grupo = "INFO. MEDICA"
        xDP.Ordem = 10
        xDP.Tamanho = 10

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "FILHOS"
        xDP.Grupo = "GERAL"
        xDP.Ordem = 11
        xDP.Tamanho = 3

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "NOME DO(A) CÔNJUGE"
        xDP.Grupo = "GERAL"
        xDP.Ordem = 12
        xDP.Tamanho = 50

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "GRAU DE ESCOLARIDADE"
        xDP.Grupo = "GERAL"
        xDP.Ordem = 13
        xDP.Tamanho = 50

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "INDICAÇÃO"
        xDP.Grupo = "GERAL"
        xDP.Ordem = 14
        xDP.Tamanho = 70

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "ADVERTÊNCIAS"
        xDP.Grupo = "GERAL"
        xDP.Ordem = 15
        xDP.Tamanho = 70

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "SUSPENSÕES"
        xDP.Grupo = "GERAL"
        xDP.Ordem = 16
        xDP.Tamanho = 70

        Me.IncluirPergunta(xDP)

        xDP.Descricao = "CERTIFICADOS"
        xDP.Grupo = "GERAL"
        xDP.Ordem = 17
        xDP.Tamanho = 70

        Me.IncluirPergunta(xDP)

    End Sub

    ''' <summary>
    ''' Reads row 0 only; grupo is the only column tested for DBNull, and when it is null Data.Grupo
    ''' keeps whatever value the caller's structure already had.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuPERGUNTA)

        With xDT

            Data.ID = CInt(.Rows(0).Item("id"))
            Data.Descricao = CStr(.Rows(0).Item("descricao"))

            If Not IsDBNull(.Rows(0).Item("grupo")) Then
                Data.Grupo = CStr(.Rows(0).Item("grupo"))
            End If

            Data.Ordem = CShort(.Rows(0).Item("ordem"))
            Data.Tamanho = CShort(.Rows(0).Item("tamanho"))

            Data.NaoImprimir = CBool(.Rows(0).Item("nao_imprimir"))

        End With

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure wins: trim, empty description, AntiSQLIn
    ''' on description, then on group, zero size, zero user ID. For example, a description of "   "
    ''' trims to "" and returns DescricaoVazia before any other check. A negative Tamanho passes
    ''' because only zero is rejected.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosPergunta As stuPERGUNTA, ByRef xDB As IDBConnection) As PerguntasAdicionais.ResultadoGravacaoPergunta

        ' The null test keeps Trim from being called on Nothing; a Nothing description then falls
        ' through to DescricaoVazia.
        If Not String.IsNullOrEmpty(DadosPergunta.Descricao) Then
            DadosPergunta.Descricao = DadosPergunta.Descricao.Trim
        End If

        If String.IsNullOrEmpty(DadosPergunta.Descricao) Then
            Return ResultadoGravacaoPergunta.DescricaoVazia
        End If

        If xDB.AntiSQLIn(DadosPergunta.Descricao) Then
            Return ResultadoGravacaoPergunta.DescricaoCaracsInvalidos
        End If

        If xDB.AntiSQLIn(DadosPergunta.Grupo) Then
            Return ResultadoGravacaoPergunta.GrupoCaracsInvalidos
        End If

        If DadosPergunta.Tamanho = 0 Then
            Return ResultadoGravacaoPergunta.TamanhoVazio
        End If

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoPergunta.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoPergunta.OK

    End Function

End Class
