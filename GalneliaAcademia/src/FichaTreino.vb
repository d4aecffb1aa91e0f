''' <summary>
''' Manages workout sheets and their exercise items for the logged-in user of the session. Each
''' write creates its own connection from the stored session and runs a private validator. It then
''' sets the columns one by one and executes the statement with Atualiza. Header inserts and updates
''' go through ChecaDadosFichaTreino, which also allows only one sheet per person, date and cycle,
''' while items go through ChecaDadosFichaTreinoItem. Reads run Comum.Consultas queries and map the
''' row back into stFichaTreino. Deleting a sheet removes its items before its header, and each
''' successful header write or delete logs the affected ID.
''' </summary>
Public Class FichaTreino
    ''' <summary>
    ''' Session set in the constructor and shared by every method: its user ID gates writes and
    ''' fills the audit columns, and it is passed to every connection and query helper.
    ''' </summary>
    Private minhaSESSAO As Comum.Sessao

    Public Sub New(ByVal DLLSessao As Comum.Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    '''********************************************************
    '''--------------------------------------------------------
    '''Grava os dados de FichaTreino
    '''--------------------------------------------------------
    '''********************************************************
    Public Function IncluirFichaTreino(ByVal Dados As stFichaTreino) As ResultadoGravacaoFichaTreino
        Dim xDB As DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        ' Forcing ID to 0 makes the duplicate check, which filters on id <> ID, compare the new
        ' sheet against stored sheets regardless of what ID the caller left in the structure.
        Dados.ID = 0
        Dim Res As ResultadoGravacaoFichaTreino = ChecaDadosFichaTreino(Dados, xDB)
        ' The validator stops at the first rule that fails and returns its code, so nothing is
        ' written in that case.
        If Res <> ResultadoGravacaoFichaTreino.OK Then Return Res

        xDB.Inicia_Insert("fichas_treino")
        xDB.Insere_Campo("pessoa_id", Dados.PessoaID, DBA.TiposCampos.Inteiro)
        xDB.Insere_Campo("data", Dados.Data, DBA.TiposCampos.Data)
        xDB.Insere_Campo("ciclo", Dados.Ciclo, DBA.TiposCampos.Texto)
        ' An instructor ID of 0 or below is stored as NULL, and LoadDataFichaTreino turns that
        ' NULL back into 0.
        If Dados.InstrutorID > 0 Then
            xDB.Insere_Campo("instrutor_id", Dados.InstrutorID, DBA.TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("instrutor_id", DBNull.Value, DBA.TiposCampos.Inteiro)
        End If
        xDB.Insere_Campo("reavaliacao", Dados.Reavaliacao, DBA.TiposCampos.Data)
        xDB.Insere_Campo("observacoes", Dados.Observacoes, DBA.TiposCampos.Texto)
        xDB.Insere_Campo("vencida", Dados.Vencida, DBA.TiposCampos.Logico)
        ' Only the creation audit columns are set on insert; the alteration columns stay empty and
        ' load back as 0 and Nothing.
        xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, DBA.TiposCampos.Inteiro)
        xDB.Insere_Campo("criacao_data", Now, DBA.TiposCampos.Data)
        xDB.Atualiza()

        ' The new ID is read back after Atualiza only to build the log text; the caller just
        ' receives OK.
        Comum.modPUBLICO.GeraLog(minhaSESSAO, 189, "ID = " & xDB.RetornaUltimoID("fichas_treino").ToString)
        Return ResultadoGravacaoFichaTreino.OK
    End Function

    '''********************************************************
    '''--------------------------------------------------------
    '''Altera os dados de FichaTreino
    '''--------------------------------------------------------
    '''********************************************************
    Public Function AlterarFichaTreino(ByVal xID As Integer, ByVal Dados As stFichaTreino) As ResultadoGravacaoFichaTreino
        Dim xDB As DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        ' Putting xID into Dados lets the duplicate check skip the sheet being edited, so saving
        ' it with its own person, date and cycle does not return DataJaExiste.
        Dados.ID = xID
        Dim Res As ResultadoGravacaoFichaTreino = ChecaDadosFichaTreino(Dados, xDB)
        If Res <> ResultadoGravacaoFichaTreino.OK Then Return Res

        xDB.Inicia_Update("fichas_treino")
        xDB.Insere_Campo("pessoa_id", Dados.PessoaID, DBA.TiposCampos.Inteiro)
        xDB.Insere_Campo("data", Dados.Data, DBA.TiposCampos.Data)
        xDB.Insere_Campo("ciclo", Dados.Ciclo, DBA.TiposCampos.Texto)
        If Dados.InstrutorID > 0 Then
            xDB.Insere_Campo("instrutor_id", Dados.InstrutorID, DBA.TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("instrutor_id", DBNull.Value, DBA.TiposCampos.Inteiro)
        End If
        xDB.Insere_Campo("reavaliacao", Dados.Reavaliacao, DBA.TiposCampos.Data)
        xDB.Insere_Campo("observacoes", Dados.Observacoes, DBA.TiposCampos.Texto)
        xDB.Insere_Campo("vencida", Dados.Vencida, DBA.TiposCampos.Logico)
        xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, DBA.TiposCampos.Inteiro)
        xDB.Insere_Campo("alteracao_data", Now, DBA.TiposCampos.Data)
        xDB.Insere_Where("id", xID, DBA.TiposCampos.Inteiro)
        ' Atualiza returns the number of affected rows; zero means no sheet has this id, and then
        ' no log entry is written.
        If xDB.Atualiza = 0 Then Return ResultadoGravacaoFichaTreino.RegistroNaoEncontrado

        Comum.modPUBLICO.GeraLog(minhaSESSAO, 190, "ID = " & xID.ToString)
        Return ResultadoGravacaoFichaTreino.OK
    End Function

    '''********************************************************
    '''--------------------------------------------------------
    '''Exclui registro de FichasTreino
    '''--------------------------------------------------------
    '''********************************************************
    Public Function ExcluirFichaTreino(ByVal xID As Integer) As ResultadoExclusaoFichaTreino
        ' A session without a user (ID 0) may not delete; this is checked before any connection is
        ' created.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoFichaTreino.UsuarioNaoEncontrado

        Dim xDB As DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        ' Items are removed by their sheet ID before the header, and this delete runs even when
        ' the header row turns out not to exist.
        xDB.Inicia_Delete("fichas_treino_itens")
        xDB.Insere_Where("ficha_treino_id", xID, DBA.TiposCampos.Inteiro)
        xDB.Atualiza()

        xDB.Inicia_Delete("fichas_treino")
        xDB.Insere_Where("id", xID, DBA.TiposCampos.Inteiro)
        ' If no header row was deleted the result is RegistroNaoEncontrado, but the item delete
        ' above has already run.
        If xDB.Atualiza = 0 Then Return ResultadoExclusaoFichaTreino.RegistroNaoEncontrado

        Comum.modPUBLICO.GeraLog(minhaSESSAO, 191, "ID = " & xID.ToString)
        Return ResultadoExclusaoFichaTreino.OK
    End Function

    '''********************************************************
    '''--------------------------------------------------------
    '''Carrega dados de uma FichaTreino
    '''--------------------------------------------------------
    '''********************************************************
    Public Function LocalizarFichaTreino(ByVal xID As Integer, ByRef Dados As stFichaTreino) As Boolean
        Dim cn As New Comum.Consultas(minhaSESSAO)

        ' Dados is filled only when a row is found; on False it keeps whatever the caller passed
        ' in.
        Using dt As DataTable = cn.RetornaTabela("select * from fichas_treino where id = " & xID.ToString)
            If dt.Rows.Count > 0 Then
                LoadDataFichaTreino(dt.Rows(0), Dados)
                Return True
            Else
                Return False
            End If
        End Using
    End Function

    '''********************************************************
    '''--------------------------------------------------------
    '''Carrega o ID de uma FichaTreino
    '''--------------------------------------------------------
    '''********************************************************
    Public Function RetornaFichaTreinoID(ByVal Data As Date, PessoaID As Integer, Ciclo As String) As Integer
        Dim cn As New Comum.Consultas(minhaSESSAO)
        Dim Res As Integer = 0

        ' Single quotes in Ciclo are doubled, so "A'B" is sent as 'A''B'. The result is 0 when
        ' nothing matches, and the first row's id when several rows match.
        Using dt As DataTable = cn.RetornaTabela("select id from fichas_treino where data = " & cn.DataSQL(Data) & " and pessoa_id = " & PessoaID.ToString & " and ciclo = '" & Ciclo.ToString.Replace("'", "''") & "'")
            If dt.Rows.Count > 0 Then Res = dt.Rows(0).Item("id")
        End Using

        Return Res
    End Function

#Region " Treinos Itens "
    '''********************************************************
    '''--------------------------------------------------------
    '''Grava os dados de Treino
    '''--------------------------------------------------------
    '''********************************************************
    Public Sub IncluirFichasTreinoItem(ByVal Dados As stFichaTreinoItens)
        Dim xDB As DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        Dados.ID = 0
        Dim Res As ResultadoGravacaoFichaTreinoItens = ChecaDadosFichaTreinoItem(Dados)
        ' Any code other than OK ends the Sub without inserting, and being a Sub it hands no
        ' result back to the caller.
        If Res <> ResultadoGravacaoFichaTreinoItens.OK Then Exit Sub

        xDB.Inicia_Insert("fichas_treino_itens")
        xDB.Insere_Campo("ficha_treino_id", Dados.FichaTreinoId, DBA.TiposCampos.Inteiro)
        ' The enum is stored as its integer (PreTreino 0, Treino 1, PosTreino 2), and
        ' LocalizarFichaTreinoItem filters with the same conversion.
        xDB.Insere_Campo("tipo_treino", CInt(Dados.Tipo_Treino), DBA.TiposCampos.Inteiro)
        xDB.Insere_Campo("ordem", Dados.Ordem, DBA.TiposCampos.Inteiro)
        xDB.Insere_Campo("exercicio_id", Dados.Exercicio, DBA.TiposCampos.Inteiro)
        xDB.Insere_Campo("serie", Dados.Serie, DBA.TiposCampos.Texto)
        xDB.Insere_Campo("repeticoes", Dados.Repeticoes, DBA.TiposCampos.Texto)
        xDB.Insere_Campo("carga", Dados.Carga, DBA.TiposCampos.Texto)
        xDB.Atualiza()
    End Sub

    '''********************************************************
    '''--------------------------------------------------------
    '''Exclui registro de treino
    '''--------------------------------------------------------
    '''********************************************************
    Public Sub ExcluirFichaTreinoItem(ByVal FichaTreinoId As Integer)
        ' Takes a sheet ID and removes all items of that sheet at once; with no user in the
        ' session it returns quietly.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Exit Sub

        Dim xDB As DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        xDB.Inicia_Delete("fichas_treino_itens")
        xDB.Insere_Where("ficha_treino_id", FichaTreinoId, DBA.TiposCampos.Inteiro)
        xDB.Atualiza()
    End Sub

    '''********************************************************
    '''--------------------------------------------------------
    '''Carrega dados de um Treino
    '''--------------------------------------------------------
    '''********************************************************
    Public Function LocalizarFichaTreinoItem(ByVal xID As Integer, ByVal TipoTreino As TipoTreino) As DataTable
        Dim cn As New Comum.Consultas(minhaSESSAO)
        ' The inner join drops items whose exercicio_id has no row in exercicios. Rows are
        ' filtered by sheet and phase, with no ORDER BY, and ordem is returned so the caller can
        ' sort.
        Using dt As DataTable = cn.RetornaTabela("select ft.id, ft.ficha_treino_id, ft.ordem, ft.exercicio_id, e.nome as exercicio_descricao, ft.serie, ft.repeticoes,ft.carga from fichas_treino_itens ft INNER JOIN exercicios e on e.id = ft.exercicio_id where ft.ficha_treino_id = " & xID.ToString & " and tipo_treino = " & CInt(TipoTreino).ToString)
            Return dt
        End Using
    End Function

#Region " Enumeradores "

    ''' <summary>
    ''' When several rules fail, the order of the checks in ChecaDadosFichaTreino decides which of
    ''' these codes is returned.
    ''' </summary>
    Public Enum ResultadoGravacaoFichaTreino
        OK = 0
        PessoaVazia = 1
        DataVazia = 2
        DataJaExiste = 3
        DataReavaliacaoInvalida = 4
        DataReavaliacaoMenor = 5
        DataInvalida = 6
        CicloVazio = 7
        RegistroNaoEncontrado = 8
        UsuarioNaoEncontrado = 9
        CicloCaracteresInvalidos = 10
        ObservacaoCaracteresInvalidos = 11
    End Enum

    ''' <summary>
    ''' ItemObrigatorio means that Serie, Carga and Repeticoes are all empty.
    ''' </summary>
    Public Enum ResultadoGravacaoFichaTreinoItens
        OK = 0
        ExercicioObrigatorio = 1
        ItemObrigatorio = 2
        UsuarioNaoEncontrado = 3
        ItemCaracteresInvalidos = 4
    End Enum

    ''' <summary>
    ''' No explicit values are given, so OK is 0, RegistroNaoEncontrado is 1 and
    ''' UsuarioNaoEncontrado is 2.
    ''' </summary>
    Public Enum ResultadoExclusaoFichaTreino
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

#End Region

#Region " Parâmetros "


    ''' <summary>
    ''' Phase of the workout an item belongs to; it is stored and queried as its integer value.
    ''' </summary>
    Public Enum TipoTreino
        PreTreino
        Treino
        PosTreino
    End Enum
    ''' <summary>
    ''' Fields declared with Dim in a Structure are public like the others. ControleReg is filled
    ''' only when loading and is never written by insert or update.
    ''' </summary>
    Public Structure stFichaTreino
        Dim ID As Integer
        Dim PessoaID As Integer
        Public Data As Date
        Public Ciclo As String
        Public InstrutorID As Integer
        Public Reavaliacao As Date
        Public Observacoes As String
        Public Vencida As Boolean
        Dim ControleReg As Comum.ControleDeRegistro
    End Structure

    ''' <summary>
    ''' FichaTreinoId holds the fichas_treino id that both item deletes and the item query filter
    ''' on.
    ''' </summary>
    Public Structure stFichaTreinoItens
        Dim ID As Integer
        Dim FichaTreinoId As Integer
        Public Tipo_Treino As TipoTreino
        Public Ordem As Integer
        Public Exercicio As Integer
        Public Serie As String
        Public Repeticoes As String
        Public Carga As String
    End Structure

#End Region

    ''' <summary>
    ''' Nullable columns become 0 or Nothing. criacao_usu_id and criacao_data are read with no NULL
    ''' check, so a NULL there makes the conversion to Integer or Date throw.
    ''' </summary>
    Private Sub LoadDataFichaTreino(ByRef dr As DataRow, ByRef Dados As stFichaTreino)
        Dados.ID = dr.Item("id")
        Dados.PessoaID = dr.Item("pessoa_id")
        Dados.Data = dr.Item("data")
        If dr.Item("instrutor_id") Is DBNull.Value Then
            Dados.InstrutorID = 0
        Else
            Dados.InstrutorID = dr.Item("instrutor_id")
        End If
        Dados.Ciclo = dr.Item("ciclo").ToString
        If IsDBNull(dr.Item("reavaliacao")) = False Then Dados.Reavaliacao = dr.Item("reavaliacao") Else Dados.Reavaliacao = Nothing
        ' When vencida is NULL the field keeps the value Dados already held, so a fresh structure
        ' is needed to get False.
        If Not dr.Item("vencida") Is DBNull.Value Then Dados.Vencida = dr.Item("vencida")
        Dados.Observacoes = dr.Item("observacoes").ToString

        '----- Controle de Registro
        Dados.ControleReg.CriacaoIDUsuario = dr.Item("criacao_usu_id")
        Dados.ControleReg.CriacaoData = dr.Item("criacao_data")
        If dr.Item("alteracao_usu_id") Is DBNull.Value Then
            Dados.ControleReg.AlteracaoIDUsuario = 0
        Else
            Dados.ControleReg.AlteracaoIDUsuario = dr.Item("alteracao_usu_id")
        End If
        If dr.Item("alteracao_data") Is DBNull.Value Then
            Dados.ControleReg.AlteracaoData = Nothing
        Else
            Dados.ControleReg.AlteracaoData = dr.Item("alteracao_data")
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and return the first failure: user, person, empty date,
    ''' disallowed characters in Ciclo and Observacoes, duplicate, date range, review date before
    ''' sheet date, review date range, and last empty cycle. xDB is used only for its checks and
    ''' queries here.
    ''' </summary>
    Private Function ChecaDadosFichaTreino(ByRef Dados As stFichaTreino, ByRef xDB As DBA.IDBConnection) As ResultadoGravacaoFichaTreino
        Dim DadosUsu As Comum.Usuarios.stuUSUARIOS

        DadosUsu = minhaSESSAO.DadosUsuario
        If DadosUsu.ID = 0 Then Return ResultadoGravacaoFichaTreino.UsuarioNaoEncontrado

        '-----Teste de Pessoa Vazia
        If Dados.PessoaID = 0 Then Return ResultadoGravacaoFichaTreino.PessoaVazia

        '----- Teste de data vazia
        If Dados.Data = Nothing Then Return ResultadoGravacaoFichaTreino.DataVazia

        '----- Teste de caracteres inválidos
        If xDB.AntiSQLIn(Dados.Ciclo) Then Return ResultadoGravacaoFichaTreino.CicloCaracteresInvalidos
        If xDB.AntiSQLIn(Dados.Observacoes) Then Return ResultadoGravacaoFichaTreino.ObservacaoCaracteresInvalidos

        '----- Ficha já existe para a pessoa, data e ciclo
        If xDB.TemRegistros("select id from fichas_treino where data = " & xDB.DataSQL(Dados.Data) & " and ciclo = '" & If(Dados.Ciclo, "").Replace("'", "''") & "' and pessoa_id = " & Dados.PessoaID.ToString & " and id <> " & Dados.ID.ToString) Then
            Return ResultadoGravacaoFichaTreino.DataJaExiste
        End If

        '----- Teste de data invalida
        If Dados.Data < "01/01/1900" Or Dados.Data > "06/06/2079" Then
            Return ResultadoGravacaoFichaTreino.DataInvalida
        End If

        '----- Teste de data de reavaliacao
        If Dados.Reavaliacao <> Nothing Then
            If (Dados.Data > Dados.Reavaliacao) Then
                Return ResultadoGravacaoFichaTreino.DataReavaliacaoMenor
            End If
        End If

        '----- Teste de data de reavaliacao invalida
        If Dados.Reavaliacao <> Nothing Then
            If (Dados.Reavaliacao < "01/01/1900" Or Dados.Reavaliacao > "06/06/2079") Then
                Return ResultadoGravacaoFichaTreino.DataReavaliacaoInvalida
            End If
        End If

        '-----Teste de Ciclo Vazio
        If String.IsNullOrEmpty(Dados.Ciclo) Then Return ResultadoGravacaoFichaTreino.CicloVazio

        Return ResultadoGravacaoFichaTreino.OK
    End Function

    ''' <summary>
    ''' Public so that callers can check an item before IncluirFichasTreinoItem, which discards the
    ''' code. It screens text through Consultas.TestaAntiSQLInjection rather than the connection's
    ''' AntiSQLIn and does not modify Dados.
    ''' </summary>
    Public Function ChecaDadosFichaTreinoItem(ByRef Dados As stFichaTreinoItens) As ResultadoGravacaoFichaTreinoItens
        Dim Consultas As New Comum.Consultas(minhaSESSAO)

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoFichaTreinoItens.UsuarioNaoEncontrado

        If Dados.Exercicio = 0 Then Return ResultadoGravacaoFichaTreinoItens.ExercicioObrigatorio
        ' And evaluates all three tests, and only all three being empty fails. With Serie "3" and
        ' the other two empty, the item passes.
        If String.IsNullOrEmpty(Dados.Serie) And String.IsNullOrEmpty(Dados.Carga) And String.IsNullOrEmpty(Dados.Repeticoes) Then Return ResultadoGravacaoFichaTreinoItens.ItemObrigatorio

        ' A single flagged field among Serie, Carga and Repeticoes rejects the whole item.
        If Consultas.TestaAntiSQLInjection(Dados.Serie) Or Consultas.TestaAntiSQLInjection(Dados.Carga) Or Consultas.TestaAntiSQLInjection(Dados.Repeticoes) Then Return ResultadoGravacaoFichaTreinoItens.ItemCaracteresInvalidos
        Return ResultadoGravacaoFichaTreinoItens.OK
    End Function

#End Region

End Class
