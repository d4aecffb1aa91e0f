' Manages product types in produtos_tipos: create, rename, delete, fetch by id, and find an id by
' description. Each method opens its own connection through Cria_Database using the session given
' to the constructor. Inserts and updates first pass ChecaDados, which trims and truncates the
' description and checks the user, then a duplicate-description query, and only then write. Writes
' and deletes that succeed are logged through GeraLog with a numeric code and the record id.
Imports Galnelia.Comum.modPUBLICO

Public Class TiposProdutos

    ''' <summary>
    ''' Set once by the constructor; it supplies the connection and the current user's data.
    ''' </summary>
    Private minhaSESSAO As Galnelia.Comum.Sessao

    Public Enum ResultadoGravacaoTipoProduto As Integer
        OK
        DescricaoVazia
        DescricaoJaExiste
        DescricaoCaracteresInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoTipoProduto As Integer
        OK
        RegistrosEmProdutos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Structure stuTIPO_PRODUTO
        Dim ID As Integer
        Dim Descricao As String
    End Structure

    Public Sub New(ByVal DLLSessao As Galnelia.Comum.Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    ''' <summary>
    ''' The insert returns no id, so the new row is found again by description for the log entry;
    ''' the duplicate check just before keeps that lookup to one row.
    ''' </summary>
    Public Function IncluirTipoProduto(Dados As stuTIPO_PRODUTO) As ResultadoGravacaoTipoProduto
        Dim retorno As ResultadoGravacaoTipoProduto
        Dim xSql As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        retorno = ChecaDados(Dados, xSql)
        If retorno <> ResultadoGravacaoTipoProduto.OK Then Return retorno

        ' Dados was passed ByRef to ChecaDados, so this compares the trimmed, truncated
        ' description: " Gym " and "Gym" count as the same.
        If xSql.TemRegistros("select id from produtos_tipos where descricao = '" & Dados.Descricao & "'", 0) Then
            retorno = ResultadoGravacaoTipoProduto.DescricaoJaExiste
        Else
            xSql.Inicia_Insert("produtos_tipos")
            xSql.Insere_Campo("descricao", Dados.Descricao, Galnelia.DBA.TiposCampos.Texto)
            If xSql.Atualiza() > 0 Then
                GeraLog(minhaSESSAO, 132, "ID " & RetornaID(Dados.Descricao).ToString)
                retorno = ResultadoGravacaoTipoProduto.OK
            Else
                ' Zero affected rows is reported as RegistroNaoEncontrado.
                retorno = ResultadoGravacaoTipoProduto.RegistroNaoEncontrado
            End If
        End If

        Return retorno
    End Function

    Public Function AlterarTipoProduto(xID As Integer, Dados As stuTIPO_PRODUTO) As ResultadoGravacaoTipoProduto
        Dim retorno As ResultadoGravacaoTipoProduto
        Dim xSql As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        retorno = ChecaDados(Dados, xSql)
        If retorno <> ResultadoGravacaoTipoProduto.OK Then Return retorno

        ' Excluding the row's own id lets a type be saved again under its unchanged description.
        If xSql.TemRegistros("select id from produtos_tipos where descricao = '" & Dados.Descricao & "' and id <> " & xID.ToString, 0) Then
            retorno = ResultadoGravacaoTipoProduto.DescricaoJaExiste
        Else
            xSql.Inicia_Update("produtos_tipos")
            xSql.Insere_Campo("descricao", Dados.Descricao, Galnelia.DBA.TiposCampos.Texto)
            xSql.Insere_Where("id", xID, Galnelia.DBA.TiposCampos.Inteiro, "=")

            ' An xID that matches no row updates zero rows and yields RegistroNaoEncontrado.
            If xSql.Atualiza() > 0 Then
                GeraLog(minhaSESSAO, 133, "ID " & xID.ToString)
                retorno = ResultadoGravacaoTipoProduto.OK
            Else
                retorno = ResultadoGravacaoTipoProduto.RegistroNaoEncontrado
            End If
        End If
        Return retorno
    End Function

    Public Function ExcluirTipoProduto(xID As Integer) As ResultadoExclusaoTipoProduto
        Dim xSql As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        ' The user is checked first, then references: a type still used by any row in produtos is
        ' never deleted.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoTipoProduto.UsuarioNaoEncontrado
        ElseIf xSql.TemRegistros("select id from produtos where tipo_produto_id = " & xID.ToString, 0) Then
            Return ResultadoExclusaoTipoProduto.RegistrosEmProdutos
        Else
            xSql.Inicia_Delete("produtos_tipos")
            xSql.Insere_Where("id", xID, Galnelia.DBA.TiposCampos.Inteiro, "=")
            If xSql.Atualiza() > 0 Then
                GeraLog(minhaSESSAO, 134, "ID " & xID.ToString)
                Return ResultadoExclusaoTipoProduto.OK
            Else
                Return ResultadoExclusaoTipoProduto.RegistroNaoEncontrado
            End If
        End If

    End Function

    ''' <summary>
    ''' Dados is filled only when a row is found; on False it keeps whatever the caller passed.
    ''' </summary>
    Public Function LocalizarTipoProduto(xID As Integer, ByRef Dados As stuTIPO_PRODUTO) As Boolean
        Dim xSql As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        Using xTabela As DataTable = xSql.RetornaTabela("select * from produtos_tipos where id = " & xID.ToString, 0)
            If xTabela.Rows.Count = 0 Then Return False
            LoadData(xTabela.Rows(0), Dados)
        End Using

        Return True
    End Function

    Public Function RetornaID(Descricao As String) As Integer
        Dim SQL As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        ' Returns 0 both for text rejected by AntiSQLIn and for no match, so callers cannot tell
        ' these two cases apart.
        If SQL.AntiSQLIn(Descricao) Then Return 0

        Using dt = SQL.RetornaTabela("select id from produtos_tipos where descricao = '" & Descricao & "'", 0)
            If dt.Rows.Count > 0 Then
                Return CInt(dt.Rows(0)("id"))
            Else
                Return 0
            End If
        End Using
    End Function

    Private Sub LoadData(dr As DataRow, ByRef Data As stuTIPO_PRODUTO)
        Data.ID = CInt(dr("id"))
        Data.Descricao = dr("descricao").ToString
    End Sub

    ''' <summary>
    ''' Checks run in order: empty after trimming, characters rejected by AntiSQLIn, then a logged
    ''' user. Only when all pass is the description cut to 50 characters, so 60 characters keep the
    ''' first 50. Changes reach the caller through ByRef.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuTIPO_PRODUTO, xDB As Galnelia.DBA.IDBConnection) As ResultadoGravacaoTipoProduto
        Dim Erro As ResultadoGravacaoTipoProduto = ResultadoGravacaoTipoProduto.OK

        If Not String.IsNullOrEmpty(Dados.Descricao) Then
            Dados.Descricao = Dados.Descricao.Trim
        End If
        If String.IsNullOrEmpty(Dados.Descricao) Then
            Erro = ResultadoGravacaoTipoProduto.DescricaoVazia
        ElseIf xDB.AntiSQLIn(Dados.Descricao) Then
            Erro = ResultadoGravacaoTipoProduto.DescricaoCaracteresInvalidos
        ElseIf minhaSESSAO.DadosUsuario.ID = 0 Then
            Erro = ResultadoGravacaoTipoProduto.UsuarioNaoEncontrado
        Else
            If Dados.Descricao.Length > 50 Then Dados.Descricao = Dados.Descricao.Substring(0, 50)
            Erro = ResultadoGravacaoTipoProduto.OK
        End If

        Return Erro
    End Function

End Class
