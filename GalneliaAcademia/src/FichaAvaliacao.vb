' Stores and reads physical-assessment records: an evaluation per person and date, a shared
' ordered list of questions, and the numeric answer to each question in an evaluation. Every
' operation goes through the session passed to the constructor, which supplies the database
' connection, the current user and word translation. Writes first run a private check that returns
' an enum code instead of throwing, then build an insert, update or delete, and log the affected
' ID. Answers link an evaluation to a question, so deleting an evaluation removes its answers
' first, and a question with answers cannot be deleted.
Imports Galnelia.Comum
Imports Galnelia.DBA

Public Class FichaAvaliacao

    ''' <summary>
    ''' Session shared by every method; a current user ID of 0 makes every write method return its
    ''' UsuarioNaoEncontrado code before touching the database.
    ''' </summary>
    Private minhaSESSAO As Comum.Sessao

    ''' <summary>
    ''' Codes returned by the evaluation insert and update; only OK means a row was written.
    ''' </summary>
    Public Enum ResultadoGravacaoFichaAvaliacao
        OK = 0
        PessoaVazia = 1
        DataVazia = 2
        DataJaExiste = 3
        DataInvalida = 4
        RegistroNaoEncontrado = 5
        UsuarioNaoEncontrado = 6
    End Enum
    ''' <summary>
    ''' Evaluation row as read and written here; InstrutorID 0 means no instructor and maps to a
    ''' null column both ways.
    ''' </summary>
    Public Structure stFichaAvaliacao
        Public ID As Integer
        Public PessoaID As Integer
        Public Data As Date
        Public InstrutorID As Integer
        ''' <summary>
        ''' Filled only when loading a row; insert and update take the user from the session and the
        ''' time from Now instead of from this field.
        ''' </summary>
        Public ControleReg As Comum.ControleDeRegistro
    End Structure

    ''' <summary>
    ''' Codes returned by ExcluirFichaAvaliacao.
    ''' </summary>
    Public Enum ResultadoExclusaoFichaAvaliacao
        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2
    End Enum

    ''' <summary>
    ''' Codes returned by the question insert and update.
    ''' </summary>
    Public Enum ResultadoGravacaoFichaAvaliacaoQuestao
        OK = 0
        DescricaoCaracteresInvalidos = 1
        DescricaoVazia = 2
        DescricaoJaExiste = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum
    ''' <summary>
    ''' Ordem is read when loading but ignored on write: insert computes it and update leaves it
    ''' unchanged.
    ''' </summary>
    Public Structure stFichaAvaliacaoQuestao
        Public ID As Integer
        Public Descricao As String
        Public Ordem As Integer
    End Structure

    ''' <summary>
    ''' RegistrosEmAvaliacaoRespostas blocks deleting a question that still has stored answers.
    ''' </summary>
    Public Enum ResultadoExclusaoFichaAvaliacaoQuestao
        OK = 0
        RegistrosEmAvaliacaoRespostas = 1
        RegistroNaoEncontrado = 2
        UsuarioNaoEncontrado = 3
    End Enum

    ''' <summary>
    ''' One answer cell; a Resposta of Nothing means no row is stored for that evaluation and
    ''' question.
    ''' </summary>
    Public Structure stFichaAvaliacaoResposta
        Public AvaliacaoID As Integer
        Public QuestaoID As Integer
        Public Resposta As Double?
    End Structure

    Public Sub New(ByVal DLLSessao As Comum.Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    ''' <summary>
    ''' Any ID passed in is overwritten with 0, so the duplicate check compares against every
    ''' existing evaluation of the person on that date.
    ''' </summary>
    Public Function IncluirFichaAvaliacao(ByVal Dados As stFichaAvaliacao) As ResultadoGravacaoFichaAvaliacao

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        Dados.ID = 0

        Dim Erro = ChecaDadosFichaAvaliacao(Dados, Database)
        If Erro <> ResultadoGravacaoFichaAvaliacao.OK Then Return Erro

        Database.Inicia_Insert("avaliacao")
        Database.Insere_Campo("pessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
        Database.Insere_Campo("data", Dados.Data, TiposCampos.Data)
        ' A positive instructor is stored as is; 0 or a negative value becomes a database null,
        ' which LoadDataFichaAvaliacao turns back into 0.
        If Dados.InstrutorID > 0 Then Database.Insere_Campo("instrutor_id", Dados.InstrutorID, TiposCampos.Inteiro) Else Database.Insere_Campo("instrutor_id", System.DBNull.Value, TiposCampos.Inteiro)
        Database.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
        Database.Insere_Campo("criacao_data", Now, TiposCampos.Data)
        Database.Atualiza()

        ' The ID is read back after Atualiza so the log names the row just created.
        Comum.modPUBLICO.GeraLog(minhaSESSAO, 192, "ID = " + Database.RetornaUltimoID("avaliacao").ToString)
        Return ResultadoGravacaoFichaAvaliacao.OK

    End Function

    ''' <summary>
    ''' Same validation as insert, but with ID set to xID so the duplicate check skips the row being
    ''' edited; creation fields are left as they were.
    ''' </summary>
    Public Function AlterarFichaAvaliacao(ByVal xID As Integer, ByVal Dados As stFichaAvaliacao) As ResultadoGravacaoFichaAvaliacao

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        Dados.ID = xID

        Dim Erro = ChecaDadosFichaAvaliacao(Dados, Database)
        If Erro <> ResultadoGravacaoFichaAvaliacao.OK Then Return Erro

        Database.Inicia_Update("avaliacao")
        Database.Insere_Campo("pessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
        Database.Insere_Campo("data", Dados.Data, TiposCampos.Data)
        If Dados.InstrutorID > 0 Then Database.Insere_Campo("instrutor_id", Dados.InstrutorID, TiposCampos.Inteiro) Else Database.Insere_Campo("instrutor_id", System.DBNull.Value, TiposCampos.Inteiro)
        Database.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
        Database.Insere_Campo("alteracao_data", Now, TiposCampos.Data)
        Database.Insere_Where("id", xID, TiposCampos.Inteiro)

        ' Atualiza returns the affected row count, so 0 means no evaluation has this ID and
        ' nothing is logged.
        If Database.Atualiza() = 0 Then Return ResultadoGravacaoFichaAvaliacao.RegistroNaoEncontrado

        Comum.modPUBLICO.GeraLog(minhaSESSAO, 193, "ID = " + xID.ToString)
        Return ResultadoGravacaoFichaAvaliacao.OK

    End Function

    Public Function ExcluirFichaAvaliacao(ByVal xID As Integer) As ResultadoExclusaoFichaAvaliacao

        ' Checked before any delete, so without a user no answers are removed either.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoFichaAvaliacao.UsuarioNaoEncontrado

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        ' Answers are deleted before the evaluation itself so no answer row is left pointing at a
        ' removed evaluation.
        Database.Inicia_Delete("avaliacao_respostas")
        Database.Insere_Where("avaliacao_id", xID, TiposCampos.Inteiro)
        Database.Atualiza()

        Database.Inicia_Delete("avaliacao")
        Database.Insere_Where("id", xID, TiposCampos.Inteiro)
        ' When no evaluation matched, the answer delete above has already run, but it had no rows
        ' for that ID to remove.
        If Database.Atualiza() = 0 Then Return ResultadoExclusaoFichaAvaliacao.RegistroNaoEncontrado

        Comum.modPUBLICO.GeraLog(minhaSESSAO, 194, "ID = " + xID.ToString)
        Return ResultadoExclusaoFichaAvaliacao.OK

    End Function

    ''' <summary>
    ''' Returns False and leaves Dados untouched when the ID does not exist; on success Dados is
    ''' filled through LoadDataFichaAvaliacao.
    ''' </summary>
    Public Function LocalizarFichaAvaliacao(ByVal xID As Integer, ByRef Dados As stFichaAvaliacao) As Boolean

        Dim clsCon As New Comum.Consultas(minhaSESSAO)
        Using dt As DataTable = clsCon.RetornaTabela("select * from avaliacao where id = " + xID.ToString)

            If dt.Rows.Count > 0 Then
                LoadDataFichaAvaliacao(dt.Rows(0), Dados)
                Return True
            Else
                Return False
            End If

        End Using
    End Function

    ''' <summary>
    ''' Returns 0 when the person has no evaluation on that date; the insert and update checks
    ''' reject a second evaluation for the same person and date, so at most one matches through this
    ''' class.
    ''' </summary>
    Public Function RetornaAvaliacaoID(ByVal Data As Date, ByVal PessoaID As Integer) As Integer

        Dim clsCon As New Comum.Consultas(minhaSESSAO)
        Dim ID As Integer = 0
        Using dt As DataTable = clsCon.RetornaTabela("select id from avaliacao where data = " & clsCon.DataSQL(Data) & " and pessoa_id = " & PessoaID.ToString)

            If dt.Rows.Count > 0 Then
                ID = CInt(dt.Rows(0).Item("id"))
            End If

        End Using

        Return ID

    End Function

    ''' <summary>
    ''' The new question goes after the existing ones: RetornaNovaOrdemQuestao gives max(ordem) + 1,
    ''' so with orders 1 to 5 it gets 6.
    ''' </summary>
    Public Function IncluirFichaAvaliacaoQuestao(ByVal Dados As stFichaAvaliacaoQuestao) As ResultadoGravacaoFichaAvaliacaoQuestao


        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        Dados.ID = 0

        ' Dados is passed by reference, so the trimmed and truncated description from the check is
        ' the one inserted.
        Dim Erro = ChecaDadosFichaAvaliacaoQuestao(Dados, Database)
        If Erro <> ResultadoGravacaoFichaAvaliacaoQuestao.OK Then Return Erro

        Database.Inicia_Insert("avaliacao_questoes")
        Database.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
        Database.Insere_Campo("ordem", RetornaNovaOrdemQuestao, TiposCampos.Inteiro)
        Database.Atualiza()

        Comum.modPUBLICO.GeraLog(minhaSESSAO, 195, "ID = " + Database.RetornaUltimoID("avaliacao_questoes").ToString)
        Return ResultadoGravacaoFichaAvaliacaoQuestao.OK


    End Function

    ''' <summary>
    ''' Only the description changes; ordem is handled by AlteraOrdemQuestao.
    ''' </summary>
    Public Function AlterarFichaAvaliacaoQuestao(ByVal xID As Integer, ByVal Dados As stFichaAvaliacaoQuestao) As ResultadoGravacaoFichaAvaliacaoQuestao

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        Dados.ID = xID

        Dim Erro = ChecaDadosFichaAvaliacaoQuestao(Dados, Database)
        If Erro <> ResultadoGravacaoFichaAvaliacaoQuestao.OK Then Return Erro

        Database.Inicia_Update("avaliacao_questoes")
        Database.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
        Database.Insere_Where("id", xID, TiposCampos.Inteiro)
        If Database.Atualiza() = 0 Then Return ResultadoGravacaoFichaAvaliacaoQuestao.RegistroNaoEncontrado

        Comum.modPUBLICO.GeraLog(minhaSESSAO, 196, "ID = " + xID.ToString)
        Return ResultadoGravacaoFichaAvaliacaoQuestao.OK

    End Function

    Public Function ExcluirFichaAvaliacaoQuestao(ByVal xID As Integer) As ResultadoExclusaoFichaAvaliacaoQuestao

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoFichaAvaliacaoQuestao.UsuarioNaoEncontrado

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        ' Any stored answer for the question blocks the delete, whatever evaluation it belongs to.
        If Database.TemRegistros("select questao_id from avaliacao_respostas where questao_id = " + xID.ToString) Then Return ResultadoExclusaoFichaAvaliacaoQuestao.RegistrosEmAvaliacaoRespostas

        Database.Inicia_Delete("avaliacao_questoes")
        Database.Insere_Where("id", xID, TiposCampos.Inteiro)
        If Database.Atualiza() = 0 Then Return ResultadoExclusaoFichaAvaliacaoQuestao.RegistroNaoEncontrado

        Comum.modPUBLICO.GeraLog(minhaSESSAO, 197, "ID = " + xID.ToString)

        ' Renumbers the remaining questions 1..n in their current order, closing the gap; with
        ' orders 1, 2, 3, 4 and question 2 deleted, the rest become 1, 2, 3.
        Using dt As DataTable = Database.RetornaTabela("select id from avaliacao_questoes order by ordem")
            For i As Integer = 0 To dt.Rows.Count - 1
                AlteraOrdemQuestao(CInt(dt.Rows(i)("id")), i + 1)
            Next
        End Using

        Return ResultadoExclusaoFichaAvaliacaoQuestao.OK

    End Function

    Public Function LocalizarFichaAvaliacaoQuestao(ByVal xID As Integer, ByRef Dados As stFichaAvaliacaoQuestao) As Boolean

        Dim clsCon As New Comum.Consultas(minhaSESSAO)
        Using dt As DataTable = clsCon.RetornaTabela("select * from avaliacao_questoes where id = " + xID.ToString)

            If dt.Rows.Count > 0 Then
                LoadDataFichaAvaliacaoQuestao(dt.Rows(0), Dados)
                Return True
            Else
                Return False
            End If

        End Using
    End Function

    ''' <summary>
    ''' Case-insensitive lookup by description, with single quotes doubled inside the SQL literal;
    ''' returns 0 when no question matches.
    ''' </summary>
    Public Function RetornaQuestaoID(ByVal Descricao As String) As Integer

        Dim clsCon As New Comum.Consultas(minhaSESSAO)
        Dim ID As Integer = 0
        Using dt As DataTable = clsCon.RetornaTabela("select id from avaliacao_questoes where ucase(descricao) = '" + Descricao.ToUpper.Replace("'", "''") + "'")

            If dt.Rows.Count > 0 Then
                ID = CInt(dt.Rows(0).Item("id"))
            End If

        End Using

        Return ID

    End Function

    ''' <summary>
    ''' Adds 32 fixed questions, each translated through the session, in this order, each after the
    ''' existing ones. Return codes are ignored, so a description that already exists gets
    ''' DescricaoJaExiste and is skipped, and calling this again adds no duplicates.
    ''' </summary>
    Public Sub IncluirQuestoesPadrao()

        Dim Dados As stFichaAvaliacaoQuestao

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Peso Atual")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Altura")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("% Gordura Atual")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("% Gordura Ideal")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Peso Gordo")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Peso Magro")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Peso Ideal")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Pescoço")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Trapézio")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Tórax N")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Tórax F")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Cintura")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Abdômen")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Quadril")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Bíceps Direito N")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Bíceps Direito C")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Bíceps Esquerdo N")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Bíceps Esquerdo C")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Antebraço D")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Antebraço E")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Coxa Direita 1")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Coxa Direita 2")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Coxa Esquerda 1")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Coxa Esquerda 2")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Gêmeos Direita")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Medidas - Gêmeos Esquerda")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Condicionamento - Flexibilidade (alongamento)")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Condicionamento - Força (abdominal)")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Condicionamento - Esteira")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Condicionamento - Bicicleta")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Condicionamento - Pressão Arterial")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

        Dados = New stFichaAvaliacaoQuestao With {
            .Descricao = minhaSESSAO.TraduzPalavra("Condicionamento - Batimento Cardíaco")
        }
        IncluirFichaAvaliacaoQuestao(Dados)

    End Sub

    ''' <summary>
    ''' Removes every answer of one evaluation; the evaluation row itself stays.
    ''' </summary>
    Public Sub ApagaRespostasAvaliacao(ByVal AvaliacaoID As Integer)

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        Database.Inicia_Delete("avaliacao_respostas")
        Database.Insere_Where("avaliacao_id", AvaliacaoID, TiposCampos.Inteiro)
        Database.Atualiza()

    End Sub

    ''' <summary>
    ''' Writes one answer row with no check for an existing row for the same evaluation and
    ''' question, so ApagaRespostasAvaliacao is the way in this class to clear answers before a new
    ''' set is written.
    ''' </summary>
    Public Sub InsereRespostaAvaliacao(ByVal Dados As stFichaAvaliacaoResposta)

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        ' A missing answer is not stored as null; it is simply left out, and
        ' RetornaRespostaAvaliacao then returns Nothing for it.
        If Not Dados.Resposta.HasValue Then Exit Sub

        Database.Inicia_Insert("avaliacao_respostas")
        Database.Insere_Campo("avaliacao_id", Dados.AvaliacaoID, TiposCampos.Inteiro)
        Database.Insere_Campo("questao_id", Dados.QuestaoID, TiposCampos.Inteiro)
        Database.Insere_Campo("resposta", Dados.Resposta, TiposCampos.Cifrao)
        Database.Atualiza()

    End Sub

    ''' <summary>
    ''' Reads the first matching row. It returns Nothing when there is no row or the value is null,
    ''' because the function ends without a Return and the default of Double? is Nothing.
    ''' </summary>
    Public Function RetornaRespostaAvaliacao(ByVal AvaliacaoID As Integer, ByVal QuestaoID As Integer) As Double?

        Dim clsCon As New Comum.Consultas(minhaSESSAO)

        Using dt As DataTable = clsCon.RetornaTabela("select resposta from avaliacao_respostas where avaliacao_id = " & AvaliacaoID.ToString & " and questao_id = " & QuestaoID.ToString)
            If (dt.Rows.Count > 0) AndAlso (dt.Rows(0).Item("resposta") IsNot DBNull.Value) Then
                ' The stored value is converted through Decimal before becoming Double.
                Return Convert.ToDouble(CDec(dt.Rows(0).Item("resposta")))
            End If
        End Using

    End Function


    ''' <summary>
    ''' Sets one question's position without validating it or shifting the others;
    ''' ExcluirFichaAvaliacaoQuestao uses it to renumber the whole list.
    ''' </summary>
    Public Sub AlteraOrdemQuestao(ByVal xID As Integer, ByVal Ordem As Integer)

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        Database.Inicia_Update("avaliacao_questoes")
        Database.Insere_Campo("ordem", Ordem, TiposCampos.Inteiro)
        Database.Insere_Where("id", xID, TiposCampos.Inteiro)
        Database.Atualiza()

    End Sub


#Region "Rotinas Privadas"

    ''' <summary>
    ''' Null instructor and alteration user columns become 0, and a null alteration date becomes
    ''' Nothing, so callers test for those values instead of DBNull; creation columns are read
    ''' without a null check.
    ''' </summary>
    Private Sub LoadDataFichaAvaliacao(ByRef dr As DataRow, ByRef Dados As stFichaAvaliacao)

        Dados.ID = CInt(dr.Item("id"))
        Dados.PessoaID = CInt(dr.Item("pessoa_id"))
        Dados.Data = CDate(dr.Item("data"))
        If dr.Item("instrutor_id") Is DBNull.Value Then Dados.InstrutorID = 0 Else Dados.InstrutorID = CInt(dr.Item("instrutor_id"))
        Dados.ControleReg.CriacaoIDUsuario = CInt(dr.Item("criacao_usu_id"))
        Dados.ControleReg.CriacaoData = CDate(dr.Item("criacao_data"))
        If dr.Item("alteracao_usu_id") Is DBNull.Value Then Dados.ControleReg.AlteracaoIDUsuario = 0 Else Dados.ControleReg.AlteracaoIDUsuario = CInt(dr.Item("alteracao_usu_id"))
        If dr.Item("alteracao_data") Is DBNull.Value Then Dados.ControleReg.AlteracaoData = Nothing Else Dados.ControleReg.AlteracaoData = CDate(dr.Item("alteracao_data"))

    End Sub

    ''' <summary>
    ''' Checks run in order and the first failure is returned: missing user, person 0, empty date,
    ''' date out of range, then an existing evaluation for the same person and date.
    ''' </summary>
    Private Function ChecaDadosFichaAvaliacao(ByRef Dados As stFichaAvaliacao, ByRef xDB As DBA.IDBConnection) As ResultadoGravacaoFichaAvaliacao

        With minhaSESSAO.DadosUsuario
            If .ID = 0 Then Return ResultadoGravacaoFichaAvaliacao.UsuarioNaoEncontrado
        End With

        If Dados.PessoaID = 0 Then Return ResultadoGravacaoFichaAvaliacao.PessoaVazia
        ' Nothing here is the default Date, which a structure holds when Data was never assigned.
        If Dados.Data = Nothing Then Return ResultadoGravacaoFichaAvaliacao.DataVazia
        ' Dates outside the fixed bounds parsed here are rejected before any query runs.
        If Dados.Data < CDate("01/01/1900") Or Dados.Data > CDate("06/06/2079") Then Return ResultadoGravacaoFichaAvaliacao.DataInvalida

        ' id <> Dados.ID excludes the row being edited; on insert ID is 0.
        If xDB.TemRegistros("select id from avaliacao where data = " + xDB.DataSQL(Dados.Data) + " and pessoa_id = " + Dados.PessoaID.ToString + " and id <> " + Dados.ID.ToString) Then Return ResultadoGravacaoFichaAvaliacao.DataJaExiste

        Return ResultadoGravacaoFichaAvaliacao.OK

    End Function

    Private Sub LoadDataFichaAvaliacaoQuestao(ByRef dr As DataRow, ByRef Dados As stFichaAvaliacaoQuestao)

        Dados.ID = CInt(dr.Item("id"))
        Dados.Descricao = dr.Item("descricao").ToString
        Dados.Ordem = CInt(dr.Item("ordem"))

    End Sub

    ''' <summary>
    ''' Normalizes Dados in place before validating: trim, then cut to 100 characters, so a
    ''' description of 120 characters keeps its first 100 and "  Altura  " becomes "Altura".
    ''' </summary>
    Private Function ChecaDadosFichaAvaliacaoQuestao(ByRef Dados As stFichaAvaliacaoQuestao, ByRef xDB As DBA.IDBConnection) As ResultadoGravacaoFichaAvaliacaoQuestao

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoFichaAvaliacaoQuestao.UsuarioNaoEncontrado

        If Not String.IsNullOrEmpty(Dados.Descricao) Then Dados.Descricao = Dados.Descricao.Trim
        If Dados.Descricao IsNot Nothing AndAlso Dados.Descricao.Length > 100 Then Dados.Descricao = Dados.Descricao.Substring(0, 100)

        ' A description made only of spaces is empty after the trim and is rejected here.
        If String.IsNullOrEmpty(Dados.Descricao) Then Return ResultadoGravacaoFichaAvaliacaoQuestao.DescricaoVazia
        ' Text flagged by AntiSQLIn is rejected before it is placed inside the duplicate query
        ' below.
        If xDB.AntiSQLIn(Dados.Descricao) Then Return ResultadoGravacaoFichaAvaliacaoQuestao.DescricaoCaracteresInvalidos
        ' The comparison is case-insensitive on both sides, so "altura" conflicts with an existing
        ' "Altura" unless it is the same row.
        If xDB.TemRegistros("select id from avaliacao_questoes where ucase(descricao) = '" + Dados.Descricao.ToUpper + "' and id <> " + Dados.ID.ToString) Then Return ResultadoGravacaoFichaAvaliacaoQuestao.DescricaoJaExiste


        Return ResultadoGravacaoFichaAvaliacaoQuestao.OK

    End Function

    ''' <summary>
    ''' Returns 1 when the table is empty, since max over no rows is null; otherwise the highest
    ''' order plus one, so 32 becomes 33.
    ''' </summary>
    Private Function RetornaNovaOrdemQuestao() As Integer

        Dim Database = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        Using dt As DataTable = Database.RetornaTabela("select max(ordem) as ordem from avaliacao_questoes")

            If (dt.Rows.Count = 0) OrElse (dt.Rows(0).Item("ordem") Is DBNull.Value) Then Return 1

            Return CInt(dt.Rows(0).Item("ordem")) + 1

        End Using
    End Function

#End Region

End Class
