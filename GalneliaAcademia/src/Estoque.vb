' Records and looks up stock movements for products in the produtos_estoque table, using the
' session given to the constructor for every database connection, the current user ID and log
' entries. IncluirEstoque validates a movement with Checa_Dados, then has Produtos change the
' product's stock quantity through AlteraQuantidadeNoEstoque, and only after that writes the
' movement row and a log entry. The two LocalizarMovimentacao overloads either read one movement
' back by its ID into a stuESTOQUE through LoadData, or test whether a movement with the same
' values is already stored.
Imports Galnelia.DBA
Imports Galnelia.Comum
Imports System.Text
Public Class Estoque
    Dim _sessao As Sessao

    ''' <summary>
    ''' Results of an insert. The checks stop at the first failure, so only one code is returned
    ''' even when several fields are bad.
    ''' </summary>
    Enum ResultadoGravacaoEstoque As Byte
        OK = 0
        HoraVazia = 1
        HoraCaracsInvalidos = 2
        ObsCaracsInvalidos = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
        FaltaProdutoEmEstoque = 6
        ProdutoIDVazio = 7
    End Enum

    ''' <summary>
    ''' Stored as a byte in tipo_origem and read back with CByte, so values must stay within 0 to
    ''' 255.
    ''' </summary>
    Enum TiposDeOrigemEstoque As Byte
        LancamentoManual = 0
        Deposito = 1
        Saque = 2
        Venda = 3
    End Enum

    Structure stuESTOQUE
        Dim ID As Integer
        Dim Data As Date
        Dim Hora As String
        Dim Quantidade As Double
        Dim ValorUnitario As Double
        Dim OBS As String
        'Campos não presentes na tabela
        Dim ProdutoID As Integer
        Dim PessoaID As Integer
        Dim TipoOrigem As TiposDeOrigemEstoque
        Dim ControleReg As ControleDeRegistro
    End Structure

    Public Sub New(ByRef SessaoAtual As Sessao)
        _sessao = SessaoAtual
    End Sub

    ''' <summary>
    ''' Adds one movement. The product quantity is changed before the row is written. A failed
    ''' validation or quantity change returns its code before any insert starts. Exceptions are
    ''' rethrown to the caller.
    ''' </summary>
    Public Function IncluirEstoque(ByVal Dados As stuESTOQUE) As ResultadoGravacaoEstoque
        Try
            Dim xConn As IDBConnection = Cria_Database(_sessao)
            Dim UltimoIDReg As Int32
            Dim retorno = Checa_Dados(Dados, xConn)
            If retorno = ResultadoGravacaoEstoque.OK Then
                If Dados.ProdutoID > 0 Then
                    retorno = AlteraQuantidadeNoEstoque(Dados.ProdutoID, Dados.Quantidade)
                End If
            End If
            If retorno <> ResultadoGravacaoEstoque.OK Then
                Return retorno
            End If
            ' Starts the insert that the following Insere_Campo calls fill in and Atualiza runs,
            ' so it must come first.
            xConn.Inicia_Insert("produtos_estoque") 'Importante
            xConn.Insere_Campo("data", Dados.Data, TiposCampos.Data)
            xConn.Insere_Campo("hora", Dados.Hora, TiposCampos.Texto)
            xConn.Insere_Campo("valor_unitario", Dados.ValorUnitario, TiposCampos.Cifrao)
            xConn.Insere_Campo("quantidade", Dados.Quantidade, TiposCampos.Cifrao)
            xConn.Insere_Campo("obs", Dados.OBS, TiposCampos.Texto)
            If Dados.ProdutoID > 0 Then
                xConn.Insere_Campo("produto_id", Dados.ProdutoID, TiposCampos.Inteiro)
            Else
                ' When ProdutoID is zero or negative, the quantity change is skipped and this code
                ' is returned after the insert has started but before Atualiza runs.
                Return ResultadoGravacaoEstoque.ProdutoIDVazio
            End If
            ' A PessoaID of zero or less is stored as null rather than as 0.
            If Dados.PessoaID <= 0 Then
                xConn.Insere_Campo("pessoa_id", DBNull.Value, TiposCampos.Inteiro)
            Else
                xConn.Insere_Campo("pessoa_id", Dados.PessoaID, TiposCampos.Inteiro)
            End If
            xConn.Insere_Campo("tipo_origem", CByte(Dados.TipoOrigem), TiposCampos.Inteiro)

            'Criação de Registro
            xConn.Insere_Campo("criacao_usu_id", _sessao.DadosUsuario.ID, TiposCampos.Inteiro)
            xConn.Insere_Campo("criacao_data", Now, TiposCampos.Data)

            ' Atualiza returns the number of affected rows, and zero rows is reported as
            ' RegistroNaoEncontrado. RetornaUltimoID then gives the new row's ID for the log text.
            If xConn.Atualiza() > 0 Then
                UltimoIDReg = xConn.RetornaUltimoID("produtos_estoque", "")
                GeraLog(_sessao, 181, "ID " & UltimoIDReg)  'Lancamento movimentação manual de estoque
                Return ResultadoGravacaoEstoque.OK
            Else
                Return ResultadoGravacaoEstoque.RegistroNaoEncontrado
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Maps the result of Produtos.AlteraQuantidadeNoEstoque. A stock that would fall below zero
    ''' becomes FaltaProdutoEmEstoque, a missing product becomes RegistroNaoEncontrado, and every
    ''' other result counts as OK.
    ''' </summary>
    Private Function AlteraQuantidadeNoEstoque(ByVal ProdutoID As Integer, ByVal Quantidade As Double) As ResultadoGravacaoEstoque
        Dim xProdutos As New Produtos(_sessao)
        Dim retorno = xProdutos.AlteraQuantidadeNoEstoque(ProdutoID, Quantidade)
        If retorno = Produtos.ResultadoAlteracaoQtdEstoque.EstoqueMenorQueZero Then
            Return ResultadoGravacaoEstoque.FaltaProdutoEmEstoque
        ElseIf retorno = Produtos.ResultadoAlteracaoQtdEstoque.RegistroNaoEncontrado Then
            Return ResultadoGravacaoEstoque.RegistroNaoEncontrado
        End If
        Return ResultadoGravacaoEstoque.OK
    End Function

    ''' <summary>
    ''' Copies the first row of xDT into Data, so the caller must pass a table with at least one
    ''' row. The id, data and hora columns are converted without a null check. A null in any other
    ''' column read here leaves that field as it was in the caller's structure.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuESTOQUE)
        With xDT
            Data.ID = CInt(.Rows(0)("id"))
            Data.Data = CDate(.Rows(0)("data"))
            Data.Hora = CStr(.Rows(0)("hora"))
            If Not IsDBNull(.Rows(0)("quantidade")) Then Data.Quantidade = CDbl(.Rows(0)("quantidade"))
            If Not IsDBNull(.Rows(0)("obs")) Then Data.OBS = CStr(.Rows(0)("obs"))
            If Not IsDBNull(.Rows(0)("produto_id")) Then Data.ProdutoID = CInt(.Rows(0)("produto_id"))
            If Not IsDBNull(.Rows(0)("tipo_origem")) Then Data.TipoOrigem = CType(CByte(.Rows(0)("tipo_origem")), TiposDeOrigemEstoque)
            'Controle de Registro
            If Not IsDBNull(.Rows(0)("criacao_usu_id")) Then Data.ControleReg.CriacaoIDUsuario = CInt(.Rows(0)("criacao_usu_id"))
            If Not IsDBNull(.Rows(0)("criacao_data")) Then Data.ControleReg.CriacaoData = CDate(.Rows(0)("criacao_data"))
            If Not IsDBNull(.Rows(0)("alteracao_usu_id")) Then Data.ControleReg.AlteracaoIDUsuario = CInt(.Rows(0)("alteracao_usu_id"))
            If Not IsDBNull(.Rows(0)("alteracao_data")) Then Data.ControleReg.AlteracaoData = CDate(.Rows(0)("alteracao_data"))
        End With
    End Sub

    ''' <summary>
    ''' Checks run in this order and the first failure wins: Hora empty or only spaces, rejected
    ''' characters in Hora, then rejected characters in OBS, then a session user ID of 0.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosConta As stuESTOQUE, ByRef xDB As IDBConnection) As ResultadoGravacaoEstoque
        If String.IsNullOrEmpty(DadosConta.Hora) OrElse DadosConta.Hora.Trim.Equals("") Then Return ResultadoGravacaoEstoque.HoraVazia
        ' AntiSQLIn returning True means the text was rejected.
        If xDB.AntiSQLIn(DadosConta.Hora) Then Return ResultadoGravacaoEstoque.HoraCaracsInvalidos
        If xDB.AntiSQLIn(DadosConta.OBS) Then Return ResultadoGravacaoEstoque.ObsCaracsInvalidos
        If _sessao.DadosUsuario.ID = 0 Then Return ResultadoGravacaoEstoque.UsuarioNaoEncontrado
        Return ResultadoGravacaoEstoque.OK
    End Function

    ''' <summary>
    ''' Fills DadosEstoque from the row whose ID is RegistroID and returns True. When no row
    ''' matches, it returns False and leaves DadosEstoque untouched.
    ''' </summary>
    Public Function LocalizarMovimentacao(ByVal RegistroID As Integer, ByRef DadosEstoque As stuESTOQUE) As Boolean
        Try
            Dim xConn As IDBConnection = Cria_Database(_sessao)
            Dim xDT As DataTable = xConn.RetornaTabela("SELECT * FROM produtos_estoque WHERE ID = " & RegistroID, 0)
            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosEstoque)
                xDT.Dispose()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns True when a stored movement has the same date, time, quantity, unit value, origin
    ''' type and product, and also the same person when PessoaID is above zero. OBS is not compared.
    ''' </summary>
    Public Function LocalizarMovimentacao(ByVal DadosEstoque As stuESTOQUE) As Boolean
        Try
            Dim xConn As IDBConnection = Cria_Database(_sessao)
            Dim xSQL As New StringBuilder
            xSQL.Append("SELECT id FROM produtos_estoque WHERE data = ")
            xSQL.Append(xConn.DataSQL(DadosEstoque.Data))
            xSQL.Append(" and hora = '")
            ' Single quotes in Hora are doubled so the literal stays closed, e.g. 10'30 becomes
            ' '10''30'.
            xSQL.Append(Replace(DadosEstoque.Hora, "'", "''"))
            xSQL.Append("' and quantidade = ")
            ' The numbers go through ToString before ValorSQL formats them for the query.
            xSQL.Append(xConn.ValorSQL(DadosEstoque.Quantidade.ToString))
            xSQL.Append(" and valor_unitario = ")
            xSQL.Append(xConn.ValorSQL(DadosEstoque.ValorUnitario.ToString))
            xSQL.Append(" and tipo_origem = ")
            xSQL.Append(CInt(DadosEstoque.TipoOrigem))
            xSQL.Append(" and produto_id = ")
            xSQL.Append(DadosEstoque.ProdutoID)
            If DadosEstoque.PessoaID > 0 Then
                xSQL.Append(" and pessoa_id = ")
                xSQL.Append(DadosEstoque.PessoaID)
            End If

            Dim xDT As DataTable = xConn.RetornaTabela(xSQL.ToString, 0)
            If xDT.Rows.Count <> 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
