Imports Galnelia.DBA

''' <summary>
''' Keeps the rows of tipos_servicos, which hold only an ID and a description. The flow mirrors
''' TiposFotos: a restriction check, then validation through ChecaDados, then a duplicate check,
''' then the write and the log.
''' </summary>
Public Class TiposServicos
    Private minhaSESSAO As Galnelia.Comum.Sessao

    Public Sub New(ByVal DLLSessao As Sessao)

        minhaSESSAO = DLLSessao

    End Sub

    ''' <summary>
    ''' Inserts a service type. It returns RegistroNaoEncontrado when Atualiza reports zero rows
    ''' written.
    ''' </summary>
    Public Function IncluirTipoServico(ByVal Dados As stuTIPO_SERVICO) As ResultadoGravacaoTipoServico

        'restricoes de telas de cadastro
        Dim cRestrita As New RestricoesCadastros(minhaSESSAO)
        ' When VerificaRestricaoCadastro returns True, the method returns OK without inserting
        ' anything.
        If cRestrita.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposDeServico, RestricoesCadastros.TiposAcao.Incluir) Then
            Return ResultadoGravacaoTipoServico.OK
        End If

        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

        ' ChecaDados trims and may shorten Dados.Descricao. The duplicate check below compares
        ' upper-cased text, so "Corte" and "CORTE" count as duplicates.
        Dim r As ResultadoGravacaoTipoServico = ChecaDados(Dados, xDB)
        If r <> ResultadoGravacaoTipoServico.OK Then
            Return r
        End If

        'checa se já existe o servico com o mesmo nome
        If xDB.TemRegistros("select id from tipos_servicos where ucase(descricao) = '" & Dados.Descricao.ToUpper & "'", 0) Then Return ResultadoGravacaoTipoServico.DescricaoJaExiste

        xDB.Inicia_Insert("tipos_servicos")
        xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)

        If xDB.Atualiza() > 0 Then
            ' The new ID is read back by the exact, already-shortened description that was just
            ' inserted.
            modPUBLICO.GeraLog(minhaSESSAO, 141, "ID " & RetornaID(Dados.Descricao).ToString)
            Return ResultadoGravacaoTipoServico.OK
        Else
            Return ResultadoGravacaoTipoServico.RegistroNaoEncontrado
        End If

    End Function

    ''' <summary>
    ''' Updates the description of service type xID. Zero affected rows means no row has that ID.
    ''' </summary>
    Public Function AlterarTipoServico(ByVal xID As Integer, ByVal Dados As stuTIPO_SERVICO) As ResultadoGravacaoTipoServico

        'restricoes de telas de cadastro
        Dim cRestrita As New RestricoesCadastros(minhaSESSAO)
        If cRestrita.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposDeServico, RestricoesCadastros.TiposAcao.Alterar) Then
            Return ResultadoGravacaoTipoServico.OK
        End If

        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

        ' The duplicate check that follows ignores the row being edited through "id <> xID", so a
        ' record can keep its own name.
        Dim r As ResultadoGravacaoTipoServico = ChecaDados(Dados, xDB)
        If r <> ResultadoGravacaoTipoServico.OK Then
            Return r
        End If

        'checa se já existe o servico com o mesmo nome
        If xDB.TemRegistros("select id from tipos_servicos where ucase(descricao) = '" & Dados.Descricao.ToUpper & "' and id <> " & xID.ToString, 0) Then Return ResultadoGravacaoTipoServico.DescricaoJaExiste

        xDB.Inicia_Update("tipos_servicos")
        xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

        If xDB.Atualiza() > 0 Then
            modPUBLICO.GeraLog(minhaSESSAO, 142, "ID " & xID.ToString)
            Return ResultadoGravacaoTipoServico.OK
        Else
            Return ResultadoGravacaoTipoServico.RegistroNaoEncontrado
        End If

    End Function

    ''' <summary>
    ''' Deletes a service type unless any row in servicos still refers to it through
    ''' tipo_servico_id.
    ''' </summary>
    Public Function ExcluirTipoServico(ByVal xID As Integer) As ResultadoExclusaoTipoServico

        Dim cRestrita As New RestricoesCadastros(minhaSESSAO)
        If cRestrita.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposDeServico, RestricoesCadastros.TiposAcao.Excluir) Then
            Return ResultadoExclusaoTipoServico.OK
        End If

        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoTipoServico.UsuarioNaoEncontrado

        ' Types that are still in use return RegistrosEmServicos and are kept.
        If xDB.TemRegistros("select id from servicos where tipo_servico_id = " & xID.ToString, 0) Then
            Return ResultadoExclusaoTipoServico.RegistrosEmServicos
        End If

        xDB.Inicia_Delete("tipos_servicos")
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

        If xDB.Atualiza > 0 Then
            modPUBLICO.GeraLog(minhaSESSAO, 143, "ID " & xID.ToString)
            Return ResultadoExclusaoTipoServico.OK
        Else
            Return ResultadoExclusaoTipoServico.RegistroNaoEncontrado
        End If

    End Function

    ''' <summary>
    ''' Loads one service type by ID. The Finally block disposes the table on both the found and the
    ''' not-found paths.
    ''' </summary>
    Public Function LocalizarTipoServico(ByVal xID As Integer, ByRef Dados As stuTIPO_SERVICO) As Boolean

        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

        Dim Tabela As DataTable = xDB.RetornaTabela("select * from tipos_servicos where id = " & xID.ToString, 0)
        Try
            If Tabela.Rows.Count = 0 Then Return False
            LoadData(Tabela.Rows(0), Dados)
            Return True
        Finally
            If Tabela IsNot Nothing Then Tabela.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns the ID for an exact, case-sensitive description match. It returns 0 when nothing
    ''' matches or when AntiSQLIn rejects the text.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer

        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

        'protecao sql in
        If xDB.AntiSQLIn(Descricao) Then
            Return 0
        End If

        Dim Tabela As DataTable = xDB.RetornaTabela("select id from tipos_servicos where descricao = '" & Descricao & "'", 0)
        Try
            If Tabela.Rows.Count > 0 Then Return Tabela.Rows(0).Item("id")
            Return 0
        Finally
            If Tabela IsNot Nothing Then Tabela.Dispose()
        End Try

    End Function

    Private Sub LoadData(ByVal dr As DataRow, ByRef Data As stuTIPO_SERVICO)

        Data.ID = dr("id")
        ' ToString turns a NULL description into an empty string instead of throwing.
        Data.Descricao = dr("descricao").ToString

    End Sub

    ''' <summary>
    ''' Trims the description, rejects it when empty, rejects text flagged by AntiSQLIn, rejects a
    ''' missing user, and finally keeps at most 50 characters.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuTIPO_SERVICO, ByVal xDB As IDBConnection) As ResultadoGravacaoTipoServico

        'Descricao
        If Not String.IsNullOrEmpty(Dados.Descricao) Then Dados.Descricao = Dados.Descricao.Trim
        If String.IsNullOrEmpty(Dados.Descricao) Then Return ResultadoGravacaoTipoServico.DescricaoVazia

        If xDB.AntiSQLIn(Dados.Descricao) Then Return ResultadoGravacaoTipoServico.DescricaoCaracteresInvalidos

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoTipoServico.UsuarioNaoEncontrado

        ' Shortening happens after validation. A 60-character description is saved as its first 50
        ' characters, and the duplicate check compares that shortened text.
        If Dados.Descricao.Length > 50 Then
            Dados.Descricao = Dados.Descricao.Substring(0, 50)
        End If

        Return ResultadoGravacaoTipoServico.OK

    End Function

    ''' <summary>
    ''' Integer-backed outcome codes whose values follow declaration order, with OK at 0.
    ''' </summary>
    Public Enum ResultadoGravacaoTipoServico
        OK
        DescricaoVazia
        DescricaoJaExiste
        DescricaoCaracteresInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Outcomes of ExcluirTipoServico. OK is 0.
    ''' </summary>
    Public Enum ResultadoExclusaoTipoServico
        OK
        RegistrosEmServicos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Value type holding one row. ChecaDados changes the caller's copy through ByRef.
    ''' </summary>
    Public Structure stuTIPO_SERVICO
        Public ID As Integer
        Public Descricao As String
    End Structure

End Class
