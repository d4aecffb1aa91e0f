''' <summary>
''' Keeps payable-account rows in the contas_pagar table: it inserts and updates them, deletes them
''' by id, and loads one by id into a stuCONTA_PAGAR. Insert and update first run ChecaDados, which
''' tidies the observation and then returns at the first rule that fails. Fields are written only
''' when it returns OK. Optional ids, amounts and the due date are written as database null when
''' unset, and LoadData turns those nulls back into 0 or Date.MinValue, so a loaded record saved
''' again keeps the same nulls. Every successful change calls GeraLog, and all methods use the
''' session passed to the constructor.
''' </summary>
Public Class ContasPagar

#Region "Atributos"

    ''' <summary>
    ''' Shared by every method: it is passed to Cria_Database and GeraLog, and its user id is
    ''' checked for 0 and stamped into alteracao_usu_id.
    ''' </summary>
    Private minhaSESSAO As Comum.Sessao

#End Region

#Region "Construtores"
    ''' <summary>
    ''' The session is stored as given. Every public method reads minhaSESSAO.DadosUsuario, so a
    ''' Nothing session fails on the first call.
    ''' </summary>
    Public Sub New(ByVal DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub
#End Region

#Region "Enumeracoes"

    ''' <summary>
    ''' OK means the row was written. Other values name the first failed rule. Only
    ''' AlterarContaPagar returns RegistroNaoEncontrado, when no row matched its id.
    ''' </summary>
    Public Enum ResultadoGravacaoContaPagar
        OK
        CredorIDVazio
        PrevisaoDataVazia
        PrevisaoValorVazio
        ValorTotalMenorZero
        MultaMenorZero
        JurosMenorZero
        DescontoMenorZero
        ContaCorrenteIDVazia
        ObservacoesCaracteresInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' UsuarioNaoEncontrado is returned before any database work when the session user id is 0.
    ''' </summary>
    Public Enum ResultadoExclusaoContaPagar
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

#End Region

#Region "Estrutura"

    ''' <summary>
    ''' One contas_pagar row in memory. A zero id or amount, or a Vencimento before 1990, means "not
    ''' set" and is stored as null. At least one of EmpresaID or PessoaID must be positive.
    ''' </summary>
    Public Structure stuCONTA_PAGAR
        Public ID As Integer
        Public EmpresaID As Integer
        Public PessoaID As Integer
        Public Observacao As String
        Public PrevisaoData As Date
        Public PrevisaoValor As Double
        Public PagamentoTipo As ContasReceberPagamento.TipoPagto
        Public ValorTotal As Double
        Public Vencimento As Date
        Public Multa As Double
        Public Juros As Double
        Public Desconto As Double
        Public ContaCorrenteID As Integer
        Public ControleReg As Comum.ControleDeRegistro
    End Structure

#End Region

#Region "Métodos Públicos"

    ''' <summary>
    ''' Validates, builds the insert one column at a time, runs it with Atualiza, then logs the new
    ''' id.
    ''' </summary>
    Public Function IncluirContaPagar(ByVal Dados As Comum.ContasPagar.stuCONTA_PAGAR) As Comum.ContasPagar.ResultadoGravacaoContaPagar

        Dim Banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
        Dim xRes As Comum.ContasPagar.ResultadoGravacaoContaPagar

        ' Dados is ByVal here, so the trimmed observation that ChecaDados writes back changes only
        ' this local copy, which is what gets inserted. The caller's structure is left as it was.
        xRes = ChecaDados(Dados, Banco)
        If xRes <> ContasPagar.ResultadoGravacaoContaPagar.OK Then Return xRes

        'Grava dados
        Banco.Inicia_Insert("contas_pagar")

        ' Either creditor may be absent, and a non-positive id becomes null instead of 0. Example:
        ' EmpresaID 0 and PessoaID 12 give empresa_id null and pessoa_id 12.
        If Dados.EmpresaID > 0 Then
            Banco.Insere_Campo("empresa_id", Dados.EmpresaID, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("empresa_id", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        If Dados.PessoaID > 0 Then
            Banco.Insere_Campo("pessoa_id", Dados.PessoaID, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("pessoa_id", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        Banco.Insere_Campo("observacao", Dados.Observacao, Galnelia.DBA.TiposCampos.Texto)
        Banco.Insere_Campo("previsao_data", Dados.PrevisaoData, Galnelia.DBA.TiposCampos.Data)
        Banco.Insere_Campo("previsao_valor", Dados.PrevisaoValor, Galnelia.DBA.TiposCampos.Inteiro)
        Banco.Insere_Campo("pagto_tipo", CByte(Dados.PagamentoTipo), Galnelia.DBA.TiposCampos.Inteiro)

        ' The default Date (year 1), or any year before 1990, is stored as null. LoadData maps
        ' that null back to Date.MinValue.
        If Dados.Vencimento.Year < 1990 Then
            Banco.Insere_Campo("vencimento", DBNull.Value, Galnelia.DBA.TiposCampos.Data)
        Else
            Banco.Insere_Campo("vencimento", Dados.Vencimento, Galnelia.DBA.TiposCampos.Data)
        End If

        ' ChecaDados has already rejected negatives, so a value reaching here is either 0, stored
        ' as null, or positive and stored as is. The same rule applies to multa, juros and
        ' desconto.
        If Dados.ValorTotal = 0 Then
            Banco.Insere_Campo("valor_total", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("valor_total", Dados.ValorTotal, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        If Dados.Multa = 0 Then
            Banco.Insere_Campo("multa", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("multa", Dados.Multa, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        If Dados.Juros = 0 Then
            Banco.Insere_Campo("juros", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("juros", Dados.Juros, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        If Dados.Desconto = 0 Then
            Banco.Insere_Campo("desconto", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("desconto", Dados.Desconto, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        ' ChecaDados requires a positive ContaCorrenteID, so it is written directly with no null
        ' branch.
        Banco.Insere_Campo("conta_corrente_id", Dados.ContaCorrenteID, Galnelia.DBA.TiposCampos.Inteiro)

        ' Audit columns: the session user and the local clock time of the write.
        Banco.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)
        Banco.Insere_Campo("alteracao_data", Now, Galnelia.DBA.TiposCampos.Data)

        Banco.Atualiza()

        ' The log text is "ID " followed by whatever RetornaUltimoID reports for contas_pagar
        ' right after the insert.
        GeraLog(minhaSESSAO, 169, "ID " & Banco.RetornaUltimoID("contas_pagar", "").ToString)

        Return ContasPagar.ResultadoGravacaoContaPagar.OK

    End Function

    ''' <summary>
    ''' Uses the same validation and the same column mapping as IncluirContaPagar, limited to the
    ''' row whose id equals xID. A column added to one method's list must be added to the other's.
    ''' </summary>
    Public Function AlterarContaPagar(ByVal xID As Integer, ByVal Dados As Comum.ContasPagar.stuCONTA_PAGAR) As Comum.ContasPagar.ResultadoGravacaoContaPagar

        Dim Banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
        Dim xRes As Comum.ContasPagar.ResultadoGravacaoContaPagar

        xRes = ChecaDados(Dados, Banco)
        If xRes <> ContasPagar.ResultadoGravacaoContaPagar.OK Then Return xRes

        'Grava dados
        Banco.Inicia_Update("contas_pagar")

        If Dados.EmpresaID > 0 Then
            Banco.Insere_Campo("empresa_id", Dados.EmpresaID, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("empresa_id", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        If Dados.PessoaID > 0 Then
            Banco.Insere_Campo("pessoa_id", Dados.PessoaID, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("pessoa_id", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        Banco.Insere_Campo("observacao", Dados.Observacao, Galnelia.DBA.TiposCampos.Texto)
        Banco.Insere_Campo("previsao_data", Dados.PrevisaoData, Galnelia.DBA.TiposCampos.Data)
        Banco.Insere_Campo("previsao_valor", Dados.PrevisaoValor, Galnelia.DBA.TiposCampos.Inteiro)
        Banco.Insere_Campo("pagto_tipo", CByte(Dados.PagamentoTipo), Galnelia.DBA.TiposCampos.Inteiro)

        If Dados.Vencimento.Year < 1990 Then
            Banco.Insere_Campo("vencimento", DBNull.Value, Galnelia.DBA.TiposCampos.Data)
        Else
            Banco.Insere_Campo("vencimento", Dados.Vencimento, Galnelia.DBA.TiposCampos.Data)
        End If

        If Dados.ValorTotal = 0 Then
            Banco.Insere_Campo("valor_total", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("valor_total", Dados.ValorTotal, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        If Dados.Multa = 0 Then
            Banco.Insere_Campo("multa", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("multa", Dados.Multa, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        If Dados.Juros = 0 Then
            Banco.Insere_Campo("juros", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("juros", Dados.Juros, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        If Dados.Desconto = 0 Then
            Banco.Insere_Campo("desconto", DBNull.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Else
            Banco.Insere_Campo("desconto", Dados.Desconto, Galnelia.DBA.TiposCampos.Inteiro)
        End If

        Banco.Insere_Campo("conta_corrente_id", Dados.ContaCorrenteID, Galnelia.DBA.TiposCampos.Inteiro)
        Banco.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)
        Banco.Insere_Campo("alteracao_data", Now, Galnelia.DBA.TiposCampos.Data)

        ' The filter is added after all fields, so only the row with this id is changed.
        Banco.Insere_Where("id", xID, Galnelia.DBA.TiposCampos.Inteiro, "=")

        ' Atualiza returns the affected row count. A count of 0 means no row had this id:
        ' RegistroNaoEncontrado is returned and nothing is logged.
        If Banco.Atualiza > 0 Then
            GeraLog(minhaSESSAO, 170, "ID " & xID.ToString)
            Return ContasPagar.ResultadoGravacaoContaPagar.OK
        Else
            Return ContasPagar.ResultadoGravacaoContaPagar.RegistroNaoEncontrado
        End If

    End Function

    ''' <summary>
    ''' Deletes by id after checking only the session user. No field rules apply, and the delete is
    ''' logged only when a row was removed.
    ''' </summary>
    Public Function ExcluirContaPagar(ByVal xID As Integer) As ResultadoExclusaoContaPagar

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ContasPagar.ResultadoExclusaoContaPagar.UsuarioNaoEncontrado
        End If

        Dim Banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        Banco.Inicia_Delete("contas_pagar")
        Banco.Insere_Where("id", xID, Galnelia.DBA.TiposCampos.Inteiro, "=")

        ' Same count test as the update: 0 rows means the id was not found.
        If Banco.Atualiza > 0 Then
            GeraLog(minhaSESSAO, 171, "ID " & xID.ToString)
            Return ContasPagar.ResultadoExclusaoContaPagar.OK
        Else
            Return ContasPagar.ResultadoExclusaoContaPagar.RegistroNaoEncontrado
        End If

    End Function

    ''' <summary>
    ''' Fills the ByRef Dados and returns True when a row exists. It returns False and leaves Dados
    ''' untouched otherwise. xID is an Integer, so the concatenated query text holds only its
    ''' digits.
    ''' </summary>
    Public Function LocalizarContaPagar(ByVal xID As Integer, ByRef Dados As Comum.ContasPagar.stuCONTA_PAGAR) As Boolean

        Dim tabela As DataTable

        Dim Banco As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        'Consulta
        tabela = Banco.RetornaTabela("select * from contas_pagar where id = " & xID.ToString, 0)

        ' The Finally block disposes the table on both paths, including the Return True inside the
        ' Try.
        Try
            If tabela.Rows.Count > 0 Then
                LoadData(tabela.Rows.Item(0), Dados)
                Return True
            End If
        Finally
            If Not tabela Is Nothing Then tabela.Dispose()
        End Try

        Return False

    End Function

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' Reverses the null mapping used on write: nullable columns become 0, "" or Date.MinValue.
    ''' previsao_data, previsao_valor, pagto_tipo, conta_corrente_id and the alteracao columns are
    ''' converted with no null check, so a null there throws an InvalidCastException.
    ''' </summary>
    Private Sub LoadData(ByVal dr As DataRow, ByRef Dados As Comum.ContasPagar.stuCONTA_PAGAR)
        Dados.ID = CInt(dr.Item("id"))

        If Not (dr.Item("empresa_id") Is DBNull.Value) Then
            Dados.EmpresaID = CInt(dr.Item("empresa_id"))
        Else
            Dados.EmpresaID = 0
        End If

        If Not (dr.Item("pessoa_id") Is DBNull.Value) Then
            Dados.PessoaID = CInt(dr.Item("pessoa_id"))
        Else
            Dados.PessoaID = 0
        End If

        If Not (dr.Item("observacao") Is DBNull.Value) Then
            Dados.Observacao = dr.Item("observacao").ToString
        Else
            Dados.Observacao = ""
        End If

        Dados.PrevisaoData = CDate(dr.Item("previsao_data"))
        Dados.PrevisaoValor = CDbl(dr.Item("previsao_valor"))
        ' pagto_tipo is stored as a byte (CByte on write), so it is read back through CByte before
        ' the cast to TipoPagto.
        Dados.PagamentoTipo = CType(CByte(dr.Item("pagto_tipo")), ContasReceberPagamento.TipoPagto)

        If Not (dr.Item("vencimento") Is DBNull.Value) Then
            Dados.Vencimento = CDate(dr.Item("vencimento"))
        Else
            Dados.Vencimento = Date.MinValue
        End If

        If Not (dr.Item("valor_total") Is DBNull.Value) Then
            Dados.ValorTotal = CDbl(dr.Item("valor_total"))
        Else
            Dados.ValorTotal = 0
        End If

        If Not (dr.Item("multa") Is DBNull.Value) Then
            Dados.Multa = CDbl(dr.Item("multa"))
        Else
            Dados.Multa = 0
        End If

        If Not (dr.Item("juros") Is DBNull.Value) Then
            Dados.Juros = CDbl(dr.Item("juros"))
        Else
            Dados.Juros = 0
        End If

        If Not (dr.Item("desconto") Is DBNull.Value) Then
            Dados.Desconto = CDbl(dr.Item("desconto"))
        Else
            Dados.Desconto = 0
        End If

        Dados.ContaCorrenteID = CInt(dr.Item("conta_corrente_id"))
        Dados.ControleReg.AlteracaoIDUsuario = CInt(dr.Item("alteracao_usu_id"))
        Dados.ControleReg.AlteracaoData = CDate(dr.Item("alteracao_data"))

    End Sub

    ''' <summary>
    ''' The observation is normalised first, then the rules run in a fixed order and the first
    ''' failure is returned. With ByRef, callers get the trimmed text back in their own copy.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As Comum.ContasPagar.stuCONTA_PAGAR, ByVal xDB As Galnelia.DBA.IDBConnection) As ResultadoGravacaoContaPagar

        ' Nothing or "" is left as is. Otherwise the text is trimmed, and if it is still over 100
        ' characters it is cut. Example: 120 characters after Trim keep characters 0 to 99.
        If Not String.IsNullOrEmpty(Dados.Observacao) Then
            Dados.Observacao = Dados.Observacao.Trim
            If Dados.Observacao.Length > 100 Then
                Dados.Observacao = Dados.Observacao.Substring(0, 100)
            End If
        End If

        ' A session user id of 0 stops any save, since that id is written to alteracao_usu_id.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.UsuarioNaoEncontrado
        End If

        ' Fails only when both creditor ids are non-positive. EmpresaID 0 with PessoaID 5 passes.
        If Dados.EmpresaID <= 0 And Dados.PessoaID <= 0 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.CredorIDVazio
        End If

        ' A year before 1990 counts as empty, which covers the default Date.
        If Dados.PrevisaoData.Year < 1990 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.PrevisaoDataVazia
        End If

        ' PrevisaoValor must be strictly positive. The later amounts need only be non-negative,
        ' because 0 means "not set" there.
        If Dados.PrevisaoValor <= 0 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.PrevisaoValorVazio
        End If

        If Dados.ValorTotal < 0 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.ValorTotalMenorZero
        End If

        If Dados.Multa < 0 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.MultaMenorZero
        End If

        If Dados.Juros < 0 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.JurosMenorZero
        End If

        If Dados.Desconto < 0 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.DescontoMenorZero
        End If

        If Dados.ContaCorrenteID <= 0 Then
            Return ContasPagar.ResultadoGravacaoContaPagar.ContaCorrenteIDVazia
        End If

        ' Runs last, on the trimmed and cut text, so the string tested is the one that would be
        ' stored. A True result rejects the save.
        If xDB.AntiSQLIn(Dados.Observacao) Then
            Return ContasPagar.ResultadoGravacaoContaPagar.ObservacoesCaracteresInvalidos
        End If

        Return ContasPagar.ResultadoGravacaoContaPagar.OK

    End Function

#End Region

End Class
