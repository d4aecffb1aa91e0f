' Stores and edits anamnesis forms, their reusable questions, each question's answer alternatives
' and the answers given on each form, across the tables anamnese, anamnese_questoes,
' anamnese_alternativas and anamnese_respostas. Each write method gets a connection from
' Cria_Database with the stored session, then builds one statement at a time with Inicia_Insert,
' Inicia_Update or Inicia_Delete, Insere_Campo and Insere_Where, and runs it with Atualiza. The
' Incluir and Alterar methods first run a private Checa validator, which returns the first failing
' check as a result enum and rejects work when the session user's ID is 0. Reads go through
' Consultas.RetornaTabela and private LoadData helpers that turn NULL columns into 0, empty text
' or Date.MinValue. Questions carry an ordem column: new ones get max plus one, and deleting a
' question renumbers the rest from 1.
Imports Galnelia.Comum
Imports Galnelia.DBA

''' <summary>
''' Holds no state besides the session, and each method opens its own connection. Callers may invoke
''' methods in any order, but answers and alternatives depend on ids produced by earlier inserts.
''' </summary>
Public Class FichaAnamnese

    ''' <summary>
    ''' Supplies the connection factory, the current user whose ID gates writes and fills the audit
    ''' columns, and the TraduzPalavra translation used when seeding default questions.
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' The session is kept as given and read on every call, including DadosUsuario.ID for the
    ''' permission checks.
    ''' </summary>
    Public Sub New(ByVal DLLSessao As Sessao)

        minhaSESSAO = DLLSessao

    End Sub

    ''' <summary>
    ''' One form per person per date: the validator rejects a second form for the same PessoaID and
    ''' Data. ID 0 marks an unsaved form, and InstrutorID 0 means no instructor, written as NULL.
    ''' </summary>
    Public Structure stFichaAnamnese
        Dim ID As Integer
        Dim PessoaID As Integer
        Dim Data As Date
        Dim InstrutorID As Integer
        ''' <summary>
        ''' Filled only by LoadDataFichaAnamnese from the creation and alteration audit columns.
        ''' Writes ignore it and take the user from the session and the time from Now.
        ''' </summary>
        Dim ControleReg As ControleDeRegistro
    End Structure

    ''' <summary>
    ''' Ordem is not taken from the caller when saving: inserts compute it with
    ''' RetornaNovaOrdemQuestao, and only AlteraOrdemQuestao changes it later.
    ''' </summary>
    Structure stFichaAnamneseQuestao
        Dim ID As Integer
        Dim Descricao As String
        Dim Ordem As Integer
    End Structure

    ''' <summary>
    ''' TipoCampo decides the other rules. A TextBox needs a positive Tamanho and may have an empty
    ''' Descricao; the other types need a Descricao and their Tamanho is stored as NULL.
    ''' </summary>
    Structure stFichaAnamneseAlternativa
        Dim ID As Integer
        Dim AnamneseQuestaoID As Integer
        Dim TipoCampo As TipoCampo
        Dim Descricao As String
        ''' <summary>
        ''' Persisted only for TextBox alternatives. For the other types the column is NULL, and
        ''' LoadDataFichaAnamneseAlternativa reads that back as 0.
        ''' </summary>
        Dim Tamanho As Integer
    End Structure

    ''' <summary>
    ''' Links one form (AnamneseID) to one alternative (AlternativaID) with the answer text.
    ''' InsereRespostaAnamnese does not check for an existing pair.
    ''' </summary>
    Structure stFichaAnamneseResposta
        Dim AnamneseID As Integer
        Dim AlternativaID As Integer
        Dim Resposta As String
    End Structure

    ''' <summary>
    ''' ChecaDadosFichaAnamnese tests in the order UsuarioNaoEncontrado, PessoaVazia, DataVazia,
    ''' DataJaExiste. RegistroNaoEncontrado comes only from AlterarFichaAnamnese, when the update
    ''' touches no row.
    ''' </summary>
    Enum ResultadoGravacaoFichaAnamnese
        OK
        PessoaVazia
        DataVazia
        DataJaExiste
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' UsuarioNaoEncontrado is checked before any delete runs. RegistroNaoEncontrado is returned
    ''' after the answer rows have already been deleted.
    ''' </summary>
    Enum ResultadoExclusaoFichaAnamnese
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' The validator reports in the order UsuarioNaoEncontrado, DescricaoVazia,
    ''' DescricaoCaracteresInvalidos, DescricaoJaExiste. It trims and truncates the description
    ''' before these tests.
    ''' </summary>
    Public Enum ResultadoGravacaoFichaAnamneseQuestao
        OK
        DescricaoCaracteresInvalidos
        DescricaoVazia
        DescricaoJaExiste
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' RegistrosEmAnamneseRespostas blocks deleting a question while any saved answer points at one
    ''' of its alternatives. In that case nothing is deleted.
    ''' </summary>
    Public Enum ResultadoExclusaoFichaAnamneseQuestao
        OK
        RegistrosEmAnamneseRespostas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' The checks run in the order UsuarioNaoEncontrado, AnamneseQuestaoVazia, TamanhoVazio,
    ''' DescricaoVazia, DescricaoCaracteresInvalidos. There is no duplicate check for alternatives,
    ''' so RegistroNaoEncontrado comes only from the update.
    ''' </summary>
    Enum ResultadoGravacaoFichaAnamneseAlternativa
        OK
        AnamneseQuestaoVazia
        DescricaoVazia
        DescricaoCaracteresInvalidos
        TamanhoVazio
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' RegistrosEmAnamneseRespostas is returned, with nothing deleted, when any answer references
    ''' the alternative.
    ''' </summary>
    Public Enum ResultadoExclusaoFichaAnamneseAlternativa
        OK
        RegistrosEmAnamneseRespostas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Saved with CInt into tipo_campo and read back with CType. The implicit values follow
    ''' declaration order (TextBox 0, CheckBox 1, OptionBox 2), so reordering or inserting members
    ''' would change how stored rows are read.
    ''' </summary>
    Public Enum TipoCampo
        TextBox
        CheckBox
        OptionBox
    End Enum

    ''' <summary>
    ''' Inserts a new form header only. Answers are added separately through InsereRespostaAnamnese,
    ''' and the new id is not returned; RetornaAnamneseID can find it from the person and date.
    ''' </summary>
    Public Function IncluirFichaAnamnese(ByVal Dados As stFichaAnamnese) As ResultadoGravacaoFichaAnamnese

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        ' Dados is passed ByVal, so this sets ID only on the local copy. With ID 0, the duplicate
        ' query's "id <> 0" compares against every stored form of the same person and date.
        Dados.ID = 0

        'Checa se dados são válidos
        Dim Resultado As ResultadoGravacaoFichaAnamnese
        Resultado = ChecaDadosFichaAnamnese(Dados, xDB)

        If Resultado <> ResultadoGravacaoFichaAnamnese.OK Then
            Return Resultado
        End If

        'Executa a gravação
        xDB.Inicia_Insert("anamnese")
        xDB.Insere_Campo("pessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("data", Dados.Data, TiposCampos.Data)
        ' Any value of 0 or below is stored as NULL. LoadDataFichaAnamnese maps NULL back to 0, so
        ' "no instructor" round-trips as 0.
        If Dados.InstrutorID > 0 Then
            xDB.Insere_Campo("instrutor_id", Dados.InstrutorID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("instrutor_id", DBNull.Value, TiposCampos.Inteiro)
        End If
        ' Creation audit columns come from the session user and the local clock. An update never
        ' rewrites them.
        xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
        xDB.Insere_Campo("criacao_data", Now, TiposCampos.Data)
        xDB.Atualiza()

        ' RetornaUltimoID must be read after Atualiza has inserted the row, so that the id written
        ' to the log is the new form's id.
        GeraLog(minhaSESSAO, 172, "ID = " & xDB.RetornaUltimoID("anamnese").ToString)

        Return ResultadoGravacaoFichaAnamnese.OK

    End Function

    ''' <summary>
    ''' Rewrites person, date and instructor of form xID. The ID of Dados is overwritten with xID,
    ''' so a caller does not need to set it.
    ''' </summary>
    Public Function AlterarFichaAnamnese(ByVal xID As Integer, ByVal Dados As stFichaAnamnese) As ResultadoGravacaoFichaAnamnese

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        ' Setting ID before validation makes the duplicate check skip the form itself. For
        ' example, re-saving form 7 with its own date is OK, but moving it to a date that form 9
        ' of the same person already uses returns DataJaExiste.
        Dados.ID = xID

        'Checa se dados são válidos
        Dim Resultado As ResultadoGravacaoFichaAnamnese
        Resultado = ChecaDadosFichaAnamnese(Dados, xDB)

        If Resultado <> ResultadoGravacaoFichaAnamnese.OK Then
            Return Resultado
        End If

        'Executa a gravação
        xDB.Inicia_Update("anamnese")
        xDB.Insere_Campo("pessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("data", Dados.Data, TiposCampos.Data)
        If Dados.InstrutorID > 0 Then
            xDB.Insere_Campo("instrutor_id", Dados.InstrutorID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("instrutor_id", DBNull.Value, TiposCampos.Inteiro)
        End If
        ' Only the alteration audit columns are written here. The creation values set by
        ' IncluirFichaAnamnese are kept.
        xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
        xDB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro)

        ' A zero result from Atualiza is treated as "no row had this id". The method returns
        ' before logging, so a missing form leaves no log entry.
        If xDB.Atualiza = 0 Then
            Return ResultadoGravacaoFichaAnamnese.RegistroNaoEncontrado
        End If

        GeraLog(minhaSESSAO, 173, "ID = " & xID.ToString)

        Return ResultadoGravacaoFichaAnamnese.OK

    End Function

    ''' <summary>
    ''' Deletes a form together with its answers. There is no validator for deletions, so the user
    ''' check is done inline.
    ''' </summary>
    Public Function ExcluirFichaAnamnese(xID As Integer) As ResultadoExclusaoFichaAnamnese

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoFichaAnamnese.UsuarioNaoEncontrado
        End If

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        ' Answers are removed before the form row, so no anamnese_respostas row is left pointing
        ' at a deleted anamnese id.
        xDB.Inicia_Delete("anamnese_respostas")
        xDB.Insere_Where("anamnese_id", xID, TiposCampos.Inteiro)
        xDB.Atualiza()

        xDB.Inicia_Delete("anamnese")
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro)

        ' Only the outcome of the second statement decides RegistroNaoEncontrado. Deleting answers
        ' of a non-existent form simply affects nothing.
        If xDB.Atualiza = 0 Then
            Return ResultadoExclusaoFichaAnamnese.RegistroNaoEncontrado
        End If

        GeraLog(minhaSESSAO, 174, "ID = " & xID.ToString)

        Return ResultadoExclusaoFichaAnamnese.OK

    End Function

    ''' <summary>
    ''' Returns True and fills Dados from the first matching row. On False, Dados is left exactly as
    ''' the caller passed it.
    ''' </summary>
    Public Function LocalizarFichaAnamnese(xID As Integer, ByRef Dados As stFichaAnamnese) As Boolean

        Dim cnsSQL As Consultas
        cnsSQL = New Consultas(minhaSESSAO)

        ' The Return inside the Using block still disposes the DataTable before the method exits.
        Using tabela As DataTable = cnsSQL.RetornaTabela("select * from anamnese where id = " + xID.ToString, 0, False)

            If tabela.Rows.Count > 0 Then
                LoadDataFichaAnamnese(tabela.Rows(0), Dados)
                Return True
            End If

        End Using

        Return False

    End Function

    ''' <summary>
    ''' Returns the id of the form for this person on this date, or 0 when there is none. Because
    ''' the validator allows only one form per person and date, at most one row is expected.
    ''' </summary>
    Public Function RetornaAnamneseID(Data As Date, PessoaID As Integer) As Integer

        Dim xSQL As Consultas
        xSQL = New Consultas(minhaSESSAO)

        Dim Resultado As Integer = 0

        ' DataSQL renders the date in the form the query text expects. Matching is therefore by
        ' equality with the stored date value, not by calendar day ranges.
        Using dt As DataTable = xSQL.RetornaTabela("select id from anamnese where data = " + xSQL.DataSQL(Data) + " and pessoa_id = " + PessoaID.ToString, 0, False)

            If dt.Rows.Count > 0 Then
                Resultado = dt.Rows(0)("id")
            End If

        End Using

        Return Resultado

    End Function

    ''' <summary>
    ''' Adds a question at the end of the ordering. For example, with stored orders 1, 2 and 3 the
    ''' new question gets 4, and in an empty table it gets 1.
    ''' </summary>
    Public Function IncluirFichaAnamneseQuestao(ByVal Dados As stFichaAnamneseQuestao) As ResultadoGravacaoFichaAnamneseQuestao

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        ' ID 0 makes the duplicate-description check compare against every existing question. The
        ' trimmed, truncated description set by the validator is what gets inserted, because Dados
        ' is passed ByRef to it.
        Dados.ID = 0

        'Checa se dados são válidos
        Dim Resultado As ResultadoGravacaoFichaAnamneseQuestao
        Resultado = ChecaDadosFichaAnamneseQuestao(Dados, xDB)

        If Resultado <> ResultadoGravacaoFichaAnamneseQuestao.OK Then
            Return Resultado
        End If

        'Executa a gravação
        xDB.Inicia_Insert("anamnese_questoes")
        xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
        ' The order is computed only after validation passes, just before the insert, so a
        ' rejected question does not consume a position.
        xDB.Insere_Campo("ordem", RetornaNovaOrdemQuestao(), TiposCampos.Inteiro)
        xDB.Atualiza()

        GeraLog(minhaSESSAO, 175, "ID = " & xDB.RetornaUltimoID("anamnese_questoes").ToString)

        Return ResultadoGravacaoFichaAnamneseQuestao.OK

    End Function

    ''' <summary>
    ''' Changes only the description. Position is kept, and AlteraOrdemQuestao is the way to move a
    ''' question.
    ''' </summary>
    Public Function AlterarFichaAnamneseQuestao(ByVal xID As Integer, ByVal Dados As stFichaAnamneseQuestao) As ResultadoGravacaoFichaAnamneseQuestao

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        ' Lets the duplicate check ignore this question's own row, so saving an unchanged or
        ' re-cased description of the same question is accepted.
        Dados.ID = xID

        'Checa se dados são válidos
        Dim Resultado As ResultadoGravacaoFichaAnamneseQuestao
        Resultado = ChecaDadosFichaAnamneseQuestao(Dados, xDB)

        If Resultado <> ResultadoGravacaoFichaAnamneseQuestao.OK Then
            Return Resultado
        End If

        'Executa a gravação
        xDB.Inicia_Update("anamnese_questoes")
        xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro)

        If xDB.Atualiza = 0 Then
            Return ResultadoGravacaoFichaAnamneseQuestao.RegistroNaoEncontrado
        End If

        GeraLog(minhaSESSAO, 176, "ID = " & xID.ToString)

        Return ResultadoGravacaoFichaAnamneseQuestao.OK

    End Function


    ''' <summary>
    ''' Refuses when answers exist for the question's alternatives. Otherwise it deletes the
    ''' alternatives, then the question, then renumbers the remaining questions so ordem is again
    ''' 1..n. For example, after deleting the question at position 2 out of 1, 2, 3, 4, the
    ''' remaining rows become 1, 2, 3.
    ''' </summary>
    Public Function ExcluirFichaAnamneseQuestao(xID As Integer) As ResultadoExclusaoFichaAnamneseQuestao

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoFichaAnamneseQuestao.UsuarioNaoEncontrado
        End If

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        ' The subquery collects every alternative of the question, so a single answer to any one
        ' of them blocks the deletion.
        If xDB.TemRegistros("select alternativa_id from anamnese_respostas where alternativa_id in (select id from anamnese_alternativas where anamnese_questao_id = " & xID.ToString & ")", 0) Then
            Return ResultadoExclusaoFichaAnamneseQuestao.RegistrosEmAnamneseRespostas
        End If

        ' Alternatives are deleted before their question, so none is left with an
        ' anamnese_questao_id that no longer exists.
        xDB.Inicia_Delete("anamnese_alternativas")
        xDB.Insere_Where("anamnese_questao_id", xID, TiposCampos.Inteiro)
        xDB.Atualiza()

        xDB.Inicia_Delete("anamnese_questoes")
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro)

        If xDB.Atualiza = 0 Then
            Return ResultadoExclusaoFichaAnamneseQuestao.RegistroNaoEncontrado
        End If

        GeraLog(minhaSESSAO, 177, "ID = " & xID.ToString)

        ' Runs only after a successful delete and log. Rows are read in their current ordem and
        ' given i + 1, which closes gaps while keeping the relative order. Each AlteraOrdemQuestao
        ' call opens its own connection.
        Using dt As DataTable = xDB.RetornaTabela("select id from anamnese_questoes order by ordem", 0)

            For i As Integer = 0 To dt.Rows.Count - 1

                AlteraOrdemQuestao(dt.Rows(i)("id"), i + 1)

            Next

        End Using

        Return ResultadoExclusaoFichaAnamneseQuestao.OK

    End Function


    ''' <summary>
    ''' Same contract as LocalizarFichaAnamnese: True with Dados filled from the first row, False
    ''' with Dados untouched.
    ''' </summary>
    Public Function LocalizarFichaAnamneseQuestao(xID As Integer, ByRef Dados As stFichaAnamneseQuestao) As Boolean

        Dim cnsSQL As Consultas
        cnsSQL = New Consultas(minhaSESSAO)

        Using tabela As DataTable = cnsSQL.RetornaTabela("select * from anamnese_questoes where id = " + xID.ToString, 0, False)

            If tabela.Rows.Count > 0 Then
                LoadDataFichaAnamneseQuestao(tabela.Rows(0), Dados)
                Return True
            End If

        End Using

        Return False

    End Function

    ''' <summary>
    ''' Finds a question by description, ignoring case on both sides (ucase in SQL, ToUpper here),
    ''' and returns 0 when none matches. Single quotes are doubled so they stay inside the literal.
    ''' </summary>
    Public Function RetornaQuestaoID(ByVal Descricao As String) As Integer

        Dim xSQL As Consultas
        xSQL = New Consultas(minhaSESSAO)

        Dim Resultado As Integer = 0

        ' The description is compared as given, without the trim or 100-character cut that the
        ' validator applies before saving.
        Using dt As DataTable = xSQL.RetornaTabela("select id from anamnese_questoes where ucase(descricao) = '" + Descricao.ToUpper().Replace("'", "''") + "'", 0, False)

            If dt.Rows.Count > 0 Then
                Resultado = dt.Rows(0)("id")
            End If

        End Using

        Return Resultado

    End Function

    ''' <summary>
    ''' Seeds a fixed set of questions and their alternatives. For each question it inserts the
    ''' question and, only when that returns OK, looks up its id and inserts the alternatives. A
    ''' question that already exists returns DescricaoJaExiste and its alternatives are skipped, so
    ''' running this again adds nothing for those questions. The results of the alternative inserts
    ''' are not checked.
    ''' </summary>
    Public Sub IncluirQuestoesPadrao()

        Dim aqAnamneseQuestao As stFichaAnamneseQuestao
        ' One structure is reused for every question. Only Descricao changes between calls, and
        ' IncluirFichaAnamneseQuestao resets ID to 0 on its own copy.
        aqAnamneseQuestao = New stFichaAnamneseQuestao
        ' Reused for every alternative. Each With block sets all four fields that validation and
        ' insertion read, so nothing carries over from the previous alternative.
        Dim aqAnamneseAlternativa As stFichaAnamneseAlternativa
        Dim Resultado As ResultadoGravacaoFichaAnamneseQuestao
        Dim QuestaoID As Integer

        ' All texts go through TraduzPalavra, so the stored descriptions follow the session's
        ' translation. The lookup below reuses the same variable, so it searches for the same
        ' translated text.
        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Ingestão de Bebidas Alcoólicas")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            ' Needed because IncluirFichaAnamneseQuestao returns only a status. The matching is
            ' case-insensitive, the same rule that the duplicate check enforces.
            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Frequente")
                ' Tamanho 0 is harmless for OptionBox: validation ignores it and the insert writes
                ' NULL for any non-TextBox alternative.
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            ' Alternatives are inserted in this sequence. No ordering column exists for them, so
            ' the order they appear in later depends on how the database returns rows.
            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Ocasional")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Não")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Fumo")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Sim")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Não")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Medicamentos")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Sim")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Não")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Se sim, quais?")
                ' A TextBox must have Tamanho above 0 to pass validation. The 50 here is stored in
                ' the tamanho column.
                .TipoCampo = TipoCampo.TextBox
                .Tamanho = 50
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Sono")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Mais de 8 Horas")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("8 Horas")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Menos de 8 Horas")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Prática de Esportes")
        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Sim")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Não")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Se sim, quais?")
                .TipoCampo = TipoCampo.TextBox
                .Tamanho = 50
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Prática de Ginástica")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Sim")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Não")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Se sim, qual modalidade?")
                .TipoCampo = TipoCampo.TextBox
                .Tamanho = 50
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Faz Dieta")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Sim")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Não")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Se sim, qual?")
                .TipoCampo = TipoCampo.TextBox
                .Tamanho = 50
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Acompanhamento Médico")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Sim")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Não")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Se sim, qual?")
                .TipoCampo = TipoCampo.TextBox
                .Tamanho = 50
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Incidência de Problemas")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Fratura/Cirurgia/Lesão")
                ' CheckBox alternatives, unlike the OptionBox groups above, allow several of them
                ' to be chosen for one question.
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Cardíaco")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Circulatório")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Endócrino")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Ortopédico")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Respiratório")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Enxaquecas")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Bronquite-Asma")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Portador de")
        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Placa/Pinos/Próteses")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Marca Passo")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Filhos")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Sim")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Não")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Se sim, quantos?")
                .TipoCampo = TipoCampo.TextBox
                ' Tamanho 10 is stored for this short text field, the only TextBox in this
                ' question.
                .Tamanho = 10
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Perfil Morfológico - Estrutura Corporal")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Grande")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Média")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Delgada")
                .TipoCampo = TipoCampo.OptionBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Peso Atual")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                ' As a TextBox with Tamanho 10, this alternative passes validation whatever the
                ' translation returns, since only non-TextBox alternatives require a description.
                .Descricao = minhaSESSAO.TraduzPalavra("")
                .TipoCampo = TipoCampo.TextBox
                .Tamanho = 10
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Altura")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("")
                .TipoCampo = TipoCampo.TextBox
                .Tamanho = 10
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Avaliação")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Edemas")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Flacidez")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Varizes")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Dores")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Estrias")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("Câimbras")
                .TipoCampo = TipoCampo.CheckBox
                .Tamanho = 0
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Objetivos do Aluno")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("")
                .TipoCampo = TipoCampo.TextBox
                ' The two free-text questions at the end get the largest field size used here,
                ' 100. That equals the cut the validator applies to descriptions, not to answers.
                .Tamanho = 100
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

        aqAnamneseQuestao.Descricao = minhaSESSAO.TraduzPalavra("Orientação Complementar para o Aluno")

        Resultado = IncluirFichaAnamneseQuestao(aqAnamneseQuestao)

        If Resultado = ResultadoGravacaoFichaAnamneseQuestao.OK Then

            QuestaoID = RetornaQuestaoID(aqAnamneseQuestao.Descricao)

            With aqAnamneseAlternativa
                .AnamneseQuestaoID = QuestaoID
                .Descricao = minhaSESSAO.TraduzPalavra("")
                .TipoCampo = TipoCampo.TextBox
                .Tamanho = 100
            End With

            IncluirFichaAnamneseAlternativa(aqAnamneseAlternativa)

        End If

    End Sub

    ''' <summary>
    ''' Adds an alternative to an existing question id. There is no log entry and no duplicate
    ''' check, so calling it twice with the same data creates two rows.
    ''' </summary>
    Public Function IncluirFichaAnamneseAlternativa(ByVal Dados As stFichaAnamneseAlternativa) As ResultadoGravacaoFichaAnamneseAlternativa

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        'Checa se dados são válidos
        Dim Resultado As ResultadoGravacaoFichaAnamneseAlternativa
        ' Dados is passed ByRef, so the trimmed and possibly truncated description from validation
        ' is what the insert writes.
        Resultado = ChecaDadosFichaAnamneseAlternativa(Dados, xDB)

        If Resultado <> ResultadoGravacaoFichaAnamneseAlternativa.OK Then
            Return Resultado
        End If

        'Executa a gravação
        xDB.Inicia_Insert("anamnese_alternativas")
        xDB.Insere_Campo("anamnese_questao_id", Dados.AnamneseQuestaoID, TiposCampos.Inteiro)
        ' The enum is stored as its integer value, which LoadDataFichaAnamneseAlternativa casts
        ' back with CType.
        xDB.Insere_Campo("tipo_campo", CInt(Dados.TipoCampo), TiposCampos.Inteiro)
        xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
        ' For example, an OptionBox sent with Tamanho 0 or 30 stores NULL, while a TextBox with
        ' Tamanho 50 stores 50.
        If Dados.TipoCampo = TipoCampo.TextBox Then
            xDB.Insere_Campo("tamanho", Dados.Tamanho, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("tamanho", DBNull.Value, TiposCampos.Inteiro)
        End If
        xDB.Atualiza()

        Return ResultadoGravacaoFichaAnamneseAlternativa.OK

    End Function


    ''' <summary>
    ''' Rewrites every column of alternative xID, including anamnese_questao_id, so this can also
    ''' move an alternative to another question. Answers already saved keep pointing at the same
    ''' alternative id.
    ''' </summary>
    Public Function AlterarFichaAnamneseAlternativa(ByVal xID As Integer, ByVal Dados As stFichaAnamneseAlternativa) As ResultadoGravacaoFichaAnamneseAlternativa

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        'Checa se dados são válidos
        Dim Resultado As ResultadoGravacaoFichaAnamneseAlternativa
        Resultado = ChecaDadosFichaAnamneseAlternativa(Dados, xDB)

        If Resultado <> ResultadoGravacaoFichaAnamneseAlternativa.OK Then
            Return Resultado
        End If

        'Executa a gravação
        xDB.Inicia_Update("anamnese_alternativas")
        xDB.Insere_Campo("anamnese_questao_id", Dados.AnamneseQuestaoID, TiposCampos.Inteiro)
        xDB.Insere_Campo("tipo_campo", CInt(Dados.TipoCampo), TiposCampos.Inteiro)
        xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
        If Dados.TipoCampo = TipoCampo.TextBox Then
            xDB.Insere_Campo("tamanho", Dados.Tamanho, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("tamanho", DBNull.Value, TiposCampos.Inteiro)
        End If
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro)

        ' A zero result from Atualiza means no alternative has id xID.
        If xDB.Atualiza = 0 Then
            Return ResultadoGravacaoFichaAnamneseAlternativa.RegistroNaoEncontrado
        End If

        Return ResultadoGravacaoFichaAnamneseAlternativa.OK

    End Function

    ''' <summary>
    ''' Deletes one alternative unless an answer references it. Unlike question deletion, there is
    ''' no renumbering and no log entry.
    ''' </summary>
    Public Function ExcluirFichaAnamneseAlternativa(xID As Integer) As ResultadoExclusaoFichaAnamneseAlternativa

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoFichaAnamneseAlternativa.UsuarioNaoEncontrado
        End If

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        ' xID is concatenated into the query, implicitly converted to text by the & operator.
        If xDB.TemRegistros("select alternativa_id from anamnese_respostas where alternativa_id = " & xID, 0) Then
            Return ResultadoExclusaoFichaAnamneseAlternativa.RegistrosEmAnamneseRespostas
        End If

        xDB.Inicia_Delete("anamnese_alternativas")
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro)

        If xDB.Atualiza = 0 Then
            Return ResultadoExclusaoFichaAnamneseAlternativa.RegistroNaoEncontrado
        End If

        Return ResultadoExclusaoFichaAnamneseAlternativa.OK

    End Function


    Public Function LocalizarFichaAnamneseAlternativa(xID As Integer, ByRef Dados As stFichaAnamneseAlternativa) As Boolean

        Dim cnsSQL As Consultas
        cnsSQL = New Consultas(minhaSESSAO)

        Using tabela As DataTable = cnsSQL.RetornaTabela("select * from anamnese_alternativas where id = " + xID.ToString, 0, False)

            If tabela.Rows.Count > 0 Then
                LoadDataFichaAnamneseAlternativa(tabela.Rows(0), Dados)
                Return True
            End If

        End Using

        Return False

    End Function


    ''' <summary>
    ''' Builds an in-memory table (id, descricao, tipo) listing a question's alternatives for
    ''' display. The tipo column holds a Portuguese label chosen from tipo_campo. Rows come out in
    ''' the order the query returns them, since it has no order by.
    ''' </summary>
    Public Function RetornaLigacoesQuestoesAlternativas(QuestaoID As Integer) As DataTable

        Dim Resultado As New DataTable
        Dim xSQL As Consultas
        xSQL = New Consultas(minhaSESSAO)
        ' Declared outside the loop, so a row whose tipo_campo matches none of the three cases
        ' keeps the previous row's label, or the empty string for the first row.
        Dim Tipo As String = String.Empty

        Resultado.Columns.Add("id", GetType(Int32))
        Resultado.Columns.Add("descricao", GetType(String))
        Resultado.Columns.Add("tipo", GetType(String))

        ' Preenche tabela com os dados
        Dim dtAlternativas As DataTable = xSQL.RetornaTabela("select id, descricao, tipo_campo from anamnese_alternativas where anamnese_questao_id = " + QuestaoID.ToString, , False)
        Dim AlternativaId As Integer
        Dim Descricao As String

        Using dtAlternativas

            For Each row As DataRow In dtAlternativas.Rows

                AlternativaId = row("id")

                ' NULL descriptions, which can occur only for TextBox alternatives, become empty
                ' text so the String column never receives DBNull.
                If row("descricao") Is DBNull.Value Then
                    Descricao = String.Empty
                Else
                    Descricao = row("descricao").ToString
                End If

                Select Case CInt(row("tipo_campo"))
                    Case TipoCampo.TextBox
                        Tipo = "Campo Texto"
                    Case TipoCampo.CheckBox
                        Tipo = "Caixa de Seleção"
                    Case TipoCampo.OptionBox
                        Tipo = "Caixa de Opção"
                End Select

                Resultado.Rows.Add(AlternativaId, Descricao, Tipo)

            Next

        End Using

        Return Resultado

    End Function

    ''' <summary>
    ''' Removes every answer of a form, with no user check or log. InsereRespostaAnamnese does no
    ''' duplicate check, so clearing first is what keeps a single row per alternative when a form's
    ''' answers are saved again.
    ''' </summary>
    Public Sub ApagaRespostasAnamnese(AnamneseID As Integer)

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        xDB.Inicia_Delete("anamnese_respostas")
        xDB.Insere_Where("anamnese_id", AnamneseID, TiposCampos.Inteiro)
        xDB.Atualiza()

    End Sub

    ''' <summary>
    ''' Appends one answer row. It checks neither the user, nor that the form and alternative exist,
    ''' nor whether an answer for the pair is already stored.
    ''' </summary>
    Public Sub InsereRespostaAnamnese(ByVal Dados As stFichaAnamneseResposta)

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        ' Dados is passed ByVal, so the quote handling changes only this copy; the caller's
        ' structure keeps its original text.
        Dados.Resposta = xDB.CorrigeAspasSQL(Dados.Resposta)

        xDB.Inicia_Insert("anamnese_respostas")
        xDB.Insere_Campo("anamnese_id", Dados.AnamneseID, TiposCampos.Inteiro)
        xDB.Insere_Campo("alternativa_id", Dados.AlternativaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("resposta", Dados.Resposta, TiposCampos.Texto)
        xDB.Atualiza()

    End Sub


    ''' <summary>
    ''' Returns the stored answer for one form and alternative, or empty text when there is no row
    ''' or the value is NULL. A blank answer and a missing answer therefore look the same.
    ''' </summary>
    Public Function RetornaRespostaAnamnese(AnamneseID As Integer, AlternativaID As Integer) As String

        Dim Resposta As String = String.Empty
        Dim cnsSQL As Consultas
        cnsSQL = New Consultas(minhaSESSAO)

        Using tabela As DataTable = cnsSQL.RetornaTabela("select resposta from anamnese_respostas where anamnese_id = " + AnamneseID.ToString + " and alternativa_id = " + AlternativaID.ToString, 0, False)

            ' AndAlso keeps the DBNull test from reading Rows(0) when the table is empty. With
            ' duplicate rows for the pair, only the first one returned is used.
            If tabela.Rows.Count > 0 AndAlso tabela.Rows(0)("resposta") IsNot DBNull.Value Then
                Resposta = tabela.Rows(0)("resposta").ToString
            End If

        End Using

        Return Resposta

    End Function

    ''' <summary>
    ''' Sets the position of one question with no uniqueness check. Swapping two questions needs two
    ''' calls, and ExcluirFichaAnamneseQuestao relies on this to renumber.
    ''' </summary>
    Public Sub AlteraOrdemQuestao(xID As Integer, Ordem As Integer)

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        xDB.Inicia_Update("anamnese_questoes")
        xDB.Insere_Campo("ordem", Ordem, TiposCampos.Inteiro)
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro)
        xDB.Atualiza()

    End Sub

#Region "Funções Privadas"

    ''' <summary>
    ''' Copies a form row into Dados. The creation audit columns are read without a NULL check
    ''' because IncluirFichaAnamnese always writes them. Never-updated forms get AlteracaoIDUsuario
    ''' 0 and AlteracaoData Date.MinValue.
    ''' </summary>
    Private Sub LoadDataFichaAnamnese(ByRef dr As DataRow, ByRef Dados As stFichaAnamnese)

        Dados.ID = dr("id")
        Dados.PessoaID = dr("pessoa_id")
        Dados.Data = dr("data")

        If dr("instrutor_id") Is DBNull.Value Then
            Dados.InstrutorID = 0
        Else
            Dados.InstrutorID = dr("instrutor_id")
        End If

        Dados.ControleReg.CriacaoIDUsuario = dr("criacao_usu_id")
        Dados.ControleReg.CriacaoData = dr("criacao_data")

        If dr("alteracao_usu_id") Is DBNull.Value Then
            Dados.ControleReg.AlteracaoIDUsuario = 0
        Else
            Dados.ControleReg.AlteracaoIDUsuario = dr("alteracao_usu_id")
        End If

        If dr("alteracao_data") Is DBNull.Value Then
            Dados.ControleReg.AlteracaoData = Date.MinValue
        Else
            Dados.ControleReg.AlteracaoData = dr("alteracao_data")
        End If

    End Sub


    ''' <summary>
    ''' Returns on the first failure. Dados is taken ByRef but none of its fields are changed here.
    ''' </summary>
    Private Function ChecaDadosFichaAnamnese(ByRef Dados As stFichaAnamnese, ByRef xDB As IDBConnection) As ResultadoGravacaoFichaAnamnese

        With minhaSESSAO.DadosUsuario
            If .ID = 0 Then
                Return ResultadoGravacaoFichaAnamnese.UsuarioNaoEncontrado
            End If
        End With

        If Dados.PessoaID = 0 Then
            Return ResultadoGravacaoFichaAnamnese.PessoaVazia
        End If

        ' Date.MinValue is the default of a Date field, so a newly created stFichaAnamnese whose
        ' Data was never set is reported as DataVazia.
        If Dados.Data = Date.MinValue Then
            Return ResultadoGravacaoFichaAnamnese.DataVazia
        End If

        ' Looks for another form of the same person on the same date, leaving out the form being
        ' saved through "id <> Dados.ID". For example, with ID 0 on insert, any existing row for
        ' that pair blocks it.
        If xDB.TemRegistros("select id from anamnese where data = " & xDB.DataSQL(Dados.Data) & " and pessoa_id = " & Dados.PessoaID.ToString & " and id <> " & Dados.ID.ToString, 0) Then
            Return ResultadoGravacaoFichaAnamnese.DataJaExiste
        End If

        Return ResultadoGravacaoFichaAnamnese.OK

    End Function

    ''' <summary>
    ''' Copies a question row. ordem is assigned without a NULL check, as every insert through this
    ''' class sets it.
    ''' </summary>
    Private Sub LoadDataFichaAnamneseQuestao(ByRef dr As DataRow, ByRef Dados As stFichaAnamneseQuestao)

        Dados.ID = dr("id")
        Dados.Descricao = dr("descricao").ToString
        Dados.Ordem = dr("ordem")

    End Sub


    ''' <summary>
    ''' Normalises the description in place: trimmed, then cut to 100 characters. The emptiness test
    ''' comes afterwards, so a description of only spaces returns DescricaoVazia. For example, "
    ''' Fumo  " is saved as "Fumo", and a 120-character text keeps its first 100 characters.
    ''' </summary>
    Private Function ChecaDadosFichaAnamneseQuestao(ByRef Dados As stFichaAnamneseQuestao, ByRef xDB As IDBConnection) As ResultadoGravacaoFichaAnamneseQuestao

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoFichaAnamneseQuestao.UsuarioNaoEncontrado
        End If

        ' The guard avoids calling Trim on Nothing. Len below returns 0 for Nothing, so the length
        ' test is also safe for a missing description.
        If Not String.IsNullOrEmpty(Dados.Descricao) Then
            Dados.Descricao = Dados.Descricao.Trim
        End If

        If Len(Dados.Descricao) > 100 Then
            Dados.Descricao = Dados.Descricao.Substring(0, 100)
        End If

        If String.IsNullOrEmpty(Dados.Descricao) Then
            Return ResultadoGravacaoFichaAnamneseQuestao.DescricaoVazia
        End If

        ' A True result from AntiSQLIn rejects the text. The test runs on the already trimmed and
        ' truncated value.
        If xDB.AntiSQLIn(Dados.Descricao) = True Then
            Return ResultadoGravacaoFichaAnamneseQuestao.DescricaoCaracteresInvalidos
        End If

        ' The duplicate test ignores case and leaves out the question's own id, the same rule
        ' RetornaQuestaoID uses to find a question by text.
        If xDB.TemRegistros("select id from anamnese_questoes where ucase(descricao) = '" & Dados.Descricao.ToUpper.Replace("'", "''") & "' and id <> " & Dados.ID.ToString, 0) Then
            Return ResultadoGravacaoFichaAnamneseQuestao.DescricaoJaExiste
        End If

        Return ResultadoGravacaoFichaAnamneseQuestao.OK

    End Function

    ''' <summary>
    ''' Next free position is max(ordem) plus one. An empty table yields no row or a NULL max, and
    ''' both give 1.
    ''' </summary>
    Private Function RetornaNovaOrdemQuestao() As Integer

        Dim xDB As IDBConnection
        xDB = Cria_Database(minhaSESSAO)

        Using dt As DataTable = xDB.RetornaTabela("select max(ordem) as ordem from anamnese_questoes", 0)

            If dt.Rows.Count = 0 OrElse dt.Rows(0)("ordem") Is DBNull.Value Then
                Return 1
            Else
                Return CInt(dt.Rows(0)("ordem")) + 1
            End If

        End Using

    End Function

#Region "Alternativas"

    ''' <summary>
    ''' Copies an alternative row. The integer tipo_campo is cast back to TipoCampo, and NULL
    ''' description or size become empty text and 0.
    ''' </summary>
    Private Sub LoadDataFichaAnamneseAlternativa(ByRef dr As DataRow, ByRef Dados As stFichaAnamneseAlternativa)

        Dados.ID = dr("id")
        Dados.AnamneseQuestaoID = dr("anamnese_questao_id")
        Dados.TipoCampo = CType(dr("tipo_campo"), TipoCampo)

        If dr("descricao") Is DBNull.Value Then
            Dados.Descricao = String.Empty
        Else
            Dados.Descricao = dr("descricao").ToString
        End If

        If dr("tamanho") Is DBNull.Value Then
            Dados.Tamanho = 0
        Else
            Dados.Tamanho = dr("tamanho")
        End If

    End Sub

    ''' <summary>
    ''' Trims and cuts the description to 100 characters in place, then validates. A TextBox needs
    ''' Tamanho above 0 but may have no description; other types need a description and their
    ''' Tamanho is ignored. For example, a TextBox with Tamanho 0 gives TamanhoVazio, and a CheckBox
    ''' with an empty description gives DescricaoVazia.
    ''' </summary>
    Private Function ChecaDadosFichaAnamneseAlternativa(ByRef Dados As stFichaAnamneseAlternativa, ByRef xDB As IDBConnection) As ResultadoGravacaoFichaAnamneseAlternativa

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoFichaAnamneseAlternativa.UsuarioNaoEncontrado
        End If

        If Not String.IsNullOrEmpty(Dados.Descricao) Then
            Dados.Descricao = Dados.Descricao.Trim
        End If

        If Len(Dados.Descricao) > 100 Then
            Dados.Descricao = Dados.Descricao.Substring(0, 100)
        End If

        ' Only a zero question id is rejected. The existence of the question is not checked here.
        If Dados.AnamneseQuestaoID = 0 Then
            Return ResultadoGravacaoFichaAnamneseAlternativa.AnamneseQuestaoVazia
        End If

        If Dados.TipoCampo = TipoCampo.TextBox AndAlso Dados.Tamanho <= 0 Then
            Return ResultadoGravacaoFichaAnamneseAlternativa.TamanhoVazio
        End If

        If Dados.TipoCampo <> TipoCampo.TextBox AndAlso String.IsNullOrEmpty(Dados.Descricao) Then
            Return ResultadoGravacaoFichaAnamneseAlternativa.DescricaoVazia
        End If

        ' Runs for every type, including a TextBox whose description is empty.
        If xDB.AntiSQLIn(Dados.Descricao) = True Then
            Return ResultadoGravacaoFichaAnamneseAlternativa.DescricaoCaracteresInvalidos
        End If

        Return ResultadoGravacaoFichaAnamneseAlternativa.OK

    End Function

#End Region

#End Region

End Class
