Imports Galnelia.DBA
''' <summary>
''' Classe com os métodos para manipulação dos filtros 5.
''' </summary>
Public Class Filtro5

    ''' <summary>
    ''' Resultado do processo de exclusão de um filtro5.
    ''' </summary>
    Public Enum ResultadoExclusaoFiltro5 As Byte
        OK = 0
        RegistrosEmPessoas = 1
        RegistroNaoEncontrado = 2
        UsuarioNaoEncontrado = 3
    End Enum
    ''' <summary>
    ''' Resultado do processo de gravação de um filtro5.
    ''' </summary>
    Public Enum ResultadoGravacaoFiltro5 As Byte
        OK = 0
        DescricaoVazia = 1
        DescricaoJaExistente = 2
        DescricaoCaracsInvalidos = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum


    Public Structure stuFILTRO5
        ''' <summary>
        ''' ID do filtro5
        ''' </summary>
        Public ID As Integer
        ''' <summary>
        ''' Nome ou descrição do filtro5.
        ''' </summary>
        Public Descricao As String
        ''' <summary>
        ''' ID do processo que será iniciado caso a escala chegue a esse nó da filtro5 durante o processamento.
        ''' </summary>
        Public ProcessoLiberadoID As Integer
        ''' <summary>
        ''' ID do processo que será iniciado caso a escala chegue a esse nó da filtro5 durante o processamento.
        ''' </summary>
        Public ProcessoNegadoID As Integer
    End Structure

    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub
    ''' <summary>
    ''' Inclui um novo filtro5 à tabela.
    ''' </summary>
    ''' <param name="DadosFiltro5">Estrutura com os dados do novo filtro5 a ser criado.
    ''' O campo DadosFiltro5.ID deverá permançer zerado.
    ''' </param>
    ''' <returns>Resultado da operação de gravação.</returns>
    Public Function IncluirFiltro5(ByVal DadosFiltro5 As stuFILTRO5) As ResultadoGravacaoFiltro5

        Dim restricao = New RestricoesCadastros(minhaSESSAO)
        If (restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro5, RestricoesCadastros.TiposAcao.Incluir)) Then
            Return ResultadoGravacaoFiltro5.OK
        End If

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        IncluirFiltro5 = Checa_Dados(DadosFiltro5, xDB)
        If IncluirFiltro5 <> ResultadoGravacaoFiltro5.OK Then Exit Function

        If xDB.TemRegistros("SELECT ID FROM filtro5 WHERE descricao = '" & DadosFiltro5.Descricao & "'", 0) Then _
           Return ResultadoGravacaoFiltro5.DescricaoJaExistente

        xDB.Inicia_Insert("filtro5")
        xDB.Insere_Campo("descricao", DadosFiltro5.Descricao, TiposCampos.Texto)

        If DadosFiltro5.ProcessoLiberadoID > 0 Then
            xDB.Insere_Campo("processo_id_liberado", DadosFiltro5.ProcessoLiberadoID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
        End If
        If DadosFiltro5.ProcessoNegadoID > 0 Then
            xDB.Insere_Campo("processo_id_negado", DadosFiltro5.ProcessoNegadoID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
        End If

        xDB.Atualiza()

        IncluirFiltro5 = ResultadoGravacaoFiltro5.OK
        GeraLog(minhaSESSAO, 123, "ID " & RetornaID(DadosFiltro5.Descricao))
    End Function


    ''' <summary>
    ''' Altera os dados de um filtro5 que já existe.
    ''' </summary>
    ''' <param name="Filtro5ID">ID do filtro5 a ser alterado.</param>
    ''' <param name="DadosFiltro5">Dados a serem alterados.</param>
    ''' <returns>Resultado do processo de alteração.</returns>
    Public Function AlterarFiltro5(ByVal Filtro5ID As Integer, ByVal DadosFiltro5 As stuFILTRO5) As ResultadoGravacaoFiltro5

        Dim restricao = New RestricoesCadastros(minhaSESSAO)
        If (restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro5, RestricoesCadastros.TiposAcao.Alterar)) Then
            Return ResultadoGravacaoFiltro5.OK
        End If

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        AlterarFiltro5 = Checa_Dados(DadosFiltro5, xDB)
        If AlterarFiltro5 <> ResultadoGravacaoFiltro5.OK Then Exit Function

        If Not xDB.TemRegistros("SELECT ID FROM filtro5 WHERE ID = " & Filtro5ID, 0) Then _
           AlterarFiltro5 = ResultadoGravacaoFiltro5.RegistroNaoEncontrado

        If AlterarFiltro5 = ResultadoGravacaoFiltro5.OK Then
            If xDB.TemRegistros("SELECT ID FROM filtro5 WHERE ID <> " & Filtro5ID & " AND descricao = '" & DadosFiltro5.Descricao & "'", 0) Then _
              AlterarFiltro5 = ResultadoGravacaoFiltro5.DescricaoJaExistente
        End If

        If AlterarFiltro5 = ResultadoGravacaoFiltro5.OK Then
            xDB.Inicia_Update("filtro5")
            xDB.Insere_Campo("descricao", DadosFiltro5.Descricao, TiposCampos.Texto)
            If DadosFiltro5.ProcessoLiberadoID > 0 Then
                xDB.Insere_Campo("processo_id_liberado", DadosFiltro5.ProcessoLiberadoID, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("processo_id_liberado", Nothing, TiposCampos.Inteiro)
            End If
            If DadosFiltro5.ProcessoNegadoID > 0 Then
                xDB.Insere_Campo("processo_id_negado", DadosFiltro5.ProcessoNegadoID, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("processo_id_negado", Nothing, TiposCampos.Inteiro)
            End If
            xDB.Insere_Where("id", Filtro5ID, TiposCampos.Inteiro, "=")
            xDB.Atualiza()
            GeraLog(minhaSESSAO, 124, "ID " & Filtro5ID)
            AlterarFiltro5 = ResultadoGravacaoFiltro5.OK
        End If

    End Function

    ''' <summary>
    ''' Exclui um filtro5 da base de dados.
    ''' </summary>
    ''' <param name="Filtro5ID">ID do filtro5 a ser excluído.</param>
    ''' <returns>Resultado do processo de exclusão.</returns>
    Public Function ExcluirFiltro5(Filtro5ID As Integer) As ResultadoExclusaoFiltro5

        Dim restricao = New RestricoesCadastros(minhaSESSAO)
        If (restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro5, RestricoesCadastros.TiposAcao.Excluir)) Then
            Return ResultadoExclusaoFiltro5.OK
        End If

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoFiltro5.UsuarioNaoEncontrado

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        If xDB.TemRegistros("select id from pessoas where filtro5_id = " & Filtro5ID, 0) Then Return ResultadoExclusaoFiltro5.RegistrosEmPessoas

        'Excluindo
        Dim Resultado As Integer
        xDB.Inicia_Delete("filtro5")
        xDB.Insere_Where("id", Filtro5ID, TiposCampos.Inteiro, "=")
        Resultado = xDB.Atualiza

        If Resultado = 0 Then Return ResultadoExclusaoFiltro5.RegistroNaoEncontrado
        GeraLog(minhaSESSAO, 125, "ID " & Filtro5ID)

        Return ResultadoExclusaoFiltro5.OK

    End Function
    ''' <summary>
    ''' Preenche uma estrutura Filtro5ID com os dados de um filtro5 que já existe.
    ''' </summary>
    ''' <param name="Descricao">Nome ou descrição do filtro.</param>
    ''' <param name="DadosFiltro5">Dados carregados do banco de dados</param>
    ''' <returns>True se o filtro5 foi localizado ou False se não foi localizado.</returns>
    Public Function LocalizarFiltro5(Descricao As String, ByRef DadosFiltro5 As stuFILTRO5) As Boolean

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        If xDB.AntiSQLIn(Descricao) Then Return False

        LocalizarFiltro5 = False

        Dim xDT As DataTable = xDB.RetornaTabela("SELECT * FROM filtro5 WHERE descricao = '" & Descricao & "'", 0)

        If xDT.Rows.Count <> 0 Then

            LoadData(xDT, DadosFiltro5)

            LocalizarFiltro5 = True
            xDT.Dispose()
            xDT = Nothing
        End If

    End Function
    ''' <summary>
    ''' Lcaliza a ID de um filtro5 pelo ser nome.
    ''' </summary>
    ''' <param name="Descricao">Nome ou descrição do filtro.</param>
    ''' <returns>ID do processo ou zero se não foi encontrado.</returns>
    Public Function RetornaID(Descricao As String) As Integer

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        If xDB.AntiSQLIn(Descricao) Then Return 0

        RetornaID = 0

        Dim xDT As DataTable = xDB.RetornaTabela("SELECT ID FROM filtro5 WHERE descricao = '" & Descricao & "'", 0)

        If xDT.Rows.Count <> 0 Then
            RetornaID = xDT.Rows(0)(0)
        End If

        xDT.Dispose()
        xDT = Nothing

    End Function

    ''' <summary>
    ''' Carrega do banco de dados e retorna a descrição de um filtro5 pelo seu ID.
    ''' </summary>
    ''' <param name="Filtro5ID">ID do filtro5.</param>
    ''' <returns>Nome ou descrição do filtro5.</returns>
    Public Function RetornaDescricao(Filtro5ID As Integer) As String

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        RetornaDescricao = ""

        Dim xDT As DataTable = xDB.RetornaTabela("SELECT Descricao FROM filtro5 WHERE id = " & Filtro5ID, 0)

        If xDT.Rows.Count <> 0 Then
            RetornaDescricao = xDT.Rows(0)(0)
        End If

        xDT.Dispose()
        xDT = Nothing

    End Function

    ''' <summary>
    ''' Preenche uma estrutura stuFILTRO5 com os dados de um filtro5 que já existe.
    ''' </summary>
    ''' <param name="Filtro5ID">ID do filtro5 que deve ter seus dados carregados.</param>
    ''' <param name="DadosFiltro5">Dados carregados do banco de dados</param>
    ''' <returns>True se o processo foi localizado ou False se não foi localizado.</returns>
    Public Function LocalizarFiltro5(Filtro5ID As Integer, ByRef DadosFiltro5 As stuFILTRO5) As Boolean

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim xDT As DataTable = xDB.RetornaTabela("SELECT * FROM filtro5 WHERE ID = " & Filtro5ID, 0)

        If xDT.Rows.Count <> 0 Then

            LoadData(xDT, DadosFiltro5)

            LocalizarFiltro5 = True

            xDT.Dispose()
            xDT = Nothing

        Else

            LocalizarFiltro5 = False

        End If

    End Function
    ''' <summary>
    ''' Retorna os dados de um filtro5.
    ''' </summary>
    ''' <param name="xDT">DataTable a ser carregado com os dados.</param>
    ''' <param name="Data">Estrutura com os dados do filtro5 carregados da base.</param>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuFILTRO5)

        With xDT

            Data.ID = .Rows(0)("id")
            Data.Descricao = .Rows(0)("descricao")

            If .Rows(0)("processo_id_liberado") Is DBNull.Value Then
                Data.ProcessoLiberadoID = 0
            Else
                Data.ProcessoLiberadoID = .Rows(0)("processo_id_liberado")
            End If

            If .Rows(0)("processo_id_negado") Is DBNull.Value Then
                Data.ProcessoNegadoID = 0
            Else
                Data.ProcessoNegadoID = .Rows(0)("processo_id_negado")
            End If

        End With

    End Sub

    Private Function Checa_Dados(ByRef DadosFiltro5 As stuFILTRO5, ByRef xDB As IDBConnection) As ResultadoGravacaoFiltro5

        If Not String.IsNullOrEmpty(DadosFiltro5.Descricao) Then _
           DadosFiltro5.Descricao = DadosFiltro5.Descricao.Trim

        If String.IsNullOrEmpty(DadosFiltro5.Descricao) Then _
           Return ResultadoGravacaoFiltro5.DescricaoVazia

        If xDB.AntiSQLIn(DadosFiltro5.Descricao) Then _
          Return ResultadoGravacaoFiltro5.DescricaoCaracsInvalidos

        If minhaSESSAO.DadosUsuario.ID = 0 Then _
          Return ResultadoGravacaoFiltro5.UsuarioNaoEncontrado

        Return ResultadoGravacaoFiltro5.OK

    End Function
End Class
