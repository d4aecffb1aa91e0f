Imports Galnelia.DBA

''' <summary>
''' Classe com os métodos para manipulação dos graus de parentesco.
''' </summary>
Public Class GrausParentesco

    ''' <summary>
    ''' Resultado do processo de gravação de um grau de parentesco.
    ''' </summary>
    Public Enum ResultadoGravacaoGrauParent As Byte
        OK = 0
        DescricaoVazia = 1
        DescricaoJaExistente = 2
        DescricaoCaracsInvalidos = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum

    ''' <summary>
    ''' Resultado do processo de exclusão de um grau de parentesco.
    ''' </summary>
    Public Enum ResultadoExclusaoGrauParent As Integer
        OK = 0
        RegistrosEmPessoas = 1
        RegistroNaoEncontrado = 2
        UsuarioNaoEncontrado = 3
    End Enum

    Public Structure stuGrauParentesco
        Public ID As Integer
        Public Descricao As String
    End Structure

    Private minhaSESSAO As Sessao
    Public Sub New(DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub
    ''' <summary>
    ''' Insere um novo grau de parentesco.
    ''' </summary>
    ''' <param name="Dados">Dados do grau de parentesco.</param>
    ''' <returns>Resultado da operação de gravação.</returns>
    Public Function IncluirGrauParentesco(Dados As stuGrauParentesco) As ResultadoGravacaoGrauParent
        Dim restricao = New RestricoesCadastros(minhaSESSAO)
        If (restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.GrausDeParentesco, RestricoesCadastros.TiposAcao.Incluir)) Then
            Return ResultadoGravacaoGrauParent.OK
        End If

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim Resultado As ResultadoGravacaoGrauParent =
                  ChecaDados(Dados, xDB)
        If Resultado <> ResultadoGravacaoGrauParent.OK Then Return Resultado

        If xDB.TemRegistros("select id from grau_parentesco where descricao = '" & Dados.Descricao & "'", 0) Then
            Return ResultadoGravacaoGrauParent.DescricaoJaExistente
        End If


        xDB.Inicia_Insert("grau_parentesco")
        xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)

        If (xDB.Atualiza() = 0) Then
            Return ResultadoGravacaoGrauParent.RegistroNaoEncontrado
        End If
        Resultado = ResultadoGravacaoGrauParent.OK
        GeraLog(minhaSESSAO, 126, "ID " & RetornaID(Dados.Descricao))

        Return Resultado
    End Function

    ''' <summary>
    ''' Altera os dados de um grau de parentesco.
    ''' </summary>
    ''' <param name="GrauParentescoID">Id do grau de parentesco a ser alterado.</param>
    ''' <param name="Dados">Novos dados.</param>
    ''' <returns>Resultado da gravação.</returns>
    Public Function AlterarGrauParentesco(GrauParentescoID As Integer, Dados As stuGrauParentesco) As ResultadoGravacaoGrauParent
        Dim restricao = New RestricoesCadastros(minhaSESSAO)
        If (restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.GrausDeParentesco, RestricoesCadastros.TiposAcao.Alterar)) Then
            Return ResultadoGravacaoGrauParent.OK
        End If

        Dim xDB = Cria_Database(minhaSESSAO)

        Dim Resultado As ResultadoGravacaoGrauParent =
                  ChecaDados(Dados, xDB)
        If Resultado <> ResultadoGravacaoGrauParent.OK Then Return Resultado

        If xDB.TemRegistros("select id from grau_parentesco where descricao = '" & Dados.Descricao & "' and id <> " & GrauParentescoID.ToString(), 0) Then
            Resultado = ResultadoGravacaoGrauParent.DescricaoJaExistente

        End If

        If Resultado = ResultadoGravacaoGrauParent.OK Then
            xDB.Inicia_Update("grau_parentesco")
            xDB.Insere_Campo("descricao", Dados.Descricao, TiposCampos.Texto)

            xDB.Insere_Where("id", GrauParentescoID, TiposCampos.Inteiro, "=")

            If (xDB.Atualiza() = 0) Then
                Resultado = ResultadoGravacaoGrauParent.RegistroNaoEncontrado
            Else
                Resultado = ResultadoGravacaoGrauParent.OK
                GeraLog(minhaSESSAO, 127, "ID " & GrauParentescoID.ToString())
            End If
        End If

        Return Resultado
    End Function

    ''' <summary>
    ''' Exclui o grau de parentesco da base de dados.
    ''' </summary>
    ''' <param name="GrauParentescoID">Id do grau de parentesco a ser excluído.</param>
    ''' <returns>Resultado da exclusão.</returns>
    Public Function ExcluirGrauParentesco(GrauParentescoID As Integer) As ResultadoExclusaoGrauParent
        Dim restricao = New RestricoesCadastros(minhaSESSAO)
        If (restricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.GrausDeParentesco, RestricoesCadastros.TiposAcao.Excluir)) Then
            Return ResultadoExclusaoGrauParent.OK
        End If

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoGrauParent.UsuarioNaoEncontrado

        Dim xDB = Cria_Database(minhaSESSAO)

        If xDB.TemRegistros("select pessoa_id from pessoas_dependentes where grau_parentesco_id = " & GrauParentescoID.ToString(), 0) Then
            Return ResultadoExclusaoGrauParent.RegistrosEmPessoas
        End If

        xDB.Inicia_Delete("grau_parentesco")

        xDB.Insere_Where("id", GrauParentescoID, TiposCampos.Inteiro, "=")


        If (xDB.Atualiza() = 0) Then Return ResultadoExclusaoGrauParent.RegistroNaoEncontrado
        GeraLog(minhaSESSAO, 128, "ID " & GrauParentescoID.ToString())

        Return ResultadoExclusaoGrauParent.OK

    End Function


    ''' <summary>
    ''' Preenche uma estrutura stuGrauParentesco com os dados carrgados da  base de dados.
    ''' </summary>
    ''' <param name="GrauParentescoID">Id do grau de parentesco.</param>
    ''' <param name="Dados">Dados carregados da base.</param>
    ''' <returns>True se OK e False se o grau não foi encontrado.</returns>
    Public Function LocalizarGrauParentesco(GrauParentescoID As Integer, ByRef Dados As stuGrauParentesco) As Boolean

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        Using dr = xDB.RetornaTabela("select * from grau_parentesco where id = " & GrauParentescoID.ToString(), 0)
            If dr.Rows.Count > 0 Then
                LoadData(dr.Rows(0), Dados)
                Return True
            End If
        End Using

        Return False

    End Function
    ''' <summary>
    ''' Carrega o ID de um grau de arentesco pela Descrição.
    ''' </summary>
    ''' <param name="Descricao">Descrição do grau de parentesco.</param>
    ''' <returns>Retorna o ID ou 0 se o grau não foi encontrado.</returns>
    Public Function RetornaID(Descricao As String) As Integer
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        If xDB.AntiSQLIn(Descricao) Then Return 0

        Dim RetorTEMP As Integer = 0

        Using xDT = xDB.RetornaTabela("select id from grau_parentesco where descricao = '" & Descricao & "'", 0)

            If xDT.Rows.Count > 0 Then
                RetorTEMP = xDT.Rows(0)("id")
            End If
        End Using

        Return RetorTEMP
    End Function


    ''' <summary>
    ''' Carrega a descrição de um grau de parentesco.
    ''' </summary>
    ''' <param name="xID">Id do grau de parentesco.</param>
    ''' <returns>Descrição do grau.</returns>
    Public Function RetornaDescricao(xID As Integer) As String
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim RetorTEMP As String = ""

        Using xDT = xDB.RetornaTabela("select descricao from grau_parentesco where id = " & xID.ToString(), 0)

            If xDT.Rows.Count > 0 Then
                RetorTEMP = xDT.Rows(0)("descricao").ToString
            End If
        End Using

        Return RetorTEMP

    End Function

    ''' <summary>
    ''' Carrega os dados de um grau de parentesco.
    ''' </summary>
    ''' <param name="dr">DataRow com os dados do grau.</param>
    ''' <param name="dados">Estrutura com dados do grau carrgados da base.</param>
    Private Sub LoadData(dr As DataRow, ByRef dados As stuGrauParentesco)

        dados.ID = dr("id")
        dados.Descricao = dr("descricao").ToString

    End Sub

    Private Function ChecaDados(ByRef Dados As stuGrauParentesco, xDB As IDBConnection) As ResultadoGravacaoGrauParent

        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoGrauParent.UsuarioNaoEncontrado

        If Not String.IsNullOrEmpty(Dados.Descricao) Then
            Dados.Descricao = Dados.Descricao.Trim
        End If

        If String.IsNullOrEmpty(Dados.Descricao) Then Return ResultadoGravacaoGrauParent.DescricaoVazia
        If xDB.AntiSQLIn(Dados.Descricao) Then Return ResultadoGravacaoGrauParent.DescricaoCaracsInvalidos

        Return ResultadoGravacaoGrauParent.OK

    End Function

End Class
