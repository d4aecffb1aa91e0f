''' <summary>
''' Manages the rows of the Layout_Acesso_Pessoal table and builds a sample string from them. Each
''' row is keyed by an integer ordem and holds a campo code and an optional text valor. Every method
''' opens its own connection through modPUBLICO.Cria_Database using the session given to the
''' constructor, and that session also supplies the user ID that is checked before any write or
''' delete. Insert and update first run Checa_Dados, then test whether the ordem exists, write
''' through the connection's Inicia_*, Insere_Campo and Atualiza sequence, and record the change
''' with GeraLog. NovaOrdem proposes the next key for IncluirLayout, and LocalizarLayout fills a
''' stuLAYOUT through LoadData.
''' </summary>
Public Class LayoutAcessoPessoal
    ''' <summary>
    ''' Session shared by every method: it creates the connections, provides the current user's ID,
    ''' resolves configured field names and is passed to GeraLog.
    ''' </summary>
    Dim minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Inserts a new row and returns OK, or else the first failing check: ValorCaracsInvalidos or
    ''' UsuarioNaoEncontrado from Checa_Dados, then OrdemJaExistente if the key is already taken.
    ''' Exceptions from the connection are rethrown unchanged.
    ''' </summary>
    Public Function IncluirLayout(ByVal DadosLayout As LayoutAcessoPessoal.stuLAYOUT) As LayoutAcessoPessoal.ResultadoGravacaoLayout
        Try
            Dim retorno As LayoutAcessoPessoal.ResultadoGravacaoLayout
            Dim xDB As Galnelia.DBA.IDBConnection
            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            retorno = Me.Checa_Dados(DadosLayout, xDB)
            If retorno <> LayoutAcessoPessoal.ResultadoGravacaoLayout.OK Then
                Return retorno
            End If

            ' Checks that the key is unique before inserting, because update, delete and lookup
            ' all select a row by its ordem alone.
            xDB.PreparaSelectComando("SELECT ordem FROM Layout_Acesso_Pessoal WHERE ordem = @ordem", 0)
            xDB.Insere_Parametro("@ordem", DadosLayout.Ordem, 1)
            If xDB.RetornaSelectComando().Rows.Count <> 0 Then
                Return LayoutAcessoPessoal.ResultadoGravacaoLayout.OrdemJaExistente
            End If

            xDB.Inicia_Insert("Layout_Acesso_Pessoal")
            xDB.Insere_Campo("Ordem", DadosLayout.Ordem, 1)
            xDB.Insere_Campo("Campo", DadosLayout.Campo, 1)
            xDB.Insere_Campo("valor", DadosLayout.Valor, 0)
            xDB.Atualiza()

            retorno = LayoutAcessoPessoal.ResultadoGravacaoLayout.OK

            ' Log code 77 marks an insert; update uses 78 and both delete methods use 79.
            GeraLog(minhaSESSAO, 77, "Ordem: " & DadosLayout.Ordem)

            Return retorno
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Updates campo and valor of the row whose key is the Ordem argument. The Ordem inside
    ''' DadosLayout is not used, so the key itself cannot be changed here.
    ''' </summary>
    Public Function AlterarLayout(ByVal Ordem As Integer, ByVal DadosLayout As LayoutAcessoPessoal.stuLAYOUT) As LayoutAcessoPessoal.ResultadoGravacaoLayout
        Try
            Dim retorno As LayoutAcessoPessoal.ResultadoGravacaoLayout
            Dim xDB As Galnelia.DBA.IDBConnection
            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            retorno = Me.Checa_Dados(DadosLayout, xDB)
            If retorno <> LayoutAcessoPessoal.ResultadoGravacaoLayout.OK Then
                Return retorno
            End If

            ' When no row matches, retorno stops being OK, so the update block below is skipped
            ' and RegistroNaoEncontrado is returned.
            If xDB.TemRegistros("SELECT ordem FROM Layout_Acesso_Pessoal WHERE ordem = " & Ordem, 0) = False Then
                retorno = LayoutAcessoPessoal.ResultadoGravacaoLayout.RegistroNaoEncontrado
            End If

            If retorno = LayoutAcessoPessoal.ResultadoGravacaoLayout.OK Then
                xDB.Inicia_Update("Layout_Acesso_Pessoal")
                xDB.Insere_Campo("Campo", DadosLayout.Campo, 1)
                xDB.Insere_Campo("valor", DadosLayout.Valor, 0)
                xDB.Insere_Where("Ordem", Ordem, 1, "=")
                xDB.Atualiza()

                GeraLog(minhaSESSAO, 78, "Ordem " & Ordem)

                retorno = LayoutAcessoPessoal.ResultadoGravacaoLayout.OK
            End If

            Return retorno
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns False without deleting anything when the session user ID is 0; otherwise deletes the
    ''' row with the given ordem and returns True.
    ''' </summary>
    Public Function ExcluirLayout(ByVal Ordem As Integer) As Boolean
        Try
            Dim xDB As Galnelia.DBA.IDBConnection
            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return False
            End If

            xDB.Inicia_Delete("Layout_Acesso_Pessoal")
            xDB.Insere_Where("Ordem", Ordem, 1, "=")
            Dim regAfetados As Integer = xDB.Atualiza()

            GeraLog(minhaSESSAO, 79, "Ordem " & Ordem)

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function ExcluirTodosLayouts() As Boolean
        Try
            Dim xDB As Galnelia.DBA.IDBConnection
            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return False
            End If

            xDB.Inicia_Delete("Layout_Acesso_Pessoal")
            Dim regAfetados As Integer = xDB.Atualiza()

            GeraLog(minhaSESSAO, 79, "Todos")

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns True after filling DadosLayout from the matching row; when no row exists it returns
    ''' False and leaves DadosLayout untouched.
    ''' </summary>
    Public Function LocalizarLayout(ByVal Ordem As Integer, ByRef DadosLayout As LayoutAcessoPessoal.stuLAYOUT) As Boolean
        Try
            Dim xDB As Galnelia.DBA.IDBConnection
            Dim xDT As DataTable

            xDB = modPUBLICO.Cria_Database(minhaSESSAO)
            xDT = xDB.RetornaTabela("SELECT * FROM Layout_Acesso_Pessoal WHERE ordem = " & Ordem, 0)

            If xDT.Rows.Count <> 0 Then
                LoadData(xDT, DadosLayout)
                LocalizarLayout = True
                xDT.Dispose()
            Else
                LocalizarLayout = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns one more than the highest ordem, so rows with keys 1, 2 and 5 give 6. An empty table
    ''' gives 0, so the first row gets ordem 0.
    ''' </summary>
    Public Function NovaOrdem() As Integer
        Try
            Dim result As Integer = 0

            Dim xDB As Galnelia.DBA.IDBConnection
            Dim xDT As DataTable

            xDB = modPUBLICO.Cria_Database(minhaSESSAO)
            ' The descending sort places the maximum ordem in row 0.
            xDT = xDB.RetornaTabela("SELECT ordem FROM Layout_Acesso_Pessoal order by ordem desc", 1)

            If xDT.Rows.Count <> 0 Then
                result = CInt(xDT.Rows(0)("ordem")) + 1
                xDT.Dispose()
            End If

            Return result
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Labels offered for the campo field, 14 entries in all. Two of them are looked up by
    ''' configuration key through RetornaNomeCampo, so their text can vary per session.
    ''' </summary>
    Public Function CamposLayout() As String()
        Return New String(13) { _
                        "Cabeçalho" _
                       , "Rodapé" _
                       , "Contador" _
                       , "Texto Fixo" _
                       , "Espaços" _
                       , minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") _
                       , minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório") _
                       , "Nome" _
                       , "RG" _
                       , "Data" _
                       , "Hora" _
                       , "Descrição Equipamento" _
                       , "Descricao" _
                       , "Código Equipamento" _
                    }
    End Function

    ''' <summary>
    ''' Builds a sample line by walking all rows in ordem order and appending, for each campo code,
    ''' either valor itself or a letter repeated a number of times taken from valor. Rows with a
    ''' null valor, and codes outside 2 to 13, add nothing.
    ''' </summary>
    Public Function ExemploLayout() As String
        Dim resultado As New System.Text.StringBuilder
        Dim valor As String

        Dim xDB As Galnelia.DBA.IDBConnection
        Dim xDT As DataTable
        Dim numRegistro As Integer
        Dim index As Integer

        xDB = modPUBLICO.Cria_Database(minhaSESSAO)
        xDT = xDB.RetornaTabela("Select campo, valor from Layout_Acesso_Pessoal order by ordem", 0)

        For index = 0 To xDT.Rows.Count - 1
            If IsDBNull(xDT.Rows(index)("valor")) = False Then
                valor = xDT.Rows(index)("valor")

                Select Case CInt(xDT.Rows(index)("campo"))
                    Case 2 'Cabeçalho
                        ' Adds one 'c' per character of valor, so 'ABC' gives 'ccc'.
                        resultado.Append("c"c, valor.Length)

                    Case 3 ' Rodapé
                        resultado.Append(valor)

                    Case 4 ' Contador
                        ' TryParse sets numRegistro to 0 when parsing fails, so a non-numeric
                        ' valor appends nothing.
                        Integer.TryParse(valor, numRegistro)
                        resultado.Append(" "c, numRegistro)

                    Case 5 ' Texto Fixo
                        ' With commas, the code counts the positive integer items from the third
                        ' one onward: '1,2,5,0,x' counts only '5' and gives a single 'i'.
                        If valor.Contains(",") Then
                            Dim resultadoSplit() As String
                            Dim resultadoTexto As Integer = 0
                            resultadoSplit = valor.Split(","c)
                            resultadoTexto = 0

                            For indice As Integer = 2 To resultadoSplit.Length - 1 ' o 1º e o 2ª sempre serão o enter ou quebra de linha
                                Dim result As Integer
                                If Integer.TryParse(resultadoSplit(indice), result) AndAlso CInt(resultadoSplit(indice)) > 0 Then
                                    resultadoTexto += 1
                                End If
                            Next
                            resultado.Append("i"c, resultadoTexto)
                        Else
                            ' Without commas, a positive number gives that many letters and
                            ' anything else gives one letter per character: '3' gives 'iii', while
                            ' 'ab' or '-1' gives 'ii'.
                            If IsNumeric(valor) AndAlso CInt(valor) > 0 Then
                                resultado.Append("i"c, CInt(valor))
                            Else
                                resultado.Append("i"c, valor.Length)
                            End If
                        End If

                    Case 6 ' Espaços
                        ' Uses the same counting rule as Texto Fixo but with the letter 'f':
                        ' '1,4,2,3' counts '2' and '3' and gives 'ff'.
                        If valor.Contains(",") Then
                            Dim resultadoSplit() As String
                            Dim resultadoEspacos As Integer = 0
                            resultadoSplit = valor.Split(","c)
                            Dim qtdeEspcs As Integer
                            If Integer.TryParse(resultadoSplit(1), qtdeEspcs) Then
                                resultadoEspacos = CInt(resultadoSplit(1))
                            End If
                            resultadoEspacos = 0
                            For Indice As Integer = 2 To resultadoSplit.Length - 1 ' o 1º e o 2ª sempre serão o enter ou quebra de linha e a repetição de espcs
                                Dim result As Integer
                                If Integer.TryParse(resultadoSplit(Indice), result) AndAlso CInt(resultadoSplit(Indice)) > 0 Then
                                    resultadoEspacos += 1
                                End If
                            Next
                            resultado.Append("f"c, resultadoEspacos)
                        Else
                            If IsNumeric(valor) AndAlso CInt(valor) > 0 Then
                                resultado.Append("f"c, CInt(valor))
                            Else
                                resultado.Append("f"c, valor.Length)
                            End If
                        End If

                    Case 7 ' Nº Identificador
                        ' The identifier and folha codes repeat 'n' or 'r' as many times as the
                        ' numeric valor, so '6' gives six letters.
                        Integer.TryParse(valor, numRegistro)
                        resultado.Append("n"c, numRegistro)

                    Case 8 ' Nº Folha
                        Integer.TryParse(valor, numRegistro)
                        resultado.Append("r"c, numRegistro)

                    Case 9 ' Nome
                        ' Name and RG copy valor as it is.
                        resultado.Append(valor)

                    Case 10 ' RG
                        resultado.Append(valor)

                    Case 11 ' data
                        ' Date and hour repeat 'e' or 'd' as many times as the numeric valor,
                        ' following the same parse rule as Contador.
                        Integer.TryParse(valor, numRegistro)
                        resultado.Append("e"c, numRegistro)

                    Case 12 ' Hora
                        Integer.TryParse(valor, numRegistro)
                        resultado.Append("d"c, numRegistro)

                    Case 13 ' Descrição Equipamento
                        Integer.TryParse(valor, numRegistro)
                        resultado.Append("e"c, numRegistro)

                End Select
            End If
        Next

        xDT.Dispose()

        Return resultado.ToString
    End Function

    ''' <summary>
    ''' Copies only the first row of xDT into Data. A null valor becomes Nothing, while ordem and
    ''' campo are converted implicitly, so a null in either column raises a cast exception.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As LayoutAcessoPessoal.stuLAYOUT)
        With xDT
            Data.Ordem = .Rows(0)("ordem")
            Data.Campo = .Rows(0)("campo")
            Data.Valor = If(IsDBNull(.Rows(0)("valor")), Nothing, CStr(.Rows(0)("valor")))
        End With
    End Sub

    ''' <summary>
    ''' Validation shared by insert and update. A True result from the connection's AntiSQLIn on
    ''' valor maps to ValorCaracsInvalidos, and a session user ID of 0 maps to UsuarioNaoEncontrado;
    ''' the first failure found is returned.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosLayout As LayoutAcessoPessoal.stuLAYOUT, ByRef xDB As DBA.IDBConnection) As LayoutAcessoPessoal.ResultadoGravacaoLayout
        If xDB.AntiSQLIn(DadosLayout.Valor) Then
            Return LayoutAcessoPessoal.ResultadoGravacaoLayout.ValorCaracsInvalidos
        End If

        With minhaSESSAO.DadosUsuario
            If .ID = 0 Then
                Return LayoutAcessoPessoal.ResultadoGravacaoLayout.UsuarioNaoEncontrado
            End If
        End With

        Return LayoutAcessoPessoal.ResultadoGravacaoLayout.OK
    End Function

    ''' <summary>
    ''' Byte-sized result codes for insert and update; only OK means the row was written.
    ''' </summary>
    Public Enum ResultadoGravacaoLayout As Byte
        OK = 0
        ValorCaracsInvalidos = 1
        OrdemJaExistente = 2
        RegistroNaoEncontrado = 3
        UsuarioNaoEncontrado = 4
    End Enum

    ''' <summary>
    ''' One layout row: Ordem is the key, Campo is the numeric code that ExemploLayout switches on,
    ''' and Valor is free text that may be Nothing.
    ''' </summary>
    Public Structure stuLAYOUT
        Public Ordem As Integer
        Public Campo As Integer
        Public Valor As String
    End Structure
End Class
