Imports Galnelia.DBA
Public Class ContasCorrentes
    ''' <summary>
    ''' Session passed in by the constructor; its DadosUsuario.ID drives the permission and
    ''' user-present checks, and it is handed to Cria_Database and GeraLog on every call.
    ''' </summary>
    Private minhaSESSAO As Sessao

#Region "     ENUMERACOES "

    ''' <summary>
    ''' Outcome of a save. ChecaDados returns the first validation failure it meets, and the save
    ''' methods add DescricaoJaExiste and RegistroNaoEncontrado themselves.
    ''' </summary>
    Public Enum ResultadoGravacaoContaCorrente
        OK
        DescricaoVazia
        DescricaoJaExiste
        DescricaoCaracteresInvalidos
        AgenciaCaracteresInvalidos
        AgenciaVazia
        AgenciaDigitoVazio
        NumeroContaCorrenteCaracteresInvalidos
        NUmeroContaCorrenteVazio
        NumeroContaCorrenteDigitoVazio
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        CodCedenteVazio
        CodCedenteDigitoVazio
        NumeroConvenioVazio
        CarteiraVazio
        VariacaoCarteiraVazio
        InstrucoesVazio
        LayoutBoletoVazio
        AgenciaDigitoCaracteresInvalidos
        ContaCorrenteDigitoCaracteresInvalidos
        CodCedenteCaracteresInvalidos
        CodCedenteDigitoCaracteresInvalidos
        NumeroConvenioCaracteresInvalidos
        CarteiraCaracteresInvalidos
        VariacaoCarteiraCaracteresInvalidos
        InstrucoesCaracteresInvalidos
        LayoutBoletoCaracteresInvalidos
    End Enum

    ''' <summary>
    ''' Outcome of ExcluirContaCorrente; the Registros* members name the first dependent table found
    ''' referencing the account, which blocks the delete.
    ''' </summary>
    Public Enum ResultadoExclusaoContaCorrente
        OK
        ImpossivelExcluirCaixaDaEmpresa
        RegistrosEmContasReceberPagtos
        RegistrosEmContasPagar
        RegistrosEmUsuarios
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

#End Region

#Region "     STRUCT "

    ''' <summary>
    ''' In-memory copy of one contas_correntes row, filled by LoadData and consumed by the save
    ''' methods. Sentinels stand for database nulls: an empty Agencia or NumeroContaCorrente, a
    ''' BancoID of 0 and a DataAbertura equal to Date.MinValue are written as DBNull and read back
    ''' the same way.
    ''' </summary>
    Public Structure stuCONTA_CORRENTE
        Dim ID As Integer
        Dim Descricao As String
        Dim Agencia As String
        Dim NumeroContaCorrente As String
        Dim BancoID As Integer
        Dim DataAbertura As Date
        Dim GeraBoletos As Boolean
        Dim AgenciaDigito As String
        Dim ContaCorrenteDigito As String
        Dim CodCedente As String
        Dim CodCedenteDigito As String
        Dim NumeroConvenio As String
        Dim Carteira As String
        Dim VariacaoCarteira As String
        Dim Instrucoes As String
        Dim LayoutBoleto As String
        Dim SaldoInicial As Double
    End Structure

#End Region

#Region "     SUBS E FUNCOES "

    Sub New(DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    ''' <summary>
    ''' Validates and inserts a new account. Dados arrives by value, so the trimming and truncation
    ''' ChecaDados applies affect only this call's copy, which is what gets written; the caller's
    ''' structure keeps its original text.
    ''' </summary>
    Public Function IncluirContaCorrente(Dados As stuCONTA_CORRENTE) As ResultadoGravacaoContaCorrente
        Dim myRestricao As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)
        Dim conect As IDBConnection
        Dim myRet As ResultadoGravacaoContaCorrente

        ' When VerificaRestricaoCadastro returns True for the Incluir action, the method returns
        ' OK at once without validating or writing anything.
        If myRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.ContasCorrentes, RestricoesCadastros.TiposAcao.Incluir) Then
            Return ResultadoGravacaoContaCorrente.OK
        End If

        conect = Cria_Database(minhaSESSAO)

        ' testa campos
        myRet = ChecaDados(Dados, conect)
        If myRet <> ResultadoGravacaoContaCorrente.OK Then Return myRet

        ' The duplicate test is an exact match on the already trimmed and possibly truncated
        ' description. It runs after ChecaDados, so the text concatenated into the query has
        ' already been checked by AntiSQLIn.
        If conect.TemRegistros("select id from contas_correntes where descricao = '" & Dados.Descricao & "'", 0) Then
            myRet = ResultadoGravacaoContaCorrente.DescricaoJaExiste
        Else
            conect.Inicia_Insert("contas_correntes")

            conect.Insere_Campo("descricao", Dados.Descricao, TiposCampos.texto)

            ' An empty agency or account number is stored as DBNull, which LoadData turns back
            ' into an empty string.
            If Not String.IsNullOrEmpty(Dados.Agencia) Then
                conect.Insere_Campo("agencia", Dados.Agencia, TiposCampos.texto)
            Else
                conect.Insere_Campo("agencia", DBNull.Value, TiposCampos.texto)
            End If

            If Not String.IsNullOrEmpty(Dados.NumeroContaCorrente) Then
                conect.Insere_Campo("n_conta_corrente", Dados.NumeroContaCorrente, TiposCampos.texto)
            Else
                conect.Insere_Campo("n_conta_corrente", DBNull.Value, TiposCampos.texto)
            End If

            ' A BancoID of 0 or less means no bank and is stored as DBNull; LoadData reads DBNull
            ' back as 0.
            If Dados.BancoID > 0 Then
                conect.Insere_Campo("banco_id", Dados.BancoID, TiposCampos.inteiro)
            Else
                conect.Insere_Campo("banco_id", DBNull.Value, TiposCampos.inteiro)
            End If

            ' Date.MinValue, the default of an unset Date field, marks a missing opening date and
            ' becomes DBNull.
            If Dados.DataAbertura > Date.MinValue Then
                conect.Insere_Campo("data_abertura", Dados.DataAbertura, TiposCampos.DataHora)
            Else
                conect.Insere_Campo("data_abertura", DBNull.Value, TiposCampos.DataHora)
            End If

            conect.Insere_Campo("saldo_inicial", Dados.SaldoInicial, TiposCampos.Cifrao)
            conect.Insere_Campo("gera_boletos", Dados.GeraBoletos, TiposCampos.Logico)
            ' The digit fields are written even when empty; ChecaDados has already ensured each
            ' digit is filled exactly when its agency or account number is filled.
            conect.Insere_Campo("agencia_digito", Dados.AgenciaDigito, TiposCampos.texto)
            conect.Insere_Campo("conta_corrente_digito", Dados.ContaCorrenteDigito, TiposCampos.texto)

            ' Boleto columns are included only when GeraBoletos is set, so for an account without
            ' boletos the insert leaves them to whatever the table supplies; AlterarContaCorrente
            ' writes them on every update.
            If Dados.GeraBoletos Then
                conect.Insere_Campo("cod_cedente", Dados.CodCedente, TiposCampos.texto)
                conect.Insere_Campo("cod_cedente_digito", Dados.CodCedenteDigito, TiposCampos.texto)
                conect.Insere_Campo("numero_convenio", Dados.NumeroConvenio, TiposCampos.texto)
                conect.Insere_Campo("carteira", Dados.Carteira, TiposCampos.texto)
                conect.Insere_Campo("variacao_carteira", Dados.VariacaoCarteira, TiposCampos.texto)
                conect.Insere_Campo("instrucoes", Dados.Instrucoes, TiposCampos.texto)
                conect.Insere_Campo("layout_boleto", Dados.LayoutBoleto, TiposCampos.texto)
            End If

            ' Atualiza returns the affected row count. After the insert the new ID is looked up by
            ' description for the log text, which relies on the duplicate check above having found
            ' no other row with this description. A zero count is reported as
            ' RegistroNaoEncontrado.
            If conect.Atualiza > 0 Then
                GeraLog(minhaSESSAO, 147, "ID " & RetornaID(Dados.Descricao).ToString())
                myRet = ResultadoGravacaoContaCorrente.OK
            Else
                myRet = ResultadoGravacaoContaCorrente.RegistroNaoEncontrado
            End If
        End If
        Return myRet
    End Function

    ''' <summary>
    ''' Validates and overwrites the row with ID xID using the same field rules as
    ''' IncluirContaCorrente; the permission branch for the Alterar action likewise returns OK
    ''' without writing.
    ''' </summary>
    Public Function AlterarContaCorrente(xID As Integer, Dados As stuCONTA_CORRENTE) As ResultadoGravacaoContaCorrente
        Dim myRestricao As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)
        Dim conect As IDBConnection
        Dim myRet As ResultadoGravacaoContaCorrente

        If myRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.ContasCorrentes, RestricoesCadastros.TiposAcao.Alterar) Then
            Return ResultadoGravacaoContaCorrente.OK
        End If

        conect = Cria_Database(minhaSESSAO)

        ' testa campos
        myRet = ChecaDados(Dados, conect)
        If myRet <> ResultadoGravacaoContaCorrente.OK Then Return myRet

        ' The id <> xID clause lets a record keep its own description: saving account 5 with the
        ' text it already has finds no other row and passes, while a name held by account 7 yields
        ' DescricaoJaExiste.
        If conect.TemRegistros("select id from contas_correntes where descricao = '" & Dados.Descricao & "' and id <> " & xID.ToString(), 0) Then
            myRet = ResultadoGravacaoContaCorrente.DescricaoJaExiste
        Else
            conect.Inicia_Update("contas_correntes")
            conect.Insere_Campo("descricao", Dados.Descricao, TiposCampos.texto)

            If Not String.IsNullOrEmpty(Dados.Agencia) Then
                conect.Insere_Campo("agencia", Dados.Agencia, TiposCampos.texto)
            Else
                conect.Insere_Campo("agencia", DBNull.Value, TiposCampos.texto)
            End If

            If Not String.IsNullOrEmpty(Dados.NumeroContaCorrente) Then
                conect.Insere_Campo("n_conta_corrente", Dados.NumeroContaCorrente, TiposCampos.texto)
            Else
                conect.Insere_Campo("n_conta_corrente", DBNull.Value, TiposCampos.texto)
            End If

            If Dados.BancoID > 0 Then
                conect.Insere_Campo("banco_id", Dados.BancoID, TiposCampos.inteiro)
            Else
                conect.Insere_Campo("banco_id", DBNull.Value, TiposCampos.inteiro)
            End If

            If Dados.DataAbertura > Date.MinValue Then
                conect.Insere_Campo("data_abertura", Dados.DataAbertura, TiposCampos.DataHora)
            Else
                conect.Insere_Campo("data_abertura", DBNull.Value, TiposCampos.DataHora)
            End If

            conect.Insere_Campo("saldo_inicial", Dados.SaldoInicial, TiposCampos.Cifrao)
            conect.Insere_Campo("gera_boletos", Dados.GeraBoletos, TiposCampos.Logico)
            conect.Insere_Campo("agencia_digito", Dados.AgenciaDigito, TiposCampos.texto)
            conect.Insere_Campo("conta_corrente_digito", Dados.ContaCorrenteDigito, TiposCampos.texto)
            ' Unlike the insert, every boleto field is written regardless of GeraBoletos, so
            ' turning boletos off stores whatever values the structure still carries.
            conect.Insere_Campo("cod_cedente", Dados.CodCedente, TiposCampos.texto)
            conect.Insere_Campo("cod_cedente_digito", Dados.CodCedenteDigito, TiposCampos.texto)
            conect.Insere_Campo("numero_convenio", Dados.NumeroConvenio, TiposCampos.texto)
            conect.Insere_Campo("carteira", Dados.Carteira, TiposCampos.texto)
            conect.Insere_Campo("variacao_carteira", Dados.VariacaoCarteira, TiposCampos.texto)
            conect.Insere_Campo("instrucoes", Dados.Instrucoes, TiposCampos.texto)
            conect.Insere_Campo("layout_boleto", Dados.LayoutBoleto, TiposCampos.texto)

            ' The WHERE on id limits the update to one row; a zero count from Atualiza means no
            ' row had that ID and maps to RegistroNaoEncontrado.
            conect.Insere_Where("id", xID, TiposCampos.inteiro, "=")
            If conect.Atualiza() > 0 Then
                GeraLog(minhaSESSAO, 148, "ID " & xID.ToString())
                myRet = ResultadoGravacaoContaCorrente.OK
            Else
                myRet = ResultadoGravacaoContaCorrente.RegistroNaoEncontrado
            End If
        End If
        Return myRet
    End Function

    ''' <summary>
    ''' Deletes an account only when the permission check, the user check, the ID 1 guard and three
    ''' dependency lookups all pass; each guard returns its own result and the first failure wins.
    ''' </summary>
    Public Function ExcluirContaCorrente(xID As Integer) As ResultadoExclusaoContaCorrente
        Dim myRestricao As New Galnelia.Comum.RestricoesCadastros(minhaSESSAO)
        Dim conect As IDBConnection

        ' When the restriction check returns True for Excluir, OK is returned without deleting
        ' anything.
        If myRestricao.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.ContasCorrentes, RestricoesCadastros.TiposAcao.Excluir) Then
            Return ResultadoExclusaoContaCorrente.OK
        End If

        conect = Cria_Database(minhaSESSAO)

        ' A session whose user ID is 0 is refused before any dependency query runs.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoContaCorrente.UsuarioNaoEncontrado
        End If

        ' ID 1 is never deleted; the fixed result ImpossivelExcluirCaixaDaEmpresa is returned for
        ' it.
        If xID = 1 Then Return ResultadoExclusaoContaCorrente.ImpossivelExcluirCaixaDaEmpresa

        ' Checks run in the order contas_pagar, contas_receber_pagtos, usuarios; an account
        ' referenced by both payables and users reports RegistrosEmContasPagar only.
        If conect.TemRegistros("select id from contas_pagar where conta_corrente_id = " & xID.ToString(), 0) Then
            Return ResultadoExclusaoContaCorrente.RegistrosEmContasPagar
        End If

        If conect.TemRegistros("select id from contas_receber_pagtos where conta_corrente_id = " & xID.ToString(), 0) Then
            Return ResultadoExclusaoContaCorrente.RegistrosEmContasReceberPagtos
        End If

        If conect.TemRegistros("select id from usuarios where conta_corrente_id = " & xID.ToString(), 0) Then
            Return ResultadoExclusaoContaCorrente.RegistrosEmUsuarios
        End If

        conect.Inicia_Delete("contas_correntes")
        conect.Insere_Where("id", xID, TiposCampos.inteiro, "=")
        ' Zero affected rows means no account had that ID.
        If conect.Atualiza > 0 Then
            GeraLog(minhaSESSAO, 149, "ID " & xID.ToString())
            Return ResultadoExclusaoContaCorrente.OK
        Else
            Return ResultadoExclusaoContaCorrente.RegistroNaoEncontrado
        End If

    End Function

    ''' <summary>
    ''' Fills Dados from the row with ID xID and returns True; with no matching row it returns False
    ''' and Dados is left untouched. The DataTable is disposed in the Finally block on both paths.
    ''' </summary>
    Public Function LocalizarContaCorrente(xID As Integer, ByRef Dados As stuCONTA_CORRENTE) As Boolean
        Dim conect As IDBConnection
        Dim tb As DataTable

        conect = Cria_Database(minhaSESSAO)

        tb = conect.RetornaTabela("select * from contas_correntes where id = " & xID.ToString(), 0)
        Try
            If tb.Rows.Count = 0 Then Return False
            LoadData(tb.Rows(0), Dados)
            Return True
        Finally
            If tb IsNot Nothing Then tb.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Looks up an account ID by exact description; returns 0 both when AntiSQLIn flags the text
    ''' and when no row matches, so callers see 0 as not found.
    ''' </summary>
    Public Function RetornaID(Descricao As String) As Integer
        Dim conect As IDBConnection
        Dim tb As DataTable

        conect = Cria_Database(minhaSESSAO)

        If conect.AntiSQLIn(Descricao) Then Return 0
        tb = conect.RetornaTabela("select id from contas_correntes where descricao = '" & Descricao & "'", 0)
        Try
            ' Only the first row is read; uniqueness of descriptions is enforced by the save
            ' methods, not here.
            If tb.Rows.Count > 0 Then Return CType(tb.Rows(0)("id"), Integer)
            Return 0
        Finally
            If tb IsNot Nothing Then tb.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns the description for xID, or an empty string when no row matches; the Finally
    ''' disposes the table before the fallback return.
    ''' </summary>
    Public Function RetornaDescricao(xID As Integer) As String
        Dim conect As IDBConnection
        Dim tb As DataTable

        conect = Cria_Database(minhaSESSAO)

        tb = conect.RetornaTabela("select descricao from contas_correntes where id = " & xID.ToString(), 0)
        Try
            If tb.Rows.Count > 0 Then Return tb.Rows(0)("descricao").ToString()
        Finally
            If tb IsNot Nothing Then tb.Dispose()
        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Returns saldo_inicial for xID, or 0 when no row matches, so a missing account and a zero
    ''' opening balance give the same result.
    ''' </summary>
    Public Function RetornaSaldoInicial(xID As Integer) As Double
        Dim conect As IDBConnection
        Dim tb As DataTable

        conect = Cria_Database(minhaSESSAO)

        tb = conect.RetornaTabela("select saldo_inicial from contas_correntes where id = " & xID.ToString(), 0)
        Try
            If tb.Rows.Count > 0 Then Return CType(tb.Rows(0)("saldo_inicial"), Double)
        Finally
            If tb IsNot Nothing Then tb.Dispose()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Copies a row into Data, which is ByRef so the caller's structure is updated in place.
    ''' Nullable text, bank and date columns map to the sentinels "", 0 and Date.MinValue that the
    ''' save methods turn back into DBNull.
    ''' </summary>
    Private Sub LoadData(dr As DataRow, ByRef Data As stuCONTA_CORRENTE)
        Data.ID = CType(dr("id"), Integer)
        Data.Descricao = dr("descricao").ToString
        If dr("agencia") IsNot DBNull.Value Then
            Data.Agencia = dr("agencia").ToString()
        Else
            Data.Agencia = ""
        End If
        If dr("n_conta_corrente") IsNot DBNull.Value Then
            Data.NumeroContaCorrente = dr("n_conta_corrente").ToString()
        Else
            Data.NumeroContaCorrente = ""
        End If
        If dr("banco_id") IsNot DBNull.Value Then
            Data.BancoID = CType(dr("banco_id"), Integer)
        Else
            Data.BancoID = 0
        End If
        If dr("data_abertura") IsNot DBNull.Value Then
            Data.DataAbertura = CType(dr("data_abertura"), Date)
        Else
            Data.DataAbertura = Date.MinValue
        End If
        Data.SaldoInicial = CType(dr("saldo_inicial"), Double)
        Data.GeraBoletos = CType(dr("gera_boletos"), Boolean)

        ' For the digit and boleto columns a DBNull leaves the field unchanged rather than
        ' clearing it, so a structure reused from an earlier lookup keeps its old value; for
        ' example, a previous CodCedente survives loading a row whose cod_cedente is null.
        If dr("agencia_digito") IsNot DBNull.Value Then Data.AgenciaDigito = dr("agencia_digito")
        If dr("conta_corrente_digito") IsNot DBNull.Value Then Data.ContaCorrenteDigito = dr("conta_corrente_digito")

        If dr("cod_cedente") IsNot DBNull.Value Then Data.CodCedente = dr("cod_cedente")
        If dr("cod_cedente_digito") IsNot DBNull.Value Then Data.CodCedenteDigito = dr("cod_cedente_digito")
        If dr("numero_convenio") IsNot DBNull.Value Then Data.NumeroConvenio = dr("numero_convenio")
        If dr("carteira") IsNot DBNull.Value Then Data.Carteira = dr("carteira")
        If dr("variacao_carteira") IsNot DBNull.Value Then Data.VariacaoCarteira = dr("variacao_carteira")
        If dr("instrucoes") IsNot DBNull.Value Then Data.Instrucoes = dr("instrucoes")
        If dr("layout_boleto") IsNot DBNull.Value Then Data.LayoutBoleto = dr("layout_boleto")
    End Sub

    ''' <summary>
    ''' Normalizes and validates Dados in place; because it is ByRef, the trimmed and truncated
    ''' values are the ones the save methods then write. It returns the first failure found, in the
    ''' order of the checks below, or OK.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuCONTA_CORRENTE, xDB As IDBConnection) As ResultadoGravacaoContaCorrente
        ' confere preenchimentos
        If Not String.IsNullOrEmpty(Dados.Descricao) Then Dados.Descricao = Dados.Descricao.Trim()
        ' Only the description and the four bank-number fields are trimmed here; boleto fields are
        ' trimmed just for the emptiness tests further down and are stored as given.
        If Not String.IsNullOrEmpty(Dados.Agencia) Then Dados.Agencia = Dados.Agencia.Trim()
        If Not String.IsNullOrEmpty(Dados.AgenciaDigito) Then Dados.AgenciaDigito = Dados.AgenciaDigito.Trim()
        If Not String.IsNullOrEmpty(Dados.NumeroContaCorrente) Then Dados.NumeroContaCorrente = Dados.NumeroContaCorrente.Trim()
        If Not String.IsNullOrEmpty(Dados.ContaCorrenteDigito) Then Dados.ContaCorrenteDigito = Dados.ContaCorrenteDigito.Trim()

        If String.IsNullOrEmpty(Dados.Descricao) Then
            Return ResultadoGravacaoContaCorrente.DescricaoVazia
        ElseIf xDB.AntiSQLIn(Dados.Descricao) Then
            Return ResultadoGravacaoContaCorrente.DescricaoCaracteresInvalidos
        ElseIf xDB.AntiSQLIn(Dados.Agencia) Then
            Return ResultadoGravacaoContaCorrente.AgenciaCaracteresInvalidos
        ElseIf xDB.AntiSQLIn(Dados.AgenciaDigito) Then
            Return ResultadoGravacaoContaCorrente.AgenciaDigitoCaracteresInvalidos
        ElseIf Not String.IsNullOrEmpty(Dados.Agencia) And String.IsNullOrEmpty(Dados.AgenciaDigito) Then
            Return ResultadoGravacaoContaCorrente.AgenciaDigitoVazio
        ElseIf String.IsNullOrEmpty(Dados.Agencia) And Not String.IsNullOrEmpty(Dados.AgenciaDigito) Then
            Return ResultadoGravacaoContaCorrente.AgenciaVazia
        ElseIf xDB.AntiSQLIn(Dados.NumeroContaCorrente) Then
            Return ResultadoGravacaoContaCorrente.NumeroContaCorrenteCaracteresInvalidos
        ElseIf xDB.AntiSQLIn(Dados.ContaCorrenteDigito) Then
            Return ResultadoGravacaoContaCorrente.ContaCorrenteDigitoCaracteresInvalidos
        ElseIf Not String.IsNullOrEmpty(Dados.NumeroContaCorrente) And String.IsNullOrEmpty(Dados.ContaCorrenteDigito) Then
            Return ResultadoGravacaoContaCorrente.NumeroContaCorrenteDigitoVazio
        ElseIf String.IsNullOrEmpty(Dados.NumeroContaCorrente) And Not String.IsNullOrEmpty(Dados.ContaCorrenteDigito) Then
            Return ResultadoGravacaoContaCorrente.NUmeroContaCorrenteVazio
        End If

        ' The user check comes after the field checks, so a field error is reported even when the
        ' session has no user.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoContaCorrente.UsuarioNaoEncontrado
        End If

        ' The description is cut to 50 characters after validation, so the save methods test for
        ' duplicates against the truncated text: a 60-character name whose first 50 characters
        ' match an existing account counts as a duplicate.
        If Dados.Descricao.Length > 50 Then Dados.Descricao = Dados.Descricao.Substring(0, 50)

        If xDB.AntiSQLIn(Dados.ContaCorrenteDigito) Then
            Return ResultadoGravacaoContaCorrente.ContaCorrenteDigitoCaracteresInvalidos
        ElseIf xDB.AntiSQLIn(Dados.AgenciaDigito) Then
            Return ResultadoGravacaoContaCorrente.AgenciaDigitoCaracteresInvalidos
        End If

        ' With GeraBoletos set, all seven boleto fields must be non-blank after trimming; every
        ' emptiness test runs before any AntiSQLIn test, so a blank CodCedente is reported even if
        ' a later field would also be flagged by AntiSQLIn.
        If Dados.GeraBoletos Then
            If String.IsNullOrEmpty(Dados.CodCedente.Trim()) Then Return ResultadoGravacaoContaCorrente.CodCedenteVazio
            If String.IsNullOrEmpty(Dados.CodCedenteDigito.Trim()) Then Return ResultadoGravacaoContaCorrente.CodCedenteDigitoVazio
            If String.IsNullOrEmpty(Dados.NumeroConvenio.Trim()) Then Return ResultadoGravacaoContaCorrente.NumeroConvenioVazio
            If String.IsNullOrEmpty(Dados.Carteira.Trim()) Then Return ResultadoGravacaoContaCorrente.CarteiraVazio
            If String.IsNullOrEmpty(Dados.VariacaoCarteira.Trim()) Then Return ResultadoGravacaoContaCorrente.VariacaoCarteiraVazio
            If String.IsNullOrEmpty(Dados.Instrucoes.Trim()) Then Return ResultadoGravacaoContaCorrente.InstrucoesVazio
            If String.IsNullOrEmpty(Dados.LayoutBoleto.Trim()) Then Return ResultadoGravacaoContaCorrente.LayoutBoletoVazio
            If xDB.AntiSQLIn(Dados.CodCedente) Then Return ResultadoGravacaoContaCorrente.CodCedenteCaracteresInvalidos
            If xDB.AntiSQLIn(Dados.CodCedenteDigito) Then Return ResultadoGravacaoContaCorrente.CodCedenteDigitoCaracteresInvalidos
            If xDB.AntiSQLIn(Dados.NumeroConvenio) Then Return ResultadoGravacaoContaCorrente.NumeroConvenioCaracteresInvalidos
            If xDB.AntiSQLIn(Dados.Carteira) Then Return ResultadoGravacaoContaCorrente.CarteiraCaracteresInvalidos
            If xDB.AntiSQLIn(Dados.VariacaoCarteira) Then Return ResultadoGravacaoContaCorrente.VariacaoCarteiraCaracteresInvalidos
            If xDB.AntiSQLIn(Dados.Instrucoes) Then Return ResultadoGravacaoContaCorrente.InstrucoesCaracteresInvalidos
            If xDB.AntiSQLIn(Dados.LayoutBoleto) Then Return ResultadoGravacaoContaCorrente.LayoutBoletoCaracteresInvalidos
        End If

        Return ResultadoGravacaoContaCorrente.OK
    End Function

#End Region

End Class
