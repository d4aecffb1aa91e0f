''' <summary>
''' Inserts, updates, deletes and reads rows of the cheques table through a connection that
''' Cria_Database builds from the session given to the constructor, which every method reuses. Each
''' write goes through Checa_Dados first, and only an OK result lets IncluirCheque or AlterarCheque
''' list the columns with Insere_Campo and run the statement with Atualiza. A cheque is found either
''' by its id or by the combination of n_cheque, banco_id, agencia and n_conta_corrente, which is
''' the key that the duplicate check and RetornaID match on. After a successful write or delete, a
''' log entry is written with a code chosen by the session's TipoSistema, and no entry is written
''' for other system types. Exceptions are rethrown unchanged to the caller.
''' </summary>
Public Class Cheques

    ''' <summary>
    ''' Session given to the constructor; it supplies the connection, the current user checked
    ''' before writes and deletes, and the system type that picks the log code.
    ''' </summary>
    Dim minhaSESSAO As Sessao

    ''' <summary>
    ''' Holds one cheque row. id stays 0 for a cheque not yet saved, and Checa_Dados uses that to
    ''' decide whether to leave the cheque's own row out of the duplicate search.
    ''' </summary>
    Structure stuCHEQUE
        Dim id As Integer
        Dim n_cheque As String 'string nula
        Dim titular As String 'string nula
        Dim banco_id As Integer 'integer nulo
        Dim agencia As String 'string nula
        Dim n_conta_corrente As String 'string nula
        Dim valor As Double  'float  nulo
        Dim praca As String 'string
        ''' <summary>
        ''' A value of Nothing (the default Date) means no date: IncluirCheque then leaves the
        ''' column out and RetornaLabel omits the date part.
        ''' </summary>
        Dim bom_para As Date 'Date
        Dim motivo_devolucao As String 'Str
    End Structure

    ''' <summary>
    ''' Checa_Dados tests in a fixed order and reports only the first problem it finds;
    ''' RegistroNaoEncontrado comes only from AlterarCheque.
    ''' </summary>
    Enum ResultadoGravacaoCheque As Byte
        OK = 0
        ChequeJaExistente = 1
        RegistroNaoEncontrado = 2
        NChequeVazio = 3
        TitularVazio = 4
        BancoIDVazio = 5
        AgenciaVazio = 6
        NContaCorrenteVazio = 7
        ValorMenorOuIgualAZero = 8
        NChequeCaracsInvalidos = 9
        TitularCaracsInvalidos = 10
        AgenciaCaracsInvalidos = 11
        NContaCorrenteCaracsInvalidos = 12
        UsuarioNaoEncontrado = 13
        PracaCaracsInvalidos = 14
    End Enum

    Enum ResultadoExclusaoCheque As Byte
        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2
    End Enum

    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Validates, then inserts. praca, bom_para and motivo_devolucao are written only when set, so
    ''' the new row gets whatever the database gives to columns left out. The id written to the log
    ''' comes from a RetornaID lookup on the four key fields after the insert.
    ''' </summary>
    Function IncluirCheque(ByVal DadosCheque As stuCHEQUE) As ResultadoGravacaoCheque

        Try
            Dim banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
            ' Validation runs before any statement is started, so an invalid cheque leaves the
            ' table untouched; with id left at 0 the duplicate search covers every row.
            Dim depResult = Checa_Dados(DadosCheque)

            If depResult <> ResultadoGravacaoCheque.OK Then
                Return depResult
            End If

            banco.Inicia_Insert("cheques")
            banco.Insere_Campo("n_cheque", DadosCheque.n_cheque, Galnelia.DBA.TiposCampos.Texto)
            banco.Insere_Campo("titular", DadosCheque.titular, Galnelia.DBA.TiposCampos.Texto)
            banco.Insere_Campo("banco_id", DadosCheque.banco_id, Galnelia.DBA.TiposCampos.Inteiro)
            banco.Insere_Campo("agencia", DadosCheque.agencia, Galnelia.DBA.TiposCampos.Texto)
            banco.Insere_Campo("n_conta_corrente", DadosCheque.n_conta_corrente, Galnelia.DBA.TiposCampos.Texto)
            banco.Insere_Campo("valor", DadosCheque.valor, Galnelia.DBA.TiposCampos.Cifrao)


            If Not String.IsNullOrEmpty(DadosCheque.praca) Then
                banco.Insere_Campo("praca", DadosCheque.praca, Galnelia.DBA.TiposCampos.Texto)
            End If

            ' Comparing a Date to Nothing tests for the default value (Date.MinValue), which is
            ' how an unset date is recognised here.
            If (DadosCheque.bom_para <> Nothing) Then
                banco.Insere_Campo("bom_para", DadosCheque.bom_para, Galnelia.DBA.TiposCampos.Data)
            End If


            If Not String.IsNullOrEmpty(DadosCheque.motivo_devolucao) Then
                banco.Insere_Campo("motivo_devolucao", DadosCheque.motivo_devolucao, Galnelia.DBA.TiposCampos.Texto)
            End If

            banco.Atualiza()

            ' The log code depends on the system type; any other TipoSistema writes no log entry.
            If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
                modPUBLICO.GeraLog(minhaSESSAO, 198, "ID " & RetornaID(DadosCheque.n_cheque, DadosCheque.banco_id, DadosCheque.agencia, DadosCheque.n_conta_corrente))
            ElseIf minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Then
                modPUBLICO.GeraLog(minhaSESSAO, 186, "ID " & RetornaID(DadosCheque.n_cheque, DadosCheque.banco_id, DadosCheque.agencia, DadosCheque.n_conta_corrente))
            End If

            Return ResultadoGravacaoCheque.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The row's existence is checked before validation, so a missing id returns
    ''' RegistroNaoEncontrado even when the data is also invalid. Unlike the insert, every column is
    ''' written, so empty optional fields overwrite the stored values.
    ''' </summary>
    Function AlterarCheque(ByVal ChequeID As Integer, ByVal DadosCheque As stuCHEQUE) As ResultadoGravacaoCheque

        Try
            Dim banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            If Not banco.TemRegistros("SELECT id FROM cheques WHERE id = " & ChequeID) Then
                Return ResultadoGravacaoCheque.RegistroNaoEncontrado
            End If

            ' Checa_Dados leaves out only DadosCheque.id from the duplicate search, not ChequeID;
            ' when DadosCheque.id is 0, saving a cheque with unchanged key fields matches its own
            ' row and ChequeJaExistente is returned.
            Dim depResult = Checa_Dados(DadosCheque)

            If depResult <> ResultadoGravacaoCheque.OK Then
                Return depResult
            End If

            banco.Inicia_Update("cheques")
            banco.Insere_Campo("n_cheque", DadosCheque.n_cheque, Galnelia.DBA.TiposCampos.Texto)
            banco.Insere_Campo("titular", DadosCheque.titular, Galnelia.DBA.TiposCampos.Texto)
            banco.Insere_Campo("banco_id", DadosCheque.banco_id, Galnelia.DBA.TiposCampos.Inteiro)
            banco.Insere_Campo("agencia", DadosCheque.agencia, Galnelia.DBA.TiposCampos.Texto)
            banco.Insere_Campo("n_conta_corrente", DadosCheque.n_conta_corrente, Galnelia.DBA.TiposCampos.Texto)
            banco.Insere_Campo("valor", DadosCheque.valor, Galnelia.DBA.TiposCampos.Cifrao)
            banco.Insere_Campo("praca", DadosCheque.praca, Galnelia.DBA.TiposCampos.Texto)
            ' An unset bom_para is passed as the default Date rather than skipped.
            banco.Insere_Campo("bom_para", DadosCheque.bom_para, Galnelia.DBA.TiposCampos.Data)
            banco.Insere_Campo("motivo_devolucao", DadosCheque.motivo_devolucao, Galnelia.DBA.TiposCampos.Texto)

            ' Limits the update to the single row confirmed above.
            banco.Insere_Where("id", ChequeID, Galnelia.DBA.TiposCampos.Inteiro, "=")
            banco.Atualiza()

            If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
                modPUBLICO.GeraLog(minhaSESSAO, 199, "ID " & ChequeID)
            ElseIf minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Then
                modPUBLICO.GeraLog(minhaSESSAO, 187, "ID " & ChequeID)
            End If

            Return ResultadoGravacaoCheque.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Unlike the save methods, the user check comes first here and no data validation runs;
    ''' Atualiza's return value is read as the number of rows removed.
    ''' </summary>
    Function ExcluirCheque(ByVal ChequeID As Integer) As ResultadoExclusaoCheque

        Try
            Dim banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            With minhaSESSAO.DadosUsuario
                If .ID = 0 Then
                    Return ResultadoExclusaoCheque.UsuarioNaoEncontrado
                End If
            End With

            banco.Inicia_Delete("cheques")

            banco.Insere_Where("id", ChequeID, Galnelia.DBA.TiposCampos.Inteiro, "=")

            Dim afetados As Integer

            afetados = banco.Atualiza()

            ' Zero affected rows means no cheque had this id. For example, deleting id 42 twice
            ' returns OK and then RegistroNaoEncontrado, and the second call writes no log.
            If afetados = 0 Then
                Return ResultadoExclusaoCheque.RegistroNaoEncontrado
            End If

            If minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
                modPUBLICO.GeraLog(minhaSESSAO, 200, "ID " & ChequeID)
            ElseIf minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Then
                modPUBLICO.GeraLog(minhaSESSAO, 188, "ID " & ChequeID)
            End If

            Return ResultadoExclusaoCheque.OK

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Copies the first row of xDT into Data, so the caller must make sure a row exists. The seven
    ''' required columns are assigned directly. The three nullable ones are skipped when they hold
    ''' database null, so Data keeps whatever those fields held before.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuCHEQUE)
        With xDT
            Data.id = .Rows(0).Item("id")
            Data.n_cheque = .Rows(0).Item("n_cheque")
            Data.titular = .Rows(0).Item("titular")
            Data.banco_id = .Rows(0).Item("banco_id")
            Data.agencia = .Rows(0).Item("agencia")
            Data.n_conta_corrente = .Rows(0).Item("n_conta_corrente")
            Data.valor = .Rows(0).Item("valor")

            If Not IsDBNull(.Rows(0).Item("praca")) Then Data.praca = .Rows(0).Item("praca")
            If Not IsDBNull(.Rows(0).Item("bom_para")) Then Data.bom_para = .Rows(0).Item("bom_para")
            If Not IsDBNull(.Rows(0).Item("motivo_devolucao")) Then Data.motivo_devolucao = .Rows(0).Item("motivo_devolucao")
        End With
    End Sub

    ''' <summary>
    ''' Returns False and leaves DadosCheque untouched when no row has this id. Otherwise it fills
    ''' DadosCheque from the row and returns True, and any optional column that is null keeps the
    ''' caller's earlier value.
    ''' </summary>
    Function LocalizarCheque(ByVal ChequeID As Integer, ByRef DadosCheque As stuCHEQUE) As Boolean
        Try
            Dim banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
            Dim Tabela As DataTable

            ' VAI LER NOVAMENTE DO DISCO E POR ISSO VAI DESPREZAR OS DADOS ANTIGOS
            Tabela = banco.RetornaTabela("SELECT * FROM cheques WHERE id = " & ChequeID)

            If Tabela.Rows.Count = 0 Then
                LocalizarCheque = False
            Else
                LoadData(Tabela, DadosCheque)
                LocalizarCheque = True
            End If

            Tabela.Dispose()
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns a blank structure with id 0 when the id does not exist, so a caller can test id to
    ''' tell a miss from a hit.
    ''' </summary>
    Function RetornaCheque(ByVal ChequeID As Integer) As stuCHEQUE
        Try
            Dim banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
            Dim Tabela As DataTable
            Dim c As New stuCHEQUE

            ' VAI LER NOVAMENTE DO DISCO E POR ISSO VAI DESPREZAR OS DADOS ANTIGOS
            Tabela = banco.RetornaTabela("SELECT * FROM cheques WHERE id = " & ChequeID)

            If Tabela.Rows.Count <> 0 Then
                LoadData(Tabela, c)
            End If

            Tabela.Dispose()

            Return c
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 both when no cheque matches and when AntiSQLIn flags any of the three text
    ''' arguments, so a result of 0 does not tell the two cases apart.
    ''' </summary>
    Function RetornaID(n_cheque As String, banco_id As Integer, agencia As String, n_conta_corrente As String) As Integer
        Try
            Dim banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
            Dim ID = 0
            Dim Tabela As DataTable

            If banco.AntiSQLIn(n_cheque) OrElse banco.AntiSQLIn(agencia) OrElse banco.AntiSQLIn(n_conta_corrente) Then
                Return 0
            End If

            Dim SQL As New System.Text.StringBuilder

            SQL.Append("SELECT id FROM cheques WHERE n_cheque = '")
            SQL.Append(n_cheque)
            SQL.Append("' AND banco_id = ")
            SQL.Append(banco_id)
            SQL.Append(" AND agencia = '")
            SQL.Append(agencia)
            SQL.Append("' AND n_conta_corrente = '")
            SQL.Append(n_conta_corrente)
            SQL.Append("'")

            Tabela = banco.RetornaTabela(SQL.ToString)

            If Tabela.Rows.Count <> 0 Then
                ' When several rows match, the first one returned is used.
                ID = Tabela.Rows(0).Item(0)
            End If

            Tabela.Dispose()

            Return ID
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Builds "n_cheque - valor - bom_para" from the stored row, passing the value through
    ''' AcertaSeparador and dropping the date part when it is null. An unknown id gives an empty
    ''' string.
    ''' </summary>
    Function RetornaLabel(ByVal ChequeID As Integer) As String
        Try
            Dim banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
            Dim Retorno As String = String.Empty
            Dim Tabela As DataTable = banco.RetornaTabela("SELECT n_cheque, valor, bom_para FROM cheques WHERE id = " & ChequeID)

            If Tabela.Rows.Count <> 0 Then
                Dim msg As New System.Text.StringBuilder

                msg.Append(Tabela.Rows(0).Item(0))
                msg.Append(" - ")
                msg.Append(AcertaSeparador(Tabela.Rows(0).Item(1)))
                If Not IsDBNull(Tabela.Rows(0).Item(2)) Then
                    msg.Append(" - ")
                    ' The stored date is appended through its default string conversion, so its
                    ' text can differ from the overload below, which uses ToShortDateString.
                    msg.Append(Tabela.Rows(0).Item(2))
                End If

                Retorno = msg.ToString
            End If

            Tabela.Dispose()

            Return Retorno
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Builds the same label from an in-memory structure without reading the database; an unset
    ''' bom_para leaves out the date part.
    ''' </summary>
    Function RetornaLabel(cheque As stuCHEQUE) As String

        Dim msg As New System.Text.StringBuilder

        msg.Append(cheque.n_cheque)
        msg.Append(" - ")
        msg.Append(AcertaSeparador(cheque.valor))

        If (cheque.bom_para <> Nothing) Then
            msg.Append(" - ")
            msg.Append(cheque.bom_para.ToShortDateString())
        End If

        Return msg.ToString
    End Function

    ''' <summary>
    ''' Returns at the first failure. Each required text field is tested for empty and then with
    ''' AntiSQLIn, banco_id is tested for 0 and valor for &lt;= 0, while praca goes only through
    ''' AntiSQLIn. Next come the table search for another cheque with the same four key fields and
    ''' then listaTemporaria. The session user is checked last, so a duplicate is reported before a
    ''' missing user. DadosCheque is only read.
    ''' </summary>
    Function Checa_Dados(ByRef DadosCheque As stuCHEQUE, Optional ByVal listaTemporaria As DataTable = Nothing) As ResultadoGravacaoCheque
        Dim banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        If String.IsNullOrEmpty(DadosCheque.n_cheque) Then
            Return ResultadoGravacaoCheque.NChequeVazio
        End If

        If banco.AntiSQLIn(DadosCheque.n_cheque) Then
            Return ResultadoGravacaoCheque.NChequeCaracsInvalidos
        End If

        If String.IsNullOrEmpty(DadosCheque.titular) Then
            Return ResultadoGravacaoCheque.TitularVazio
        End If

        If banco.AntiSQLIn(DadosCheque.titular) Then
            Return ResultadoGravacaoCheque.TitularCaracsInvalidos
        End If

        If DadosCheque.banco_id = 0 Then
            Return ResultadoGravacaoCheque.BancoIDVazio
        End If

        If String.IsNullOrEmpty(DadosCheque.agencia) Then
            Return ResultadoGravacaoCheque.AgenciaVazio
        End If

        If banco.AntiSQLIn(DadosCheque.agencia) Then
            Return ResultadoGravacaoCheque.AgenciaCaracsInvalidos
        End If

        If String.IsNullOrEmpty(DadosCheque.n_conta_corrente) Then
            Return ResultadoGravacaoCheque.NContaCorrenteVazio
        End If

        If banco.AntiSQLIn(DadosCheque.n_conta_corrente) Then
            Return ResultadoGravacaoCheque.NContaCorrenteCaracsInvalidos
        End If

        ' Zero or negative amounts are rejected: 0.0 gives ValorMenorOuIgualAZero, while 0.01
        ' passes.
        If DadosCheque.valor <= 0 Then
            Return ResultadoGravacaoCheque.ValorMenorOuIgualAZero
        End If

        'para praca aceita numero e letra
        If banco.AntiSQLIn(DadosCheque.praca) Then
            Return ResultadoGravacaoCheque.PracaCaracsInvalidos
        End If

        Dim SQL As New System.Text.StringBuilder

        SQL.Append("SELECT id FROM cheques WHERE")

        ' With id 0 (a new cheque) the search covers every row. With id 17 the query becomes
        ' "WHERE id <> 17 AND n_cheque = ...", so the cheque's own row does not count as a
        ' duplicate.
        If DadosCheque.id > 0 Then
            SQL.Append(" id <> ")
            SQL.Append(DadosCheque.id)
            SQL.Append(" AND")
        End If

        SQL.Append(" n_cheque = '")
        SQL.Append(DadosCheque.n_cheque)
        SQL.Append("' AND banco_id = ")
        SQL.Append(DadosCheque.banco_id)
        SQL.Append(" AND agencia = '")
        SQL.Append(DadosCheque.agencia)
        SQL.Append("' AND n_conta_corrente = '")
        SQL.Append(DadosCheque.n_conta_corrente)
        SQL.Append("'")

        If banco.TemRegistros(SQL.ToString) Then
            Return ResultadoGravacaoCheque.ChequeJaExistente
        End If

        ' Also compares against cheques held in listaTemporaria and not yet saved. Each row's
        ' "cheque" column must hold a stuCHEQUE, and rows where it is empty (database null) are skipped.
        If Not IsNothing(listaTemporaria) Then
            Dim itemCheque As stuCHEQUE
            For Each linha As System.Data.DataRow In listaTemporaria.Rows
                If Not IsDBNull(linha.Item("cheque")) Then

                    ' The cell is unboxed into a stuCHEQUE, so a row holding any other type raises
                    ' an exception here.
                    itemCheque = linha.Item("cheque")

                    ' Compares in memory the same four key fields that the database search above
                    ' uses.
                    If DadosCheque.n_cheque = itemCheque.n_cheque AndAlso
                        DadosCheque.banco_id = itemCheque.banco_id AndAlso
                        DadosCheque.agencia = itemCheque.agencia AndAlso
                        DadosCheque.n_conta_corrente = itemCheque.n_conta_corrente Then

                        Return ResultadoGravacaoCheque.ChequeJaExistente
                    End If
                End If
            Next
        End If

        ' Runs after all the data checks, so this result appears only when the data is otherwise
        ' valid.
        With minhaSESSAO.DadosUsuario
            If .ID = 0 Then Return ResultadoGravacaoCheque.UsuarioNaoEncontrado
        End With

        Return ResultadoGravacaoCheque.OK

    End Function

End Class
