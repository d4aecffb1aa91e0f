' Manages vehicle records in the veiculos table and their links to people in pessoas_veiculos,
' opening a fresh connection from the stored session for each call. Include, change and delete
' first ask RestricoesCadastros whether the current user is blocked for that action. They then
' validate with Checa_Dados and check the database for duplicates or dependent links before
' writing. After a successful write they record a GeraLog entry. Lookups fill a stuVEICULO through
' LoadData, and the two RetornaLigacoes functions list the link rows in the opposite direction.
Imports Galnelia.DBA
Imports System.Text

Public Class Veiculos

    ''' <summary>
    ''' Checa_Dados and the include/change functions report their outcome as a value of this enum;
    ''' database exceptions are rethrown to the caller.
    ''' </summary>
    Enum ResultadoGravacaoVeiculo As Byte
        OK
        PlacaVazia
        PlacaJaExistente
        PlacaCaracsInvalidos
        MarcaCaracsInvalidos
        ModeloCaracsInvalidos
        CorCaracsInvalidos
        ObsCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' ExcluirVeiculo reports its outcome as one of these values, including a refusal while people
    ''' are still linked to the vehicle.
    ''' </summary>
    Enum ResultadoExclusaoVeiculo As Byte
        OK
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

#Region "Variaveis Locais"

    Private minhaSESSAO As Sessao

#End Region

#Region "Construtor"

    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub
#End Region

    Structure stuVEICULO
        Dim ID As Integer
        Dim Placa As String
        Dim Marca As String
        Dim Modelo As String
        Dim Cor As String
        Dim Obs As String
        Dim ControleReg As ControleDeRegistro
    End Structure


    ''' <summary>
    ''' When VerificaRestricaoCadastro returns True, the function exits before any database work,
    ''' without reaching a Return.
    ''' </summary>
    Public Function IncluirVeiculo(ByVal DadosVeiculo As stuVEICULO) As ResultadoGravacaoVeiculo

        Try

            Dim oRestricoes As New RestricoesCadastros(minhaSESSAO)
            With minhaSESSAO.DadosUsuario
                If oRestricoes.VerificaRestricaoCadastro(.ID, RestricoesCadastros.TiposTelasCadastro.Veiculos, RestricoesCadastros.TiposAcao.Incluir) Then
                    Exit Function
                End If
            End With

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RetornoCheckDados As ResultadoGravacaoVeiculo

            ' Checa_Dados takes the structure ByRef and trims Placa in this local copy, so the
            ' duplicate check and the insert both use the trimmed plate.
            RetornoCheckDados = Checa_Dados(DadosVeiculo, xDB)

            If RetornoCheckDados <> ResultadoGravacaoVeiculo.OK Then Return RetornoCheckDados

            xDB.PreparaSelectComando("SELECT ID FROM veiculos WHERE placa = @pplaca")
            xDB.Insere_Parametro("@pplaca", DadosVeiculo.Placa, TiposCampos.Texto)
            ' The duplicate test compares the plate exactly as stored; RetornaID below compares in
            ' upper case.
            If xDB.RetornaSelectComando.Rows.Count > 0 Then
                RetornoCheckDados = ResultadoGravacaoVeiculo.PlacaJaExistente
            Else
                xDB.Inicia_Insert("veiculos")
                xDB.Insere_Campo("placa", DadosVeiculo.Placa, TiposCampos.Texto)
                xDB.Insere_Campo("marca", DadosVeiculo.Marca, TiposCampos.Texto)
                xDB.Insere_Campo("modelo", DadosVeiculo.Modelo, TiposCampos.Texto)
                xDB.Insere_Campo("cor", DadosVeiculo.Cor, TiposCampos.Texto)
                xDB.Insere_Campo("obs", DadosVeiculo.Obs, TiposCampos.Texto)
                xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("criacao_data", Now, TiposCampos.Data)
                xDB.Atualiza()
                RetornoCheckDados = ResultadoGravacaoVeiculo.OK
                ' The new row's ID is not returned by the insert, so it is read back by plate
                ' through RetornaID for the log text.
                GeraLog(minhaSESSAO, TiposLog.VeiculosInclusao, "ID " & RetornaID(DadosVeiculo.Placa))
            End If

            Return RetornoCheckDados

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function AlterarVeiculo(ByVal VeiculoID As Integer, ByVal DadosVeiculo As stuVEICULO) As ResultadoGravacaoVeiculo
        Try

            Dim oRestricoes As New RestricoesCadastros(minhaSESSAO)
            With minhaSESSAO.DadosUsuario
                If oRestricoes.VerificaRestricaoCadastro(.ID, RestricoesCadastros.TiposTelasCadastro.Veiculos, RestricoesCadastros.TiposAcao.Alterar) Then
                    Exit Function
                End If
            End With


            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim RetornoCheckDados As ResultadoGravacaoVeiculo

            RetornoCheckDados = Checa_Dados(DadosVeiculo, xDB)

            If RetornoCheckDados <> ResultadoGravacaoVeiculo.OK Then Return RetornoCheckDados

            ' The existence check comes before the duplicate check, so an unknown ID reports
            ' RegistroNaoEncontrado even if its plate clashes.
            If Not xDB.TemRegistros("SELECT ID FROM veiculos WHERE ID = " & VeiculoID) Then
                RetornoCheckDados = ResultadoGravacaoVeiculo.RegistroNaoEncontrado
            End If

            If RetornoCheckDados = ResultadoGravacaoVeiculo.OK Then
                ' The vehicle's own row is excluded, so saving vehicle 5 with its unchanged plate
                ' finds no other row and stays OK.
                xDB.PreparaSelectComando("SELECT ID FROM veiculos WHERE ID <> " & VeiculoID & " AND placa = @pplaca")
                xDB.Insere_Parametro("@pplaca", DadosVeiculo.Placa, TiposCampos.Texto)
                If xDB.RetornaSelectComando.Rows.Count > 0 Then
                    RetornoCheckDados = ResultadoGravacaoVeiculo.PlacaJaExistente
                End If
            End If

            If RetornoCheckDados = ResultadoGravacaoVeiculo.OK Then
                xDB.Inicia_Update("veiculos")
                xDB.Insere_Campo("placa", DadosVeiculo.Placa, TiposCampos.Texto)
                xDB.Insere_Campo("marca", DadosVeiculo.Marca, TiposCampos.Texto)
                xDB.Insere_Campo("modelo", DadosVeiculo.Modelo, TiposCampos.Texto)
                xDB.Insere_Campo("cor", DadosVeiculo.Cor, TiposCampos.Texto)
                xDB.Insere_Campo("obs", DadosVeiculo.Obs, TiposCampos.Texto)
                ' Only the alteracao_* audit columns are written here; the criacao_* values set at
                ' insert stay as they were.
                xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)
                xDB.Insere_Where("id", VeiculoID, TiposCampos.Inteiro)
                xDB.Atualiza()

                GeraLog(minhaSESSAO, TiposLog.VeiculosAlteracao, "ID " & VeiculoID)
                RetornoCheckDados = ResultadoGravacaoVeiculo.OK
            End If

            Return RetornoCheckDados

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function ExcluirVeiculo(ByVal VeiculoID As Integer) As ResultadoExclusaoVeiculo
        Try
            Dim RowsAffectd As Integer

            Dim oRestricoes As New RestricoesCadastros(minhaSESSAO)
            With minhaSESSAO.DadosUsuario
                If oRestricoes.VerificaRestricaoCadastro(.ID, RestricoesCadastros.TiposTelasCadastro.Veiculos, RestricoesCadastros.TiposAcao.Excluir) Then
                    Exit Function
                End If
            End With


            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            With minhaSESSAO.DadosUsuario
                ' A session with user ID 0 is rejected before the link check.
                If .ID = 0 Then Return ResultadoExclusaoVeiculo.UsuarioNaoEncontrado
                ' A vehicle still linked to any person in pessoas_veiculos is never deleted;
                ' ApagaVeiculosPessoas(VeiculoID) removes those links.
                If xDB.TemRegistros("select veiculo_id from pessoas_veiculos where veiculo_id = " & VeiculoID) Then Return ResultadoExclusaoVeiculo.RegistrosEmPessoas
            End With

            xDB.Inicia_Delete("veiculos")
            xDB.Insere_Where("id", VeiculoID, TiposCampos.Inteiro)
            RowsAffectd = xDB.Atualiza()
            ' Atualiza's affected-row count separates a missing ID from a real deletion.
            If RowsAffectd = 0 Then Return ResultadoExclusaoVeiculo.RegistroNaoEncontrado

            GeraLog(minhaSESSAO, TiposLog.VeiculosExclusao, "ID " & VeiculoID)
            Return ResultadoExclusaoVeiculo.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function LocalizarVeiculo(ByVal Placa As String, ByRef DadosVeiculo As stuVEICULO) As Boolean
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            ' When AntiSQLIn flags the plate, the lookup returns False without querying, the same
            ' result as a plate not found.
            If xDB.AntiSQLIn(Placa) Then Return False

            xDB.PreparaSelectComando("SELECT * FROM veiculos WHERE Placa = @pplaca")
            xDB.Insere_Parametro("@pplaca", Placa, TiposCampos.Texto)
            Dim dt As DataTable = xDB.RetornaSelectComando

            ' Rows.Count is an Integer used as a condition, so any nonzero count is True and
            ' LoadData reads the first row.
            If dt.Rows.Count Then
                LoadData(dt, DadosVeiculo)
                dt.Dispose()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Returns 0 when no plate matches. Returns Nothing when AntiSQLIn flags the input, which
    ''' becomes 0 for an Integer.
    ''' </summary>
    Public Function RetornaID(ByVal Placa As String) As Integer
        Try
            Dim ID As Integer = 0
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            If xDB.AntiSQLIn(Placa) Then Return Nothing

            ' Both sides are upper-cased, so "abc1234" finds a row stored as "ABC1234".
            xDB.PreparaSelectComando("SELECT ID FROM veiculos WHERE ucase(Placa) = @pplaca")
            xDB.Insere_Parametro("@pplaca", Placa.ToUpper, TiposCampos.Texto)

            With xDB.RetornaSelectComando
                If .Rows.Count Then ID = .Rows(0)(0)
                .Dispose()
                Return ID
            End With
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the plate of the given vehicle, or an empty string when the ID matches no row.
    ''' </summary>
    Public Function RetornaDescricao(ByVal VeiculoID As Integer) As String
        Try
            Dim Descricao As String = ""
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            With xDB.RetornaTabela("SELECT Placa FROM veiculos WHERE id = " & VeiculoID)
                If .Rows.Count Then Descricao = .Rows(0)(0)
                .Dispose()
            End With

            Return Descricao
        Catch ex As Exception
            Throw
        End Try
    End Function


    Public Function LocalizarVeiculo(ByVal VeiculoID As Integer, ByRef DadosVeiculo As stuVEICULO) As Boolean
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim dt As DataTable = xDB.RetornaTabela("SELECT * FROM veiculos WHERE ID = " & VeiculoID)

            If dt.Rows.Count Then
                LoadData(dt, DadosVeiculo)
                dt.Dispose()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function


    Public Function IncluiVeiculosPessoas(ByVal VeiculoID As Integer, ByVal PessoaID As Integer) As Boolean
        Dim RowsAffectd As Integer
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        xDB.Inicia_Insert("pessoas_veiculos")
        xDB.Insere_Campo("pessoa_id", PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("veiculo_id", VeiculoID, TiposCampos.Inteiro)
        RowsAffectd = xDB.Atualiza()

        If RowsAffectd = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Removes only the link between this one person and vehicle; the single-argument overload
    ''' removes every link of the vehicle.
    ''' </summary>
    Public Function ApagaVeiculosPessoas(ByVal VeiculoID As Integer, ByVal PessoaID As Integer) As Boolean
        Dim RowsAffectd As Integer
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        xDB.Inicia_Delete("pessoas_veiculos")
        xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Where("veiculo_id", VeiculoID, TiposCampos.Inteiro)
        RowsAffectd = xDB.Atualiza()

        If RowsAffectd = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function ApagaVeiculosPessoas(ByVal VeiculoID As Integer) As Boolean
        Dim RowsAffectd As Integer
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        xDB.Inicia_Delete("pessoas_veiculos")
        xDB.Insere_Where("veiculo_id", VeiculoID, TiposCampos.Inteiro)
        RowsAffectd = xDB.Atualiza()

        If RowsAffectd = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a parenthesised, comma-separated list of the linked person IDs. Rows 3, 7 and 12 give
    ''' "(3, 7, 12)"; no rows give an empty string. The separator is skipped after the last row.
    ''' </summary>
    Public Function RetornaLigacoesPessoas(ByVal VeiculoID As Integer) As String
        Dim X As Integer
        Dim mReturn As New StringBuilder
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        With xDB.RetornaTabela("SELECT pessoa_id FROM pessoas_veiculos  WHERE veiculo_id = " & VeiculoID)
            If .Rows.Count Then
                mReturn.Append("(")
                For X = 0 To .Rows.Count - 1
                    mReturn.Append(CStr(.Rows(X)(0)))
                    If X <> .Rows.Count - 1 Then mReturn.Append(", ")
                Next
                mReturn.Append(")")
            End If
        End With

        Return mReturn.ToString
    End Function


    ''' <summary>
    ''' Mirrors RetornaLigacoesPessoas in the other direction: it lists a person's vehicle IDs, for
    ''' example "(4)" for a single link, or an empty string when there are none.
    ''' </summary>
    Public Function RetornaLigacoesVeiculos(ByVal PessoaID As Integer) As String
        Dim X As Integer
        Dim mReturn As New StringBuilder
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        With xDB.RetornaTabela("SELECT veiculo_id FROM pessoas_veiculos  WHERE pessoa_id = " & PessoaID)
            If .Rows.Count Then
                mReturn.Append("(")
                For X = 0 To .Rows.Count - 1
                    mReturn.Append(CStr(.Rows(X)(0)))
                    If X <> .Rows.Count - 1 Then mReturn.Append(", ")
                Next
                mReturn.Append(")")
            End If
        End With

        Return mReturn.ToString
    End Function

    ''' <summary>
    ''' Reads only the first row of the table. id and Placa are assigned directly, and the nullable
    ''' columns are skipped on DBNull, so those fields keep whatever the caller's structure already
    ''' held.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuVEICULO)
        With xDT
            Data.ID = .Rows(0)("id")
            Data.Placa = .Rows(0)("Placa")

            If Not IsDBNull(.Rows(0)("marca")) Then Data.Marca = .Rows(0)("marca")
            If Not IsDBNull(.Rows(0)("modelo")) Then Data.Modelo = .Rows(0)("modelo")
            If Not IsDBNull(.Rows(0)("cor")) Then Data.Cor = .Rows(0)("cor")
            If Not IsDBNull(.Rows(0)("obs")) Then Data.Obs = .Rows(0)("obs")

            If Not IsDBNull(.Rows(0)("criacao_usu_id")) Then Data.ControleReg.CriacaoIDUsuario = .Rows(0)("criacao_usu_id")
            If Not IsDBNull(.Rows(0)("criacao_data")) Then Data.ControleReg.CriacaoData = .Rows(0)("criacao_data")
            If Not IsDBNull(.Rows(0)("alteracao_usu_id")) Then Data.ControleReg.AlteracaoIDUsuario = .Rows(0)("alteracao_usu_id")
            If Not IsDBNull(.Rows(0)("alteracao_data")) Then Data.ControleReg.AlteracaoData = .Rows(0)("alteracao_data")
        End With
    End Sub

    ''' <summary>
    ''' Trims Placa in the caller's structure before validating. A plate of only spaces therefore
    ''' becomes empty and returns PlacaVazia. The checks stop at the first failure in this order:
    ''' plate, model, make, colour, notes, then a session user ID of 0.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosVeiculo As stuVEICULO, ByRef xDB As IDBConnection) As ResultadoGravacaoVeiculo

        If Not String.IsNullOrEmpty(DadosVeiculo.Placa) Then
            DadosVeiculo.Placa = DadosVeiculo.Placa.Trim
        End If

        If String.IsNullOrEmpty(DadosVeiculo.Placa) Then
            Return ResultadoGravacaoVeiculo.PlacaVazia
        ElseIf xDB.AntiSQLIn(DadosVeiculo.Placa) Then
            Return ResultadoGravacaoVeiculo.PlacaCaracsInvalidos
        ElseIf xDB.AntiSQLIn(DadosVeiculo.Modelo) Then
            Return ResultadoGravacaoVeiculo.ModeloCaracsInvalidos
        ElseIf xDB.AntiSQLIn(DadosVeiculo.Marca) Then
            Return ResultadoGravacaoVeiculo.MarcaCaracsInvalidos
        ElseIf xDB.AntiSQLIn(DadosVeiculo.Cor) Then
            Return ResultadoGravacaoVeiculo.CorCaracsInvalidos
        ElseIf xDB.AntiSQLIn(DadosVeiculo.Obs) Then
            Return ResultadoGravacaoVeiculo.ObsCaracsInvalidos
        ElseIf minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoVeiculo.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoVeiculo.OK
    End Function

End Class
