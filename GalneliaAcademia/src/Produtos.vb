''' <summary>
''' Manages product records in the produtos table: it validates, creates, updates, deletes and loads
''' products, and adjusts their available stock. Each public operation opens its own connection
''' through Cria_Database. Writes build statements with the Inicia_/Insere_ helpers and commit with
''' Atualiza. IncluirProduto and AlterarProduto both run ChecaDados first and then check that the
''' code and description are not already used. Reads go through LocalizarProduto, which maps a row
''' into stuPRODUTO with LoadData. AlteraQuantidadeNoEstoque reuses LocalizarProduto to read the
''' current stock before writing the new total.
''' </summary>
Public Class Produtos
    Private minhaSESSAO As Comum.Sessao

    Public Sub New(ByVal DLLSessao As Comum.Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    Public Function IncluirProduto(ByVal Dados As stuPRODUTO) As ResultadoGravacaoProduto
        Dim xResult As ResultadoGravacaoProduto
        Dim xDB As DBA.IDBConnection

        ' When the restriction check returns True, the method returns OK at once, without
        ' validating or writing anything.
        If (New Comum.RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(Me.minhaSESSAO.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.ConsumoProdutos, Comum.RestricoesCadastros.TiposAcao.Incluir)) Then
            Return ResultadoGravacaoProduto.OK
        End If

        xDB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        ' ChecaDados takes Dados ByRef, so the trimmed code and description it produces are the
        ' values used by the duplicate queries and the insert below; a non-OK result leaves
        ' xResult holding OK as the starting value.
        xResult = ChecaDados(Dados, xDB)
        If xResult <> ResultadoGravacaoProduto.OK Then Return xResult

        ' The code is checked before the description, so a product that repeats both reports
        ' CodigoJaExiste.
        If xDB.TemRegistros("select id from produtos where codigo = '" & Dados.Codigo & "'", 0) Then
            xResult = ResultadoGravacaoProduto.CodigoJaExiste
        ElseIf xDB.TemRegistros("select id from produtos where descricao = '" & Dados.Descricao & "'", 0) Then
            xResult = ResultadoGravacaoProduto.DescricaoJaExiste
        End If

        If xResult = ResultadoGravacaoProduto.OK Then
            xDB.Inicia_Insert("produtos")
            xDB.Insere_Campo("codigo", Dados.Codigo, DBA.TiposCampos.Texto)
            xDB.Insere_Campo("descricao", Dados.Descricao, DBA.TiposCampos.Texto)
            xDB.Insere_Campo("tipo_produto_id", Dados.TipoProdutoID, DBA.TiposCampos.Inteiro)
            xDB.Insere_Campo("valor_venda", Dados.Valor, DBA.TiposCampos.Cifrao)
            ' Only the insert writes qt_disponivel from EstoqueAtual; afterwards stock changes go
            ' through AlteraQuantidadeNoEstoque.
            xDB.Insere_Campo("qt_disponivel", Dados.EstoqueAtual, DBA.TiposCampos.Cifrao)
            xDB.Insere_Campo("qt_minimo", Dados.EstoqueMinimo, DBA.TiposCampos.Cifrao)
            xDB.Insere_Campo("bloquear_acesso", Dados.BloquearAcesso, DBA.TiposCampos.Logico)
            xDB.Insere_Campo("bloquear_tolerancia", Dados.BloquearTolerancia, DBA.TiposCampos.Inteiro)
            xDB.Insere_Campo("criacao_usu_id", Me.minhaSESSAO.DadosUsuario.ID, DBA.TiposCampos.Inteiro)
            xDB.Insere_Campo("criacao_data", Now, DBA.TiposCampos.DataHora)

            If xDB.Atualiza > 0 Then
                ' The log needs the new row's ID, which is looked up again by its code; this
                ' depends on the duplicate check above keeping codes unique.
                Comum.modPUBLICO.GeraLog(minhaSESSAO, Comum.TiposLog.ProdutosInclusao, "ID " & Me.RetornaID(Dados.Codigo).ToString)
                xResult = ResultadoGravacaoProduto.OK
            Else
                xResult = ResultadoGravacaoProduto.RegistroNaoEncontrado
            End If
        End If

        Return xResult
    End Function

    Public Function AlterarProduto(ByVal xID As Integer, ByVal Dados As stuPRODUTO) As ResultadoGravacaoProduto
        Dim xResult As ResultadoGravacaoProduto
        Dim xDB As DBA.IDBConnection

        If (New Comum.RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(Me.minhaSESSAO.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.ConsumoProdutos, Comum.RestricoesCadastros.TiposAcao.Alterar)) Then
            Return ResultadoGravacaoProduto.OK
        End If

        xDB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        xResult = ChecaDados(Dados, xDB)
        If xResult <> ResultadoGravacaoProduto.OK Then Return xResult


        ' Excluding the row's own id lets a product be saved with its current code or description
        ' unchanged while still blocking values owned by other rows.
        If xDB.TemRegistros("select id from produtos where codigo = '" & Dados.Codigo & "' and id <> " & xID.ToString, 0) Then
            xResult = ResultadoGravacaoProduto.CodigoJaExiste
        ElseIf xDB.TemRegistros("select id from produtos where descricao = '" & Dados.Descricao & "' and id <> " & xID.ToString, 0) Then
            xResult = ResultadoGravacaoProduto.DescricaoJaExiste
        End If

        If xResult = ResultadoGravacaoProduto.OK Then
            xDB.Inicia_Update("produtos")
            xDB.Insere_Campo("codigo", Dados.Codigo, DBA.TiposCampos.Texto)
            xDB.Insere_Campo("descricao", Dados.Descricao, DBA.TiposCampos.Texto)
            xDB.Insere_Campo("tipo_produto_id", Dados.TipoProdutoID, DBA.TiposCampos.Inteiro)
            xDB.Insere_Campo("valor_venda", Dados.Valor, DBA.TiposCampos.Cifrao)
            ' qt_disponivel is not in this update, so editing a product never overwrites its stock
            ' quantity.
            xDB.Insere_Campo("qt_minimo", Dados.EstoqueMinimo, DBA.TiposCampos.Cifrao)
            xDB.Insere_Campo("bloquear_acesso", Dados.BloquearAcesso, DBA.TiposCampos.Logico)
            xDB.Insere_Campo("bloquear_tolerancia", Dados.BloquearTolerancia, DBA.TiposCampos.Inteiro)
            xDB.Insere_Campo("alteracao_usu_id", Me.minhaSESSAO.DadosUsuario.ID, DBA.TiposCampos.Inteiro)
            xDB.Insere_Campo("alteracao_data", Now, DBA.TiposCampos.DataHora)
            xDB.Insere_Where("id", xID, DBA.TiposCampos.Inteiro, "=")

            ' If no row has this id, Atualiza affects zero rows and the result is
            ' RegistroNaoEncontrado.
            If xDB.Atualiza > 0 Then
                Comum.modPUBLICO.GeraLog(minhaSESSAO, Comum.TiposLog.ProdutosAlteracao, "ID " & xID.ToString)
                xResult = ResultadoGravacaoProduto.OK
            Else
                xResult = ResultadoGravacaoProduto.RegistroNaoEncontrado
            End If
        End If

        Return xResult
    End Function

    Public Function ExcluirProduto(ByVal xID As Integer) As ResultadoExclusaoProduto
        Dim xDB As DBA.IDBConnection

        If (New Comum.RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(Me.minhaSESSAO.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.ConsumoProdutos, Comum.RestricoesCadastros.TiposAcao.Excluir)) Then
            Return ResultadoExclusaoProduto.OK
        End If

        xDB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        If Me.minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoProduto.UsuarioNaoEncontrado

        ' Any row in produtos_estoque that refers to this product blocks deletion, whatever its
        ' quantity.
        If xDB.TemRegistros("select id from produtos_estoque where produto_id = " & xID.ToString, 0) Then
            Return ResultadoExclusaoProduto.RegistrosEmConsumoEstoque
        End If

        xDB.Inicia_Delete("produtos")
        xDB.Insere_Where("id", xID, DBA.TiposCampos.Inteiro, "=")

        If xDB.Atualiza > 0 Then
            Comum.modPUBLICO.GeraLog(minhaSESSAO, Comum.TiposLog.ProdutosExclusao, "ID " & xID.ToString)
            Return ResultadoExclusaoProduto.OK
        Else
            Return ResultadoExclusaoProduto.RegistroNaoEncontrado
        End If
    End Function

    ''' <summary>
    ''' Fills Dados only when a row exists; on False the caller's structure keeps whatever it held
    ''' before.
    ''' </summary>
    Public Function LocalizarProduto(ByVal xID As Integer, ByRef Dados As stuPRODUTO) As Boolean
        Dim xDB As DBA.IDBConnection

        xDB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        Using xTemp As DataTable = xDB.RetornaTabela("select * from produtos where id = " & xID.ToString, 0)
            If xTemp.Rows.Count = 0 Then Return False

            LoadData(xTemp.Rows(0), Dados)
            Return True
        End Using
    End Function

    Public Function RetornaID(ByVal Codigo As String) As Integer
        Dim xDB As DBA.IDBConnection

        xDB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

        ' A code rejected by AntiSQLIn returns 0, the same value as a code that is not found, so
        ' callers cannot tell the two cases apart.
        If xDB.AntiSQLIn(Codigo) Then
            Return 0
        End If

        Using xTemp As DataTable = xDB.RetornaTabela("select id from produtos where codigo = '" & Codigo & "'", 0)
            If xTemp.Rows.Count > 0 Then
                ' The id column value is returned through an implicit conversion to Integer.
                Return xTemp.Rows(0).Item("id")
            Else
                Return 0
            End If
        End Using
    End Function

#Region "Estoque De Produtos"

    ''' <summary>
    ''' Quantidade is a signed change added to the stored stock, not the new total. For example,
    ''' with 5 in stock, -3 writes 2, while -7 gives -2 and returns EstoqueMenorQueZero without
    ''' writing.
    ''' </summary>
    Public Function AlteraQuantidadeNoEstoque(ByVal ProdutoID As Integer, ByVal Quantidade As Double) As ResultadoAlteracaoQtdEstoque
        Dim xProduto As stuPRODUTO
        Dim xDB As DBA.IDBConnection

        xProduto = Nothing

        If LocalizarProduto(ProdutoID, xProduto) = True Then
            Quantidade = xProduto.EstoqueAtual + Quantidade
            If Quantidade < 0 Then
                Return ResultadoAlteracaoQtdEstoque.EstoqueMenorQueZero
            Else
                xDB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

                xDB.Inicia_Update("produtos")
                xDB.Insere_Campo("qt_disponivel", Quantidade, DBA.TiposCampos.Cifrao)
                xDB.Insere_Where("id", ProdutoID, DBA.TiposCampos.Inteiro, "=")
                ' The number of affected rows is not checked, so Ok is returned once the update
                ' has run.
                xDB.Atualiza()

                Return ResultadoAlteracaoQtdEstoque.Ok
            End If
        Else
            Return ResultadoAlteracaoQtdEstoque.RegistroNaoEncontrado
        End If
    End Function


#End Region
    ''' <summary>
    ''' Only bloquear_tolerancia and the four control fields are tested for DBNull; the other
    ''' columns are assigned directly and must hold values.
    ''' </summary>
    Private Sub LoadData(ByVal dr As DataRow, ByRef Data As stuPRODUTO)
        Data.ID = dr.Item("id")
        Data.Codigo = dr.Item("codigo").ToString
        Data.Descricao = dr.Item("descricao").ToString
        Data.Valor = dr.Item("valor_venda")
        Data.EstoqueAtual = dr.Item("qt_disponivel")
        Data.EstoqueMinimo = dr.Item("qt_minimo")
        Data.TipoProdutoID = dr.Item("tipo_produto_id")
        Data.BloquearAcesso = dr.Item("bloquear_acesso")
        If dr.Item("bloquear_tolerancia") IsNot DBNull.Value Then
            Data.BloquearTolerancia = dr.Item("bloquear_tolerancia")
        Else
            ' A null tolerance is stored as 0 so the Byte field always receives a value.
            Data.BloquearTolerancia = 0
        End If


        ' When a control column is null, the matching ControleReg field keeps whatever Data
        ' already held.
        If dr.Item("criacao_usu_id") IsNot DBNull.Value Then Data.ControleReg.CriacaoIDUsuario = dr.Item("criacao_usu_id")
        If dr.Item("criacao_data") IsNot DBNull.Value Then Data.ControleReg.CriacaoData = dr.Item("criacao_data")

        If dr.Item("alteracao_usu_id") IsNot DBNull.Value Then Data.ControleReg.AlteracaoIDUsuario = dr.Item("alteracao_usu_id")
        If dr.Item("alteracao_data") IsNot DBNull.Value Then Data.ControleReg.AlteracaoData = dr.Item("alteracao_data")

    End Sub

    ''' <summary>
    ''' Trimming comes before the empty checks, so a code of only spaces, such as "   ", becomes
    ''' empty and returns CodigoVazio. The checks run in a fixed order, and only the first failure
    ''' is reported.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuPRODUTO, ByVal xDB As DBA.IDBConnection) As ResultadoGravacaoProduto
        If Not String.IsNullOrEmpty(Dados.Codigo) Then Dados.Codigo = Dados.Codigo.Trim
        If Not String.IsNullOrEmpty(Dados.Descricao) Then Dados.Descricao = Dados.Descricao.Trim

        If String.IsNullOrEmpty(Dados.Codigo) Then Return ResultadoGravacaoProduto.CodigoVazio
        If xDB.AntiSQLIn(Dados.Codigo) Then Return ResultadoGravacaoProduto.CodigoCaracteresInvalidos
        If String.IsNullOrEmpty(Dados.Descricao) Then Return ResultadoGravacaoProduto.DescricaoVazia
        If xDB.AntiSQLIn(Dados.Descricao) Then Return ResultadoGravacaoProduto.DescricaoCaracteresInvalidos

        ' Only a positive TipoProdutoID is required here; whether that type exists in the database
        ' is not queried. EstoqueAtual is not validated.
        If Dados.TipoProdutoID <= 0 Then Return ResultadoGravacaoProduto.TipoProdutoNaoExiste
        If Dados.Valor < 0 Then Return ResultadoGravacaoProduto.ValorMenorZero
        If Dados.EstoqueMinimo < 0 Then Return ResultadoGravacaoProduto.EstoqueMinimoMenorZero

        ' A session user ID of 0 is rejected, so the creation or alteration user written with the
        ' record is never 0.
        If Me.minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoProduto.UsuarioNaoEncontrado

        Return ResultadoGravacaoProduto.OK
    End Function

    Public Enum ResultadoExclusaoProduto
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        RegistrosEmConsumoEstoque
    End Enum

    ''' <summary>
    ''' OK is the first member and therefore has the value 0. Callers compare against it to detect
    ''' success.
    ''' </summary>
    Public Enum ResultadoGravacaoProduto
        OK
        CodigoCaracteresInvalidos
        CodigoJaExiste
        CodigoVazio
        DescricaoCaracteresInvalidos
        DescricaoJaExiste
        DescricaoVazia
        ValorMenorZero
        EstoqueMinimoMenorZero
        TipoProdutoNaoExiste
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Being a structure, it is copied on assignment, which is why LocalizarProduto, LoadData and
    ''' ChecaDados take it ByRef to hand their changes back.
    ''' </summary>
    Public Structure stuPRODUTO
        Public ID As Integer
        Public Codigo As String
        Public Descricao As String
        Public TipoProdutoID As Integer
        Public Valor As Double
        Public EstoqueAtual As Double
        Public EstoqueMinimo As Double
        Public ControleReg As Comum.ControleDeRegistro
        Public BloquearAcesso As Boolean
        Public BloquearTolerancia As Byte
    End Structure

#Region "Estoque De Produtos"

    Public Enum ResultadoAlteracaoQtdEstoque
        Ok
        EstoqueMenorQueZero
        RegistroNaoEncontrado
    End Enum

#End Region

End Class
