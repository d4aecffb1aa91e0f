' Validates, writes, reads and confirms access-event rows in the eventos_acessos table for the
' session given to the constructor. Each public method gets its own connection from Cria_Database.
' Inclusion and alteration first pass the record through Checa_Dados and return its code unchanged
' unless it is OK. Inserts and confirmations use stored procedures on SQL Server, both Oracle
' kinds and Firebird server, and a built insert or update on any other database kind. Inclusion,
' alteration and deletion write a GeraLog entry on success unless the instance was built with
' SemLog True, and their Try blocks only rethrow.
Imports Galnelia.Comum.modPUBLICO
Imports Galnelia.DBA
Imports Galnelia.Comum

Public Class Acessos
    ''' <summary>
    ''' Shared by every method: it supplies the database kind that picks the stored-procedure path
    ''' and the user id checked before writes, and it is passed to Cria_Database and GeraLog.
    ''' </summary>
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' When True, IncluirAcessos, AlterarAcessos and ExcluirAcessos skip their GeraLog call;
    ''' ConfirmarAcesso never logs either way.
    ''' </summary>
    Private mSEMGERALOG As Boolean
    ''' <summary>
    ''' SemLog defaults to False, so logging is on unless the caller opts out.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Comum.Sessao, Optional ByVal SemLog As Boolean = False)
        Me.minhaSESSAO = SessaoAtual
        Me.mSEMGERALOG = SemLog
    End Sub

    ''' <summary>
    ''' One eventos_acessos row. A FuncaoEquipID of 0 is written as NULL, and a NULL read back by
    ''' LoadData leaves the field as it was.
    ''' </summary>
    Public Structure stuACESSO
        Public ID, PessoaID, Hora, EquipamentoID, FuncaoEquipID As Integer
        Public NumeroUtilizado As String
        Public Data As Date
        Public TipoAcesso As TiposRegistroAcesso
        Public Descricao As String
        Public Negado, Confirmado As Boolean
        Public Periferico As TiposPerifericos
    End Structure

    Public Enum ResultadoExclusaoAcesso As Byte
        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2
    End Enum

    ''' <summary>
    ''' Checa_Dados can return any of these codes except RegistroNaoEncontrado, which only
    ''' AlterarAcessos sets when the id has no row.
    ''' </summary>
    Public Enum ResultadoGravacaoAcesso As Byte
        OK = 0
        PessoaIDVazia = 1
        DataVazia = 2
        DataInvalida = 3
        HoraVazia = 4
        EquipamentoIDVazio = 5
        DescricaoCaracsInvalidos = 6
        RegistroNaoEncontrado = 7
        UsuarioNaoEncontrado = 8
    End Enum

    ''' <summary>
    ''' DadosAcesso is a ByVal copy, so the trimmed and shortened description from Checa_Dados is
    ''' what gets stored, while the caller's structure keeps its original text.
    ''' </summary>
    Public Function IncluirAcessos(ByVal DadosAcesso As stuACESSO) As ResultadoGravacaoAcesso
        Dim Database As IDBConnection
        Dim RESULT As ResultadoGravacaoAcesso
        Try
            Database = Cria_Database(minhaSESSAO)

            RESULT = Checa_Dados(DadosAcesso, Database)
            If RESULT <> ResultadoGravacaoAcesso.OK Then
                Return RESULT
            End If

            ' Both branches must send the same set of values; adding a column means changing the
            ' procedure parameters and the insert fields together.
            If minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.SQLServer Or minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.NativeOracle10 Or minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.OracleMS Or minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer Then
                Call Database.Inicia_StoredProcedure("spo_incluir_acessos")
                Call Database.Insere_Parametro("@Vpessoa_id", DadosAcesso.PessoaID, 1)
                Call Database.Insere_Parametro("@Vdata", DadosAcesso.Data, 3)
                Call Database.Insere_Parametro("@Vhora", DadosAcesso.Hora, 1)
                Call Database.Insere_Parametro("@Vequipamento_id", DadosAcesso.EquipamentoID, 1)
                Call Database.Insere_Parametro("@Vtipo_acesso", CByte(DadosAcesso.TipoAcesso), 1)
                Call Database.Insere_Parametro("@Vnegado", DadosAcesso.Negado, 4)
                Call Database.Insere_Parametro("@Vconfirmado", DadosAcesso.Confirmado, 4)
                Call Database.Insere_Parametro("@Vdescricao", DadosAcesso.Descricao, 0)
                ' A zero function id means none, so NULL is sent instead of 0.
                If DadosAcesso.FuncaoEquipID = 0 Then
                    Call Database.Insere_Parametro("@Vfuncao_equipamento_id", DBNull.Value, 1)
                Else
                    Call Database.Insere_Parametro("@Vfuncao_equipamento_id", DadosAcesso.FuncaoEquipID, 1)
                End If
                Call Database.Insere_Parametro("@Vperiferico", CInt(DadosAcesso.Periferico), 1)
            Else
                Call Database.Inicia_Insert("eventos_acessos")
                Call Database.Insere_Campo("pessoa_id", DadosAcesso.PessoaID, 1)
                Call Database.Insere_Campo("data", DadosAcesso.Data, 3)
                Call Database.Insere_Campo("hora", DadosAcesso.Hora, 1)
                Call Database.Insere_Campo("equipamento_id", DadosAcesso.EquipamentoID, 1)
                Call Database.Insere_Campo("tipo_acesso", CByte(DadosAcesso.TipoAcesso), 1)
                Call Database.Insere_Campo("negado", DadosAcesso.Negado, 4)
                Call Database.Insere_Campo("confirmado", DadosAcesso.Confirmado, 4)
                Call Database.Insere_Campo("descricao", DadosAcesso.Descricao, 0)
                If DadosAcesso.FuncaoEquipID = 0 Then
                    Call Database.Insere_Campo("funcao_equipamento_id", DBNull.Value, 1)
                Else
                    Call Database.Insere_Campo("funcao_equipamento_id", DadosAcesso.FuncaoEquipID, 1)
                End If
                Call Database.Insere_Campo("periferico", CInt(DadosAcesso.Periferico), 1)
            End If
            ' Runs the procedure or insert assembled above; the log entry below is written only if
            ' this does not throw.
            Call Database.Atualiza()
            If mSEMGERALOG = False Then
                ' For PessoaID 12, Hora 480 and EquipamentoID 3, the text reads "PES: 12 DATA:
                ' <date> HORA: 480 EQUIP: 3", with the date in the current culture's default
                ' format.
                Call GeraLog(minhaSESSAO, 58, "PES: " & DadosAcesso.PessoaID & " DATA: " & DadosAcesso.Data & " HORA: " & DadosAcesso.Hora & " EQUIP: " & DadosAcesso.EquipamentoID)
            End If

            RESULT = ResultadoGravacaoAcesso.OK

            Return RESULT

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Validates the new data first, then reads the stored row, both to confirm it exists and to
    ''' capture its old values for the log before they are overwritten.
    ''' </summary>
    Public Function AlterarAcessos(ByVal AcessoID As Integer, ByVal DadosAcesso As stuACESSO) As ResultadoGravacaoAcesso
        Dim Database As IDBConnection
        Dim RESULT As ResultadoGravacaoAcesso
        Dim xDT As DataTable
        Dim TextoLog As String
        Try
            TextoLog = ""
            Database = Cria_Database(minhaSESSAO)

            RESULT = Checa_Dados(DadosAcesso, Database)
            If RESULT <> ResultadoGravacaoAcesso.OK Then
                Return RESULT
            End If

            ' AcessoID is an Integer, so only digits are added to the query text.
            xDT = Database.RetornaTabela("SELECT * FROM eventos_acessos WHERE ID = " & AcessoID, 0)
            If xDT.Rows.Count = 0 Then
                RESULT = ResultadoGravacaoAcesso.RegistroNaoEncontrado
            Else
                ' Records the values before the update, with the date as dd/MM/yyyy and the hour
                ' passed through HoraSegundos.
                TextoLog = "I: " & xDT.Rows(0)!id.ToString & " P: " & xDT.Rows(0)!pessoa_id.ToString & " DH: " & CDate(xDT.Rows(0)!data).ToString("dd/MM/yyyy") & " " & HoraSegundos(CInt(xDT.Rows(0)!hora)) & " E: " & xDT.Rows(0)!equipamento_id.ToString & " S: " & xDT.Rows(0)!tipo_acesso.ToString
                ' The log text is cut to its first 50 characters, so a long id or person id can
                ' push the later fields off the end.
                If TextoLog.Length > 50 Then
                    TextoLog = TextoLog.Substring(0, 50)
                End If
            End If

            ' The update always uses a built statement, whatever the database kind; it runs only
            ' when the row was found.
            If RESULT = ResultadoGravacaoAcesso.OK Then
                Call Database.Inicia_Update("eventos_acessos")
                Call Database.Insere_Campo("pessoa_id", DadosAcesso.PessoaID, 1)
                Call Database.Insere_Campo("data", DadosAcesso.Data, 3)
                Call Database.Insere_Campo("hora", DadosAcesso.Hora, 1)
                Call Database.Insere_Campo("equipamento_id", DadosAcesso.EquipamentoID, 1)
                Call Database.Insere_Campo("tipo_acesso", CByte(DadosAcesso.TipoAcesso), 1)
                Call Database.Insere_Campo("negado", DadosAcesso.Negado, 4)
                Call Database.Insere_Campo("confirmado", DadosAcesso.Confirmado, 4)
                Call Database.Insere_Campo("descricao", DadosAcesso.Descricao, 0)
                If DadosAcesso.FuncaoEquipID = 0 Then
                    Call Database.Insere_Campo("funcao_equipamento_id", DBNull.Value, 1)
                Else
                    Call Database.Insere_Campo("funcao_equipamento_id", DadosAcesso.FuncaoEquipID, 1)
                End If
                Call Database.Insere_Campo("periferico", CInt(DadosAcesso.Periferico), 1)
                ' Restricts the update to the single row that was read above.
                Call Database.Insere_Where("id", AcessoID, 1, "=")
                Call Database.Atualiza()
                If mSEMGERALOG = False Then
                    Call GeraLog(minhaSESSAO, 59, TextoLog)
                End If
                RESULT = ResultadoGravacaoAcesso.OK
            End If

            Return RESULT

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Checks the session user, then deletes by id and uses the affected-row count from Atualiza to
    ''' tell a missing row from a success, with no prior select.
    ''' </summary>
    Public Function ExcluirAcessos(ByVal AcessoID As Integer) As ResultadoExclusaoAcesso
        Dim Database As Galnelia.DBA.IDBConnection
        Dim RESULT As ResultadoExclusaoAcesso
        Dim reg As Integer
        Try
            Database = Cria_Database(minhaSESSAO)

            If minhaSESSAO.DadosUsuario.ID = 0 Then
                RESULT = ResultadoExclusaoAcesso.UsuarioNaoEncontrado
                ' Skips both the delete and the log.
                GoTo Final
            End If

            Call Database.Inicia_Delete("eventos_acessos")
            Call Database.Insere_Where("id", AcessoID, 1, "=")
            reg = Database.Atualiza()
            ' Zero affected rows means no such id; no log entry is written in that case.
            If reg = 0 Then
                RESULT = ResultadoExclusaoAcesso.RegistroNaoEncontrado
                GoTo Final
            End If
            If mSEMGERALOG = False Then
                Call GeraLog(minhaSESSAO, 60, "ID " & AcessoID)
            End If
            RESULT = ResultadoExclusaoAcesso.OK
Final:
            Return RESULT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Fills DadosAcesso through LoadData when the row exists. When it does not, the structure is
    ''' left untouched and the function returns False.
    ''' </summary>
    Public Function LocalizarAcessos(ByVal AcessoID As Integer, ByRef DadosAcesso As stuACESSO) As Boolean
        Dim Database As Galnelia.DBA.IDBConnection
        Dim xDT As DataTable
        Try
            Database = Cria_Database(minhaSESSAO)
            xDT = Database.RetornaTabela("SELECT * FROM eventos_acessos WHERE ID = " & AcessoID, 0)
            If xDT.Rows.Count = 0 Then
                LocalizarAcessos = False
            Else
                LoadData(xDT, DadosAcesso)
                LocalizarAcessos = True
                xDT.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Updates the newest event of the equipment (highest id). An empty Descricao or a Tipo of
    ''' Registro means "keep the stored value". The function returns False only when the equipment
    ''' has no events, and it skips validation, the user check and logging.
    ''' </summary>
    Public Function ConfirmarAcesso(ByVal EquipamentoID As Integer, ByVal Confirmar As Boolean, Optional ByVal Descricao As String = "", Optional ByVal Tipo As TiposRegistroAcesso = TiposRegistroAcesso.Registro) As Boolean
        Dim DB As Galnelia.DBA.IDBConnection
        Dim DT As DataTable
        Dim AceID As Integer
        DB = Cria_Database(minhaSESSAO)
        ' Because of the descending order by id, row 0 is the latest event.
        DT = DB.RetornaTabela("select id, descricao, tipo_acesso from eventos_acessos where equipamento_id = " & EquipamentoID & " order by id desc", 1)
        If DT.Rows.Count = 0 Then
            Return False
        Else
            AceID = DT.Rows(0)!id
            ' If the stored description is NULL and none was passed, an empty string is written.
            If Descricao = "" And IsDBNull(DT.Rows(0)!descricao) = False Then
                Descricao = DT.Rows(0)!descricao
            End If
            ' Registro is also the default, so a caller cannot set Registro explicitly. Passing it
            ' copies the stored tipo_acesso back, so a row holding Saida stays Saida.
            If Tipo = TiposRegistroAcesso.Registro Then
                Tipo = DT.Rows(0)!tipo_acesso
            End If
            ' These are the same four database kinds as in IncluirAcessos; others update the row
            ' by id directly.
            If minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.SQLServer Or minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.OracleMS Or minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.NativeOracle10 Or minhaSESSAO.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer Then
                Call DB.Inicia_StoredProcedure("spo_confirmar_acessos")
                Call DB.Insere_Parametro("@Vconfirmado", Confirmar, 4)
                Call DB.Insere_Parametro("@Vdescricao", Descricao, 0)
                Call DB.Insere_Parametro("@Vtipo_acesso", Tipo, 1)
                Call DB.Insere_Parametro("@Vid", AceID, 1)
            Else
                Call DB.Inicia_Update("eventos_acessos")
                Call DB.Insere_Campo("confirmado", Confirmar, 4)
                Call DB.Insere_Campo("descricao", Descricao, 0)
                Call DB.Insere_Campo("tipo_acesso", Tipo, 1)
                Call DB.Insere_Where("id", AceID, 1)
            End If
            Call DB.Atualiza()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reads only the first row and disposes the table afterwards. A tipo_acesso outside 0 to 2
    ''' leaves TipoAcesso unchanged, and a NULL description becomes an empty string.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuACESSO)
        With xDT
            Data.ID = .Rows(0).Item("id")
            Data.PessoaID = .Rows(0).Item("pessoa_id")
            Data.Data = .Rows(0).Item("data")
            Data.Hora = .Rows(0).Item("hora")
            Data.EquipamentoID = .Rows(0).Item("equipamento_id")
            Select Case .Rows(0).Item("tipo_acesso")
                Case 0 : Data.TipoAcesso = TiposRegistroAcesso.Registro
                Case 1 : Data.TipoAcesso = TiposRegistroAcesso.Entrada
                Case 2 : Data.TipoAcesso = TiposRegistroAcesso.Saida
            End Select
            If IsDBNull(.Rows(0).Item("descricao")) = True Then
                Data.Descricao = ""
            Else
                Data.Descricao = .Rows(0).Item("descricao")
            End If
            Data.Negado = .Rows(0).Item("negado")
            Data.Confirmado = .Rows(0).Item("confirmado")
            If IsDBNull(.Rows(0).Item("funcao_equipamento_id")) = False Then
                Data.FuncaoEquipID = .Rows(0).Item("funcao_equipamento_id")
            End If
            Data.Periferico = .Rows(0).Item("periferico")
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure is returned. Because DadosAcesso is ByRef,
    ''' a passing record also gets its description normalised here.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosAcesso As stuACESSO, ByRef xDB As Galnelia.DBA.IDBConnection) As ResultadoGravacaoAcesso
        Dim DATAMIN As Date = #1/1/1900#
        Dim DATAMAX As Date = #12/31/2075#

        ' Date.MinValue is the value of an unset Date field, so it counts as empty.
        If DadosAcesso.Data = Date.MinValue Then
            Checa_Dados = ResultadoGravacaoAcesso.DataVazia
            Exit Function
        End If

        ' Only negative hours are rejected; zero is accepted.
        If DadosAcesso.Hora < 0 Then
            Checa_Dados = ResultadoGravacaoAcesso.HoraVazia
            Exit Function
        End If

        If DadosAcesso.EquipamentoID = 0 Then
            Checa_Dados = ResultadoGravacaoAcesso.EquipamentoIDVazio
            Exit Function
        End If

        If DadosAcesso.PessoaID = 0 Then
            Checa_Dados = ResultadoGravacaoAcesso.PessoaIDVazia
            Exit Function
        End If

        If xDB.AntiSQLIn(DadosAcesso.Descricao) = True Then
            Checa_Dados = ResultadoGravacaoAcesso.DescricaoCaracsInvalidos
            Exit Function
        End If

        ' This comes after the field checks, so a session with no user but bad data reports the
        ' data error first.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Checa_Dados = ResultadoGravacaoAcesso.UsuarioNaoEncontrado
            Exit Function
        End If

        ' Both bounds are midnight values and inclusive, so a Data that carries a time of day on
        ' the last allowed day falls past DATAMAX and is rejected.
        If DadosAcesso.Data >= DATAMIN And DadosAcesso.Data <= DATAMAX Then
        Else
            Checa_Dados = ResultadoGravacaoAcesso.DataInvalida
            Exit Function
        End If

        ' Nothing becomes an empty string before trimming. A 60-character description keeps its
        ' first 50 characters, matching the 50-character limit used for log text.
        DadosAcesso.Descricao = If(DadosAcesso.Descricao, "").Trim
        If DadosAcesso.Descricao.Length > 50 Then
            DadosAcesso.Descricao = DadosAcesso.Descricao.Substring(0, 50)
        End If

        Checa_Dados = ResultadoGravacaoAcesso.OK

    End Function

End Class
