Imports Galnelia.Comum

Partial Public Class Relatorios

    ''' <summary>
    ''' Data of the evaluation comparison (rel_ficha_avaliacao), printed from frmRESPOSTAS_AVALIACAO:
    ''' one row per question, in question order, with the answer of each chosen evaluation in
    ''' resposta1..respostaN (oldest first). DatasFichas returns the evaluation dates in the same
    ''' order; the report shows at most 12. The person and the logo come from the first evaluation.
    ''' </summary>
    Public Function DtRelFichaAvaliacao(ByVal Tipo As TipoRelatorioFichaAvaliacao, ByVal Avaliacoes As List(Of Integer), ByRef DatasFichas() As Date) As stuRELATORIO
        Dim Resultado As stuRELATORIO = Nothing
        Dim xDB As DBA.IDBConnection = Cria_Database(minhaSESSAO)
        Dim sql As New System.Text.StringBuilder

        sql.Append("SELECT avaliacao.id, avaliacao.data, pessoas.nome, pessoas.n_folha, pessoas.empresa_id ")
        sql.Append("FROM avaliacao LEFT JOIN pessoas ON pessoas.id = avaliacao.pessoa_id ")
        ' Builds one placeholder per chosen evaluation from its list position, so ids 7, 3 and 9
        ' give "@avaliacao0, @avaliacao1, @avaliacao2". Sorting by date, then id, fixes the
        ' evaluation order that every later step and answer column follows.
        sql.Append("WHERE avaliacao.id IN (" & String.Join(", ", Avaliacoes.Select(Function(a, n) "@avaliacao" & n)) & ") ")
        sql.Append("ORDER BY avaliacao.data, avaliacao.id")
        xDB.PreparaSelectComando(sql.ToString, 12)
        ' The parameter names must match the placeholders above index for index, or the query
        ' would be left with unbound names.
        For n As Integer = 0 To Avaliacoes.Count - 1
            xDB.Insere_Parametro("@avaliacao" & n, Avaliacoes(n), DBA.TiposCampos.Inteiro)
        Next
        Dim dtAvaliacoes As DataTable = xDB.RetornaSelectComando()

        ' Sizes the dates to the evaluations found but never below one slot. With no match, one
        ' date stays at its default and one empty answer column is still created.
        ReDim DatasFichas(Math.Max(dtAvaliacoes.Rows.Count, 1) - 1)

        Dim questoes As New List(Of stQUESTOES_RESPOSTA)
        Dim dtQuestoes As DataTable = xDB.RetornaTabela("SELECT id, descricao, ordem FROM avaliacao_questoes ORDER BY ordem, descricao", 0)
        ' Maps each question id to its position in questoes, so an answer row can find its
        ' question without a search.
        Dim indice As New Dictionary(Of Integer, Integer)

        For Each q As DataRow In dtQuestoes.Rows
            ' Taken before Add, the count equals the index the new question is about to occupy.
            indice(CInt(q("id"))) = questoes.Count
            questoes.Add(New stQUESTOES_RESPOSTA With {.Nome = q("descricao").ToString, .Ordem = If(IsDBNull(q("ordem")), 0, CInt(q("ordem"))), .Repostas = New List(Of Decimal?)})
        Next

        For i As Integer = 0 To dtAvaliacoes.Rows.Count - 1
            DatasFichas(i) = CDate(dtAvaliacoes.Rows(i)("data"))

            ' Each question first gets an empty slot for evaluation i, so Repostas(i) exists
            ' before answers are written and unanswered questions stay Nothing.
            For Each q As stQUESTOES_RESPOSTA In questoes
                q.Repostas.Add(Nothing)
            Next

            xDB.PreparaSelectComando("SELECT questao_id, resposta FROM avaliacao_respostas WHERE avaliacao_id = @avaliacao_id")
            xDB.Insere_Parametro("@avaliacao_id", CInt(dtAvaliacoes.Rows(i)("id")), DBA.TiposCampos.Inteiro)
            Dim dtRespostas As DataTable = xDB.RetornaSelectComando()
            For Each r As DataRow In dtRespostas.Rows
                ' Answers whose question is not in avaliacao_questoes, and null answers, are
                ' skipped and leave their slot empty.
                If indice.ContainsKey(CInt(r("questao_id"))) AndAlso Not IsDBNull(r("resposta")) Then
                    questoes(indice(CInt(r("questao_id")))).Repostas(i) = CDec(r("resposta"))
                End If
            Next
        Next

        Dim tab As New DataTable("avaliacao")
        tab.Columns.Add("nome", GetType(String))
        tab.Columns.Add("n_folha", GetType(String))
        tab.Columns.Add("questao", GetType(String))
        tab.Columns.Add("ordem", GetType(Integer))
        ' One Decimal column per date slot. Slot i of Repostas fills column i + 1, so resposta1
        ' holds the oldest evaluation.
        For i As Integer = 1 To DatasFichas.Length
            tab.Columns.Add("resposta" & i, GetType(Decimal))
        Next

        Dim nome As String = ""
        Dim nFolha As String = ""
        ' Company 1 supplies the logo when no evaluation was found or the first person has no
        ' company.
        Dim empresaID As Integer = 1
        If dtAvaliacoes.Rows.Count > 0 Then
            nome = dtAvaliacoes.Rows(0)("nome").ToString
            nFolha = dtAvaliacoes.Rows(0)("n_folha").ToString
            If Not IsDBNull(dtAvaliacoes.Rows(0)("empresa_id")) Then empresaID = CInt(dtAvaliacoes.Rows(0)("empresa_id"))
        End If

        For Each q As stQUESTOES_RESPOSTA In questoes
            Dim linha As DataRow = tab.NewRow
            linha("nome") = nome
            linha("n_folha") = nFolha
            linha("questao") = q.Nome
            linha("ordem") = q.Ordem
            For i As Integer = 0 To q.Repostas.Count - 1
                ' A missing answer leaves its cell DBNull rather than zero.
                If q.Repostas(i).HasValue Then linha("resposta" & (i + 1)) = q.Repostas(i).Value
            Next
            tab.Rows.Add(linha)
        Next

        Resultado.DT = tab
        Resultado.Logo = New Empresas(minhaSESSAO).RetornaLogo(empresaID)
        Return Resultado
    End Function

End Class
