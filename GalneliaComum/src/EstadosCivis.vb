' Maintains the estado_civil table of marital-status descriptions: it adds, renames and deletes
' rows, and looks them up by description or by ID. Each write first asks RestricoesCadastros
' whether the session user is barred from the action. It then opens a connection through
' modPUBLICO.Cria_Database, validates with Checa_Dados, queries for conflicts, builds the
' statement with the Inicia_ and Insere_ calls followed by Atualiza, and logs through GeraLog. The
' session given to the constructor is the only shared state and supplies the user ID that writes
' and deletes check. Lookups fill a caller-supplied stuESTADOCIVIL through LoadData.
Imports System.ServiceModel
Imports Galnelia.DBA

Public Class EstadosCivis
    ''' <summary>
    ''' Outcome of IncluirEstadoCivil and AlterarEstadoCivil. Checa_Dados produces DescricaoVazia,
    ''' DescricaoCaracsInvalidos and UsuarioNaoEncontrado, while DescricaoJaExistente and
    ''' RegistroNaoEncontrado come from the database queries.
    ''' </summary>
    Public Enum ResultadoGravacaoEstCivil As Byte
        OK
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Outcome of ExcluirEstadoCivil; RegistrosEmPessoas means that at least one row in pessoas
    ''' still points at the status through estado_civil_id.
    ''' </summary>
    Public Enum ResultadoExclusaoEstCivil As Byte
        OK
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' In-memory image of one estado_civil row; LoadData fills both fields from the id and
    ''' descricao columns.
    ''' </summary>
    Public Structure stuESTADOCIVIL
        Dim ID As Int32
        Dim Descricao As String
    End Structure

    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function IncluirEstadoCivil(ByVal DadosEstCivil As stuESTADOCIVIL) As ResultadoGravacaoEstCivil

        Try
            Dim oRestricoes As New RestricoesCadastros(minhaSESSAO)

            ' When the restriction check reports the user as barred, the function leaves at once,
            ' before any connection is opened or anything is written.
            If oRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, _
                    RestricoesCadastros.TiposTelasCadastro.EstadosCivis, _
                    RestricoesCadastros.TiposAcao.Incluir) Then Exit Function

            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' Checa_Dados takes the struct ByRef, so from here on Descricao is the trimmed text of
            ' at most 50 characters, and both the duplicate query and the insert use it; for
            ' example, '  Casado  ' is checked and stored as 'Casado'.
            Dim ResultadoGrav As ResultadoGravacaoEstCivil = Checa_Dados(DadosEstCivil, xDB)

            If ResultadoGrav <> ResultadoGravacaoEstCivil.OK Then
                Return ResultadoGrav
            End If

            ' The duplicate test is an exact match of the cleaned description against every
            ' existing row.
            If xDB.TemRegistros("SELECT ID FROM estado_civil WHERE descricao = '" _
                    & DadosEstCivil.Descricao & "'", 0) Then
                ResultadoGrav = ResultadoGravacaoEstCivil.DescricaoJaExistente
                Return ResultadoGrav
            End If

            ' Monta instrucao insert
            xDB.Inicia_Insert("estado_civil")
            xDB.Insere_Campo("descricao", DadosEstCivil.Descricao, TiposCampos.Texto)

            ' Escreve registro no banco de dados
            xDB.Atualiza()

            ResultadoGrav = ResultadoGravacaoEstCivil.OK

            ' The insert does not hand back the new ID, so RetornaID looks it up again by the
            ' stored description; it gives 0 if no row matches.
            modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EstadosCivisInclusao, _
                "ID " & CStr(RetornaID(DadosEstCivil.Descricao)))

            Return ResultadoGrav
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    Public Function AlterarEstadoCivil(ByVal EstCivilID As Integer, _
            ByVal DadosEstCivil As stuESTADOCIVIL) As ResultadoGravacaoEstCivil

        Try
            Dim oRestricoes As New RestricoesCadastros(minhaSESSAO)

            If oRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, _
                    RestricoesCadastros.TiposTelasCadastro.EstadosCivis, _
                    RestricoesCadastros.TiposAcao.Alterar) Then Exit Function

            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            Dim ResultadoGrav As ResultadoGravacaoEstCivil = Checa_Dados(DadosEstCivil, xDB)
            If ResultadoGrav <> ResultadoGravacaoEstCivil.OK Then
                Return ResultadoGrav
            End If

            ' Checa se o registro ja existe
            If Not xDB.TemRegistros("SELECT ID FROM estado_civil WHERE ID = " & EstCivilID, 0) Then
                ' A missing row is recorded rather than returned at once; the later OK checks then
                ' skip the remaining steps, and the result falls through to the final Return.
                ResultadoGrav = ResultadoGravacaoEstCivil.RegistroNaoEncontrado
            End If

            If ResultadoGrav = ResultadoGravacaoEstCivil.OK Then
                ' Leaving out the row's own ID lets a record be saved with its current description
                ' unchanged, while a name held by any other row is still rejected.
                If xDB.TemRegistros("SELECT ID FROM estado_civil WHERE ID <> " & EstCivilID & _
                     " AND descricao = '" & DadosEstCivil.Descricao & "'", 0) Then
                    ResultadoGrav = ResultadoGravacaoEstCivil.DescricaoJaExistente
                End If
            End If

            If ResultadoGrav = ResultadoGravacaoEstCivil.OK Then
                ' Monta instrucao update
                xDB.Inicia_Update("estado_civil")
                xDB.Insere_Campo("descricao", DadosEstCivil.Descricao, TiposCampos.Texto)

                ' Limits the update to the single row with this ID.
                xDB.Insere_Where("id", EstCivilID, TiposCampos.Inteiro, "=")

                ' Escreve registro no banco de dados
                xDB.Atualiza()

                modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EstadosCivisAlteracao, "ID " & CStr(EstCivilID))

                ResultadoGrav = ResultadoGravacaoEstCivil.OK
            End If


            Return ResultadoGrav
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    Public Function ExcluirEstadoCivil(ByVal EstCivilID As Integer) As ResultadoExclusaoEstCivil

        Try
            Dim oRestricoes As New RestricoesCadastros(minhaSESSAO)

            If oRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, _
                    RestricoesCadastros.TiposTelasCadastro.EstadosCivis, _
                    RestricoesCadastros.TiposAcao.Excluir) Then Exit Function

            Dim qtdeRegs As Integer
            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' The delete path has no Checa_Dados step, so it checks the session user directly
            ' here.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoEstCivil.UsuarioNaoEncontrado
            End If

            ' Checa se esta vinculado com pessoas
            If xDB.TemRegistros("select id from pessoas where estado_civil_id = " & EstCivilID, 0) Then
                ' Any row in pessoas that references this status blocks the delete, so no person
                ' is left pointing at a removed status.
                Return ResultadoExclusaoEstCivil.RegistrosEmPessoas
            End If

            ' Monta instrucao delete
            xDB.Inicia_Delete("estado_civil")
            xDB.Insere_Where("id", EstCivilID, TiposCampos.Inteiro, "=")

            ' Apaga
            qtdeRegs = xDB.Atualiza

            ' Atualiza returns the number of affected rows; zero means no estado_civil row had
            ' this ID, which is found out only after the delete has run.
            If qtdeRegs = 0 Then
                Return ResultadoExclusaoEstCivil.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, TiposLog.EstadosCivisExclusao, "ID " & CStr(EstCivilID))

            Return ResultadoExclusaoEstCivil.OK
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Lookup by exact description. It returns True and fills DadosEstCivil from the first matching
    ''' row, or returns False with the struct untouched when nothing matches.
    ''' </summary>
    Public Function LocalizarEstadoCivil(ByVal Descricao As String, ByRef DadosEstCivil As stuESTADOCIVIL) As Boolean
        Dim xDT As DataTable
        Dim xDB As IDBConnection

        Try
            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            ' Text that AntiSQLIn flags is treated as not found and never reaches the query.
            If xDB.AntiSQLIn(Descricao) Then Return (False)

            xDT = xDB.RetornaTabela("SELECT * FROM estado_civil WHERE descricao = '" & _
                                    Descricao & "'", 0)

            ' Rows.Count converts to Boolean here, so any nonzero count counts as found.
            If xDT.Rows.Count Then
                ' Preenche estrutura de retorno do registro
                LoadData(xDT, DadosEstCivil)

                xDT.Dispose()

                Return (True)
            Else
                Return (False)
            End If
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns the ID of the first row whose description matches exactly. It returns 0 when
    ''' AntiSQLIn flags the text or no row matches, so 0 always means no such row.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer
        Dim xDT As DataTable
        Dim xDB As IDBConnection
        Dim xID As Integer

        Try
            ' Inicialmente, ID = 0
            xID = 0

            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            If xDB.AntiSQLIn(Descricao) Then Return 0

            xDT = xDB.RetornaTabela("SELECT ID FROM estado_civil WHERE descricao = '" & _
                                    Descricao & "'", 0)

            If xDT.Rows.Count Then
                xID = CInt(xDT.Rows(0).Item(0))
            End If

            xDT.Dispose()

            Return (xID)
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string when no row has this ID.
    ''' </summary>
    Public Function RetornaDescricao(ByVal EstCivilID As Integer) As String
        Dim xDB As IDBConnection

        Try
            Dim xDescricao As String = ""

            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            Dim xDT As DataTable = _
                xDB.RetornaTabela("SELECT Descricao FROM estado_civil WHERE id = " & EstCivilID, 0)

            If xDT.Rows.Count Then
                xDescricao = CStr(xDT.Rows(0).Item(0))
            End If

            xDT.Dispose()

            Return (xDescricao)
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Overload by ID with the same True/False contract as the description lookup; because the key
    ''' is an integer, it has no AntiSQLIn check.
    ''' </summary>
    Public Function LocalizarEstadoCivil(ByVal EstCivilID As Integer, ByRef DadosEstCivil As stuESTADOCIVIL) As Boolean
        Dim xDB As IDBConnection

        Try
            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            Dim xDT As DataTable = _
                xDB.RetornaTabela("SELECT * FROM estado_civil WHERE ID = " & EstCivilID, 0)

            If xDT.Rows.Count Then
                ' Preenche estrutura de retorno do registro
                LoadData(xDT, DadosEstCivil)

                xDT.Dispose()

                Return (True)

            Else
                Return (False)
            End If
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Reads only row 0, so the caller must have checked that the table is not empty; CInt and CStr
    ''' need both columns to hold non-null values.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuESTADOCIVIL)

        With xDT
            Data.ID = CInt(.Rows(0).Item("id"))
            Data.Descricao = CStr(.Rows(0).Item("descricao"))
        End With
    End Sub

    ''' <summary>
    ''' Cleans and validates the description in place through ByRef, so callers see the cleaned
    ''' value. The order of the tests decides which error is reported: a description made only of
    ''' spaces trims to empty and gives DescricaoVazia before the user is checked.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosEstCivil As stuESTADOCIVIL, ByRef xDB As IDBConnection) As ResultadoGravacaoEstCivil

        If Not String.IsNullOrEmpty(DadosEstCivil.Descricao) Then
            DadosEstCivil.Descricao = DadosEstCivil.Descricao.Trim
        End If

        ' Verifica campos vazios
        If String.IsNullOrEmpty(DadosEstCivil.Descricao) Then
            Return (ResultadoGravacaoEstCivil.DescricaoVazia)
        ElseIf xDB.AntiSQLIn(DadosEstCivil.Descricao) Then
            Return (ResultadoGravacaoEstCivil.DescricaoCaracsInvalidos)
        Else
            ' Overlong text is cut rather than rejected; a 60-character description keeps only its
            ' first 50 characters.
            If DadosEstCivil.Descricao.Length > 50 Then
                DadosEstCivil.Descricao = DadosEstCivil.Descricao.Substring(0, 50)
            End If
        End If

        ' Reached only after the description has passed; a session user ID of 0 fails the write.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return (ResultadoGravacaoEstCivil.UsuarioNaoEncontrado)
        End If

        Return (ResultadoGravacaoEstCivil.OK)
    End Function
End Class
