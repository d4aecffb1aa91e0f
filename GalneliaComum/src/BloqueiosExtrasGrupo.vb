Option Strict On
Option Explicit On
Imports Galnelia.DBA


''' <summary>
''' Maintains groups of extra blocks stored in the bloqueios_extras_grupo table: insert, rename,
''' delete and lookups by ID or by description. Every public method opens its own connection through
''' modPUBLICO.Cria_Database with the session kept at construction. The write methods first ask
''' RestricoesCadastros whether the current user is barred from the action. Insert and update both
''' pass the data through Checa_Dados, which trims the description in place, before they test for
''' duplicates and write. Results come back as ResultadoGravacaoGrupoBloqueioExtra values rather
''' than exceptions, and any database error is rethrown unchanged.
''' </summary>
Public Class BloqueiosExtrasGrupo
    ''' <summary>
    ''' OK is 0 and the other members take 1 to 5 in declaration order; this enum is also the return
    ''' type of ExcluirGrupoBloqueioExtra.
    ''' </summary>
    Public Enum ResultadoGravacaoGrupoBloqueioExtra As Byte
        OK = 0
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum
    Public Enum ResultadoExclusaoGrupoBloqueioExtra As Byte
        OK = 0
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Carries one group between the caller and the table: ID is filled only by LoadData, and
    ''' IncluirGrupoBloqueioExtra writes only Descricao and ignores ID.
    ''' </summary>
    Structure stuBLOQEXTRASGRUPO
        Dim ID As Integer
        Dim Descricao As String
    End Structure

    REM  variável responsável pela sessão
    Dim minhaSESSAO As Sessao

    ''' <summary>
    ''' Keeps the caller's session; its DadosUsuario.ID drives the restriction checks and the user
    ''' tests, and the session is passed to every database connection and RestricoesCadastros
    ''' created here.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Order matters: Checa_Dados trims and validates this local copy first, so the duplicate query
    ''' and the insert both use the trimmed text; for example "  Portas " is stored as "Portas" and
    ''' collides with an existing "Portas".
    ''' </summary>
    Public Function IncluirGrupoBloqueioExtra(ByVal DadosGrupoBloqueioExtra As BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO) As BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra
        Try
            'Pode alterar ?
            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.BloqueiosExtras, RestricoesCadastros.TiposAcao.Incluir) Then
                Exit Function
            End If

            'Cria o comando 
            Dim db As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim Resultado As BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra

            'Faz cheques 
            Resultado = Checa_Dados(DadosGrupoBloqueioExtra, db)
            If Resultado <> BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK Then
                Return Resultado
            End If

            'Descrição já existe 
            If db.TemRegistros("SELECT ID FROM bloqueios_extras_grupo WHERE descricao = '" & DadosGrupoBloqueioExtra.Descricao & "'") Then
                Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.DescricaoJaExistente
            End If

            'Insere o bloqueio extra
            db.Inicia_Insert("bloqueios_extras_grupo")
            db.Insere_Campo("descricao", DadosGrupoBloqueioExtra.Descricao)
            db.Atualiza()

            Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK

        Catch erro As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Resultado is carried through each stage, so a failure at one stage skips every later one,
    ''' and the row is updated only when all checks leave it at OK.
    ''' </summary>
    Public Function AlterarGrupoBloqueioExtra(ByVal GrupoBloqueioExtraID As Integer, ByVal DadosGrupoBloqueioExtra As BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO) As BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra
        Try
            'Pode alterar ?
            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.BloqueiosExtras, RestricoesCadastros.TiposAcao.Alterar) Then
                Exit Function
            End If

            'Cria o comando 
            Dim db As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim Resultado As BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra

            'Faz cheques 
            Resultado = Checa_Dados(DadosGrupoBloqueioExtra, db)
            If Resultado <> BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK Then
                Return Resultado
            End If

            'Bloqueio Extra foi encontrado ?
            If Not db.TemRegistros("SELECT ID FROM bloqueios_extras_grupo WHERE ID = " & GrupoBloqueioExtraID) Then
                Resultado = BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.RegistroNaoEncontrado
            End If

            'Descrição já existe 
            If Resultado = BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK Then
                ' Excluding the record's own ID lets a group be saved under its current name:
                ' saving group 5 as "Portas" when it is already "Portas" finds no other row and
                ' stays OK, while a different row named "Portas" gives DescricaoJaExistente.
                If db.TemRegistros("SELECT ID FROM bloqueios_extras_grupo WHERE ID <> " & GrupoBloqueioExtraID & " AND descricao = '" & DadosGrupoBloqueioExtra.Descricao & "'") Then
                    Resultado = BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.DescricaoJaExistente
                End If
            End If

            'Altera o bloqueio extra
            If Resultado = BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK Then
                db.Inicia_Update("bloqueios_extras_grupo")
                db.Insere_Campo("descricao", DadosGrupoBloqueioExtra.Descricao)
                ' Restricts the update to the one group being changed.
                db.Insere_Where("id", GrupoBloqueioExtraID)
                db.Atualiza()

                Resultado = BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK
            End If

            Return Resultado

        Catch erro As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The user check comes after the restriction check but before any delete, so a session with
    ''' user ID 0 deletes nothing.
    ''' </summary>
    Public Function ExcluirGrupoBloqueioExtra(ByVal GrupoBloqueioExtraID As Integer) As BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra
        Try
            'Pode alterar ?
            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.BloqueiosExtras, RestricoesCadastros.TiposAcao.Excluir) Then
                Exit Function
            End If

            'Cria o comando 
            Dim db As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            'Verifica se o usuário que logou existe
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.UsuarioNaoEncontrado
            End If

            'Exclui os bloqueios extras do grupo e o grupo
            db.Inicia_Delete("bloqueios_extras")
            db.Insere_Where("grupo_bloqueio_id", GrupoBloqueioExtraID)
            db.Atualiza()

            db.Inicia_Delete("bloqueios_extras_grupo")
            db.Insere_Where("id", GrupoBloqueioExtraID)
            ' Only the count from this second delete decides the result; for an unknown ID the
            ' first delete still runs and the call then reports RegistroNaoEncontrado.
            Dim RegistrosExcluidos As Integer = db.Atualiza()

            'Existe registro ?
            If RegistrosExcluidos = 0 Then
                Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.RegistroNaoEncontrado
            End If

            Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK
        Catch erro As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Looks up a group's ID by exact description; 0 means either no match or a description
    ''' rejected by AntiSQLIn, and with several matches the first row returned wins.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer
        Try
            'Inicializa as variaveis 
            Dim GrupoBloqueiosExtrasID As Integer = 0

            'Cria o comando 
            Dim db As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' Runs before the description is concatenated into the query below.
            If db.AntiSQLIn(Descricao) Then
                Return 0
            End If

            'Monta a tabela 
            Dim tabela As DataTable = db.RetornaTabela("SELECT ID FROM bloqueios_extras_grupo WHERE descricao = '" & Descricao & "'")

            'Pega o ID do Grupo de Bloqueio Extra
            If tabela.Rows.Count <> 0 Then
                GrupoBloqueiosExtrasID = CInt(tabela.Rows(0)("id"))
            End If

            tabela.Dispose()

            Return GrupoBloqueiosExtrasID
        Catch erro As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string when no group has this ID; the ID is an Integer, so it goes into the
    ''' SQL text without a further check.
    ''' </summary>
    Public Function RetornaDescricao(ByVal GrupoBloqueioExtraID As Integer) As String
        Try
            'Inicializa as variaveis 
            Dim DescricaoGrupo As String = ""

            'Cria o comando 
            Dim db As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            'Monta a tabela 
            Dim tabela As DataTable = db.RetornaTabela("SELECT descricao FROM bloqueios_extras_grupo WHERE id = " & GrupoBloqueioExtraID.ToString())

            'Pega a descricao 
            If tabela.Rows.Count <> 0 Then
                DescricaoGrupo = tabela.Rows(0)("descricao").ToString()
            End If

            tabela.Dispose()

            Return DescricaoGrupo
        Catch erro As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Fills DadosGrupoBloqueioExtra through LoadData only when a row is found; on False the
    ''' caller's structure keeps whatever it held before.
    ''' </summary>
    Public Function LocalizarGrupoBloqueioExtra(ByVal GrupoBloqueioExtraID As Integer, ByRef DadosGrupoBloqueioExtra As BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO) As Boolean
        Try
            'Cria o comando 
            Dim db As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            'Monta a tabela 
            Dim tabela As DataTable = db.RetornaTabela("SELECT * FROM bloqueios_extras_grupo WHERE ID = " & GrupoBloqueioExtraID.ToString)

            'Carrega as propriedades
            If tabela.Rows.Count <> 0 Then
                LoadData(tabela.Rows(0), DadosGrupoBloqueioExtra)

                'Retorna o valor
                LocalizarGrupoBloqueioExtra = True
            Else
                LocalizarGrupoBloqueioExtra = False
            End If

            'Libera o dataset 
            tabela.Dispose()

        Catch erro As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works like the ID overload but matches the exact description, and the text is not trimmed
    ''' here, unlike in Checa_Dados.
    ''' </summary>
    Public Function LocalizarGrupoBloqueioExtra(ByVal Descricao As String, ByRef DadosGrupoBloqueioExtra As BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO) As Boolean
        Try
            'Cria o comando 
            Dim db As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            'Monta a tabela 
            If db.AntiSQLIn(Descricao) Then
                ' Return Nothing in a Boolean function yields False, so a rejected description
                ' looks the same to the caller as no match.
                Return Nothing
            End If

            Dim fabricantetabela As DataTable = db.RetornaTabela("SELECT * FROM bloqueios_extras_grupo WHERE descricao = '" & Descricao & "'")

            'Carrega as propriedades
            If fabricantetabela.Rows.Count <> 0 Then
                LoadData(fabricantetabela.Rows(0), DadosGrupoBloqueioExtra)

                'Retorna o valor
                LocalizarGrupoBloqueioExtra = True
            Else
                LocalizarGrupoBloqueioExtra = False
            End If

            'Libera o dataset 
            fabricantetabela.Dispose()

        Catch erro As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Copies the id and descricao columns; ToString turns a null descricao (DBNull) into an empty
    ''' string, while CInt needs id to hold a number.
    ''' </summary>
    Private Sub LoadData(ByRef dr As DataRow, ByRef Data As BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO)
        Data.ID = CInt(dr.Item("id"))
        Data.Descricao = dr.Item("descricao").ToString()
    End Sub

    ''' <summary>
    ''' Validates in a fixed order and returns at the first failure: empty after trimming, then
    ''' AntiSQLIn, then a logged-in user. A blank description with no user therefore gives
    ''' DescricaoVazia, not UsuarioNaoEncontrado. The structure is ByRef, so the trimmed text is
    ''' written back to the caller's variable.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosGrupoBloqueioExtra As BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO, ByRef xDB As IDBConnection) As BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra
        'Descricao
        If Not String.IsNullOrEmpty(DadosGrupoBloqueioExtra.Descricao) Then
            DadosGrupoBloqueioExtra.Descricao = DadosGrupoBloqueioExtra.Descricao.Trim()
        End If

        If String.IsNullOrEmpty(DadosGrupoBloqueioExtra.Descricao) Then
            Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.DescricaoVazia
        End If

        If xDB.AntiSQLIn(DadosGrupoBloqueioExtra.Descricao) Then
            Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.DescricaoCaracsInvalidos
        End If

        ' A user ID of 0 is treated as no logged-in user.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.UsuarioNaoEncontrado
        End If

        'Tudo OK
        Return BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK
    End Function

End Class
