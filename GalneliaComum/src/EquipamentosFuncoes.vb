''' <summary>
''' Manages equipment-function records in the equipamentos_funcoes table: it inserts, updates and
''' deletes them, and looks them up by code, description or ID. Each public method that reaches the
''' database gets its own connection through Cria_Database from the session held in minhaSESSAO.
''' Inserts and updates follow one sequence: a registration-restriction check, Checa_Dados to trim
''' and validate the input, a duplicate query, the write, then a GeraLog entry. The
''' ESPECIAL_MASTERSP_RAI flag makes descricao the uniqueness key when set and codigo when not, and
''' when it is set the code is neither required nor normalized. Lookups fill a stuEQUIPFUNCAO
''' through LoadData and return False, 0 or an empty string when nothing matches.
''' </summary>
Public Class EquipamentosFuncoes
    ''' <summary>
    ''' Session used by the other methods: it supplies the current user's ID that is checked against
    ''' 0, the argument to Cria_Database and RestricoesCadastros, and the context passed to GeraLog.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Outcomes of IncluirEquipFuncao and AlterarEquipFuncao: values 1, 2, 5, 6 and 8 come from
    ''' Checa_Dados, 3 and 4 from the duplicate queries, and 7 only from AlterarEquipFuncao.
    ''' </summary>
    Public Enum ResultadoGravacaoEquipFuncao As Byte
        OK = 0
        DescricaoVazia = 1
        CodigoVazio = 2

        CodigoJaExistente = 3
        DescricaoJaExistente = 4
        DescricaoCaracsInvalidos = 5
        CodigoCaracsInvalidos = 6
        RegistroNaoEncontrado = 7
        UsuarioNaoEncontrado = 8
    End Enum

    ''' <summary>
    ''' Outcomes of ExcluirEquipFuncao; UsuarioNaoEncontrado is returned before any restriction or
    ''' database work when the session user ID is 0.
    ''' </summary>
    Public Enum ResultadoExclusaoEquipFuncao As Byte
        OK = 0
        RegistrosEmAcessos = 1
        RegistrosEmIntegracao = 2
        RegistroNaoEncontrado = 3
        UsuarioNaoEncontrado = 4
    End Enum

    ''' <summary>
    ''' Carries one row. ID is filled only by LoadData; inserts ignore it, and updates take the ID
    ''' as a separate argument.
    ''' </summary>
    Public Structure stuEQUIPFUNCAO
        Dim ID As Integer
        Dim Codigo As String
        Dim Descricao As String
    End Structure

    Public Function IncluirEquipFuncao(ByVal DadosEquipFuncao As stuEQUIPFUNCAO) As ResultadoGravacaoEquipFuncao

        Try

            Dim RestricoesCad As New RestricoesCadastros(minhaSESSAO)
            ' When VerificaRestricaoCadastro returns True, the method returns OK without
            ' validating or writing anything, so a caller cannot tell this case from a successful
            ' insert by the return value alone.
            If RestricoesCad.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.FuncoesDoEquipamento, RestricoesCadastros.TiposAcao.Incluir) Then
                Return ResultadoGravacaoEquipFuncao.OK
            End If

            Dim Tb As DBA.IDBConnection = Cria_Database(minhaSESSAO)
            ' Checa_Dados takes the structure ByRef, so the trimmed and normalized Codigo and
            ' Descricao replace this local copy and are what the later queries and the insert use;
            ' the caller's structure is unchanged because the parameter is ByVal.
            Dim Resultado As ResultadoGravacaoEquipFuncao = Checa_Dados(DadosEquipFuncao, Tb)
            If Resultado <> ResultadoGravacaoEquipFuncao.OK Then
                Return Resultado
            End If

            ' Exactly one duplicate check runs: by description when ESPECIAL_MASTERSP_RAI is set,
            ' and by code otherwise, which matches the field Checa_Dados requires in each mode.
            If ESPECIAL_MASTERSP_RAI Then
                If Tb.TemRegistros("SELECT ID FROM equipamentos_funcoes WHERE descricao = '" & DadosEquipFuncao.Descricao & "'") Then
                    Return ResultadoGravacaoEquipFuncao.DescricaoJaExistente
                End If
            End If
            If Not ESPECIAL_MASTERSP_RAI Then
                If Tb.TemRegistros("SELECT ID FROM equipamentos_funcoes WHERE codigo = '" & DadosEquipFuncao.Codigo & "'") Then
                    Return ResultadoGravacaoEquipFuncao.CodigoJaExistente
                End If
            End If

            Tb.Inicia_Insert("equipamentos_funcoes")
            Tb.Insere_Campo("codigo", DadosEquipFuncao.Codigo)
            Tb.Insere_Campo("descricao", DadosEquipFuncao.Descricao)
            Tb.Atualiza()

            ' The insert does not return the new ID, so it is read back with RetornaID using the
            ' normalized code; if that lookup finds nothing, the log records ID 0.
            modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EquipamentosFuncoesInclusao, "ID " + CStr(RetornaID(DadosEquipFuncao.Codigo)))

            Return ResultadoGravacaoEquipFuncao.OK

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function AlterarEquipFuncao(ByVal EquipFuncaoID As Integer, ByVal DadosEquipFuncao As stuEQUIPFUNCAO) As ResultadoGravacaoEquipFuncao

        Try

            Dim RestricoesCad As New RestricoesCadastros(minhaSESSAO)
            If RestricoesCad.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.FuncoesDoEquipamento, RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoEquipFuncao.OK
            End If

            Dim Tb As DBA.IDBConnection = Cria_Database(minhaSESSAO)
            Dim Resultado As ResultadoGravacaoEquipFuncao = Checa_Dados(DadosEquipFuncao, Tb)
            If Resultado <> ResultadoGravacaoEquipFuncao.OK Then
                Return Resultado
            End If

            ' The existence check runs after validation, so invalid input is reported ahead of
            ' RegistroNaoEncontrado.
            If Not Tb.TemRegistros("SELECT ID FROM equipamentos_funcoes WHERE ID = " & EquipFuncaoID) Then
                Resultado = ResultadoGravacaoEquipFuncao.RegistroNaoEncontrado
            End If

            If Resultado = ResultadoGravacaoEquipFuncao.OK Then

                If ESPECIAL_MASTERSP_RAI Then
                    ' The ID <> condition excludes the row being edited, so saving a record with
                    ' its own unchanged description or code does not count as a duplicate.
                    If Tb.TemRegistros("SELECT ID FROM equipamentos_funcoes WHERE ID <> " & EquipFuncaoID & " AND descricao = '" & DadosEquipFuncao.Descricao & "'") Then
                        Resultado = ResultadoGravacaoEquipFuncao.DescricaoJaExistente
                    End If
                End If
                If Resultado = ResultadoGravacaoEquipFuncao.OK Then
                    If Not ESPECIAL_MASTERSP_RAI Then
                        If Tb.TemRegistros("SELECT ID FROM equipamentos_funcoes WHERE ID <> " & EquipFuncaoID & " AND codigo = '" & DadosEquipFuncao.Codigo & "'") Then
                            Resultado = ResultadoGravacaoEquipFuncao.CodigoJaExistente
                        End If
                    End If
                End If
            End If

            If Resultado = ResultadoGravacaoEquipFuncao.OK Then

                Tb.Inicia_Update("equipamentos_funcoes")
                Tb.Insere_Campo("codigo", DadosEquipFuncao.Codigo)
                Tb.Insere_Campo("descricao", DadosEquipFuncao.Descricao)
                Tb.Insere_Where("id", EquipFuncaoID)
                Tb.Atualiza()

                modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EquipamentosFuncoesAlteracao, "ID " + CStr(EquipFuncaoID))

                Return ResultadoGravacaoEquipFuncao.OK

            Else
                Return Resultado
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function ExcluirEquipFuncao(ByVal EquipFuncaoID As Integer) As ResultadoExclusaoEquipFuncao

        ' This check sits outside the Try and before the restriction check; in the save methods,
        ' the user check is instead the last step of Checa_Dados.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoEquipFuncao.UsuarioNaoEncontrado

        Try

            Dim RestricoesCad As New RestricoesCadastros(minhaSESSAO)
            If RestricoesCad.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.FuncoesDoEquipamento, RestricoesCadastros.TiposAcao.Excluir) Then
                Return ResultadoExclusaoEquipFuncao.OK
            End If

            Dim Tb As DBA.IDBConnection = Cria_Database(minhaSESSAO)

            ' A function still referenced by access events or by integration settings is not
            ' deleted. The events check runs first, so a function used in both places reports
            ' RegistrosEmAcessos.
            If Tb.TemRegistros("select funcao_equipamento_id from eventos_acessos where funcao_equipamento_id = " & EquipFuncaoID, 1) Then
                Return ResultadoExclusaoEquipFuncao.RegistrosEmAcessos
            End If
            If Tb.TemRegistros("select acessos_funcao_id from integracao_config where acessos_funcao_id = " & EquipFuncaoID, 1) Then
                Return ResultadoExclusaoEquipFuncao.RegistrosEmIntegracao
            End If

            ' Linked rows in pessoas_hor_funcoes are deleted before the function row itself.
            Tb.Inicia_Delete("pessoas_hor_funcoes")
            Tb.Insere_Where("funcao_id", EquipFuncaoID)
            Tb.Atualiza()

            Tb.Inicia_Delete("equipamentos_funcoes")
            Tb.Insere_Where("id", EquipFuncaoID)
            ' Atualiza returns the affected row count. For example, ExcluirEquipFuncao(999) when
            ' no row 999 exists gets 0 here, returns RegistroNaoEncontrado and writes no log.
            Dim QtdRegistros As Integer = Tb.Atualiza

            If QtdRegistros = 0 Then
                Return ResultadoExclusaoEquipFuncao.RegistroNaoEncontrado
            End If

            modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EquipamentosFuncoesExclusao, "ID " + CStr(EquipFuncaoID))

            Return ResultadoExclusaoEquipFuncao.OK

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function LocalizarEquipFuncao(ByVal Codigo As String, ByRef DadosEquipFuncao As stuEQUIPFUNCAO) As Boolean

        Try

            Dim Tb As DBA.IDBConnection = Cria_Database(minhaSESSAO)
            ' A code rejected by AntiSQLIn is treated as not found rather than raising an error.
            If Tb.AntiSQLIn(Codigo) Then
                Return False
            End If
            Dim Dr As DataTable = Tb.RetornaTabela("SELECT * FROM equipamentos_funcoes WHERE codigo = '" & Codigo & "'")
            ' Rows.Count is converted to Boolean, so any count above zero means found, and
            ' LoadData reads only the first row.
            If Dr.Rows.Count Then
                LoadData(Dr, DadosEquipFuncao)
                Dr.Dispose()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function RetornaID(ByVal Codigo As String) As Integer

        Try

            Dim Tb As DBA.IDBConnection = Cria_Database(minhaSESSAO)
            If Tb.AntiSQLIn(Codigo) Then
                Return 0
            End If
            Dim Dr As DataTable = Tb.RetornaTabela("SELECT ID FROM equipamentos_funcoes WHERE codigo = '" & Codigo & "'")
            Dim ID As Integer = 0
            If Dr.Rows.Count Then
                ' Item(0) is the selected ID column; if several rows share the code, the first one
                ' returned is used, and 0 stays when none match.
                ID = Dr.Rows(0).Item(0)
            End If
            Dr.Dispose()
            Return ID

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function RetornaIDPelaDescricao(ByVal Descricao As String) As Integer

        Try
            Dim ID As Integer = 0

            Dim Tb As DBA.IDBConnection = Cria_Database(minhaSESSAO)
            If Tb.AntiSQLIn(Descricao) Then
                Return 0
            End If
            ' Returns 0 when the description is rejected by AntiSQLIn or matches no row.
            ' Descriptions are kept unique only when ESPECIAL_MASTERSP_RAI is set; otherwise the
            ' first matching row decides.
            Dim Dr As DataTable = Tb.RetornaTabela("SELECT id FROM equipamentos_funcoes WHERE descricao = '" + Descricao + "'")
            If Dr.Rows.Count Then
                ID = Dr.Rows(0).Item(0)

            End If
            Dr.Dispose()

            Return ID

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function RetornaDescricao(ByVal EquipFuncaoID As Integer) As String

        Try

            ' Stays empty and is returned as is when no row has this ID.
            Dim Descricao As String = ""

            Dim Tb As DBA.IDBConnection = Cria_Database(minhaSESSAO)
            Dim Dr As DataTable = Tb.RetornaTabela("SELECT Descricao FROM equipamentos_funcoes WHERE id = " & EquipFuncaoID)
            If Dr.Rows.Count Then
                Descricao = Dr.Rows(0).Item(0)
            End If
            Dr.Dispose()

            Return Descricao

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Same as the code-based overload but keyed by ID; the Integer ID is concatenated directly,
    ''' with no AntiSQLIn call.
    ''' </summary>
    Public Function LocalizarEquipFuncao(ByVal EquipFuncaoID As Integer, ByRef DadosEquipFuncao As stuEQUIPFUNCAO) As Boolean

        Try

            Dim Tb As DBA.IDBConnection = Cria_Database(minhaSESSAO)
            Dim Dr As DataTable = Tb.RetornaTabela("SELECT * FROM equipamentos_funcoes WHERE ID = " & EquipFuncaoID)
            If Dr.Rows.Count Then
                LoadData(Dr, DadosEquipFuncao)
                Dr.Dispose()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Copies the first row of xDT into Data. A NULL codigo leaves Data.Codigo with whatever value
    ''' it held on entry.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuEQUIPFUNCAO)

        With xDT

            Data.ID = .Rows(0).Item("id")
            If Not IsDBNull(.Rows(0).Item("codigo")) Then Data.Codigo = .Rows(0).Item("codigo")
            Data.Descricao = .Rows(0).Item("descricao")

        End With

    End Sub

    ''' <summary>
    ''' Normalizes the structure in place and returns the first rule that fails, in this order:
    ''' empty description, description rejected by AntiSQLIn, then (only without
    ''' ESPECIAL_MASTERSP_RAI) empty code and code rejected by AntiSQLIn, and finally a session user
    ''' ID of 0.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosEquipFuncao As stuEQUIPFUNCAO, ByRef xDB As DBA.IDBConnection) As ResultadoGravacaoEquipFuncao

        ' Trimming happens before the emptiness tests, so a description of only spaces, such as "
        ' ", becomes "" and yields DescricaoVazia.
        If Not String.IsNullOrEmpty(DadosEquipFuncao.Codigo) Then
            DadosEquipFuncao.Codigo = DadosEquipFuncao.Codigo.Trim
        End If
        If Not String.IsNullOrEmpty(DadosEquipFuncao.Descricao) Then
            DadosEquipFuncao.Descricao = DadosEquipFuncao.Descricao.Trim
        End If

        If String.IsNullOrEmpty(DadosEquipFuncao.Descricao) Then
            Return ResultadoGravacaoEquipFuncao.DescricaoVazia
        End If

        If xDB.AntiSQLIn(DadosEquipFuncao.Descricao) Then
            Return ResultadoGravacaoEquipFuncao.DescricaoCaracsInvalidos
        End If

        If Not ESPECIAL_MASTERSP_RAI Then

            If String.IsNullOrEmpty(DadosEquipFuncao.Codigo) Then
                Return ResultadoGravacaoEquipFuncao.CodigoVazio
            End If

            If xDB.AntiSQLIn(DadosEquipFuncao.Codigo) Then
                Return ResultadoGravacaoEquipFuncao.CodigoCaracsInvalidos
            End If

            ' The code goes through TiraZerosEsquerda with a trailing space appended, and the
            ' result is trimmed. If nothing is left, the code becomes "0", so in this mode it is
            ' never saved as an empty string.
            DadosEquipFuncao.Codigo = DadosEquipFuncao.Codigo & " "
            DadosEquipFuncao.Codigo = TiraZerosEsquerda(DadosEquipFuncao.Codigo).Trim

            If DadosEquipFuncao.Codigo = "" Then
                DadosEquipFuncao.Codigo = "0"
            End If

        End If

        ' The user check comes last, so any validation error takes precedence over
        ' UsuarioNaoEncontrado.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoEquipFuncao.UsuarioNaoEncontrado

        Return ResultadoGravacaoEquipFuncao.OK

    End Function

End Class
