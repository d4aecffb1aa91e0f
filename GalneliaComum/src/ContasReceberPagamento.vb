' Validates and persists payment rows of contas_receber_pagtos and reads them back into
' stuCONTA_RECEBER_PAGAMENTO. Every public method opens its own connection through Cria_Database
' with the constructor's session, which also supplies the user ID that gates writes and fills
' alteracao_usu_id. Insert and update share ChecaDados and the same column list, map a
' non-positive ChequeID to NULL, and log only when Atualiza reports affected rows; LoadData
' reverses the NULL mapping on reads.
Imports Galnelia.DBA

''' <summary>
''' Manipula os dados da tabela contas_receber_pagtos
''' </summary>
Public Class ContasReceberPagamento

''' <summary>
''' Opens every connection, and its DadosUsuario.ID is both the audit user and the gate for writes,
''' where 0 means no user.
''' </summary>
Private minhaSESSAO As Sessao
Public Sub New(ByVal DLLSessao As Sessao)
    minhaSESSAO = DLLSessao
End Sub

''' <summary>
''' Stored as its Byte value in pagto_tipo and cast back in LoadData; that cast does not check the
''' range, so a stored 9 would load as an undefined TipoPagto.
''' </summary>
Public Enum TipoPagto As Byte
Dinheiro = 0
Cheque = 1
CartaoCredito = 2
CartaoDebito = 3
TransferenciaBancaria = 4
Outro = 5
End Enum

''' <summary>
''' In-memory form of one row; ChequeID 0 stands for no cheque, and ControleReg is filled by
''' LoadData while writes take the user and time from the session and the clock.
''' </summary>
Public Structure stuCONTA_RECEBER_PAGAMENTO
Dim ID As Integer
Dim ContaReceberID As Integer
Dim PagtoData As Date
Dim PagtoValor As Double
Dim PagtoTipo As TipoPagto
Dim ContaCorrenteID As Integer
Dim ChequeID As Integer
Dim ControleReg As ControleDeRegistro
End Structure

''' <summary>
''' Resultado da inclusão ou alteração do registro
''' </summary>
Public Enum ResultadoGravacaoContaReceberPagamento
OK = 0
ContaReceberIDVazio = 1
PagtoDataVazio = 2
PagtoValorDeveSerPositivo = 3
RegistroNaoEncontrado = 4
UsuarioNaoEncontrado = 5
End Enum

''' <summary>
''' Resultado da exclusão do registro
''' </summary>
Public Enum ResultadoExclusaoContaReceberPagamento
OK = 0
RegistroNaoEncontrado = 1
UsuarioNaoEncontrado = 2
End Enum

''' <summary>
''' Inclui um novo registro na tabela contas_receber_pagtos
''' </summary>
''' <param name="Dados">Dados do registro a ser incluido na tabela</param>
''' <returns>Resultado da inclusão do registro</returns>
Public Function IncluirContaReceberPagamento(ByVal Dados As stuCONTA_RECEBER_PAGAMENTO) As ResultadoGravacaoContaReceberPagamento
Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
Dim Resultado As ResultadoGravacaoContaReceberPagamento = ChecaDados(Dados, xDB)
' A validation failure returns before anything is added to xDB, so an invalid payment never
' reaches the database.
If Resultado <> ResultadoGravacaoContaReceberPagamento.OK Then Return Resultado

xDB.Inicia_Insert("contas_receber_pagtos")
xDB.Insere_Campo("conta_receber_id", Dados.ContaReceberID, TiposCampos.Inteiro)
xDB.Insere_Campo("pagto_data", Dados.PagtoData, TiposCampos.Data)
xDB.Insere_Campo("pagto_valor", Dados.PagtoValor, TiposCampos.Cifrao)
xDB.Insere_Campo("pagto_tipo", CByte(Dados.PagtoTipo), TiposCampos.Inteiro)
xDB.Insere_Campo("conta_corrente_id", Dados.ContaCorrenteID, TiposCampos.Inteiro)
' Any ChequeID of 0 or below is written as NULL; both -1 and 0 become NULL and LoadData returns
' them as 0.
If Dados.ChequeID > 0 Then
    xDB.Insere_Campo("cheque_id", Dados.ChequeID, TiposCampos.Inteiro)
Else
    xDB.Insere_Campo("cheque_id", DBNull.Value, TiposCampos.Inteiro)
End If
xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
xDB.Insere_Campo("alteracao_data", Date.Now, TiposCampos.Data)
' Atualiza is treated as the affected-row count; the new ID is read back only for the log text,
' and a zero count is reported as RegistroNaoEncontrado.
If xDB.Atualiza > 0 Then
    GeraLog(minhaSESSAO, TiposLog.ContasReceberPagamentoInclusao, "ID " & xDB.RetornaUltimoID("contas_receber_pagtos", "").ToString)
    Return ResultadoGravacaoContaReceberPagamento.OK
Else
    Return ResultadoGravacaoContaReceberPagamento.RegistroNaoEncontrado
End If
End Function

''' <summary>
''' Altera o registro xID na tabela contas_receber_pagtos
''' </summary>
''' <param name="xID">ID do registro a ser alterado</param>
''' <param name="Dados">Dados do registro a ser alterado na tabela</param>
''' <returns>Resultado da alteração do registro</returns>
Public Function AlterarContaReceberPagamento(ByVal xID As Integer, ByVal Dados As stuCONTA_RECEBER_PAGAMENTO) As ResultadoGravacaoContaReceberPagamento
Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
Dim Resultado As ResultadoGravacaoContaReceberPagamento = ChecaDados(Dados, xDB)
If Resultado <> ResultadoGravacaoContaReceberPagamento.OK Then Return Resultado

' Same columns as the insert, so a new field has to be added here, in the insert and in LoadData.
xDB.Inicia_Update("contas_receber_pagtos")
xDB.Insere_Campo("conta_receber_id", Dados.ContaReceberID, TiposCampos.Inteiro)
xDB.Insere_Campo("pagto_data", Dados.PagtoData, TiposCampos.Data)
xDB.Insere_Campo("pagto_valor", Dados.PagtoValor, TiposCampos.Cifrao)
xDB.Insere_Campo("pagto_tipo", CByte(Dados.PagtoTipo), TiposCampos.Inteiro)
xDB.Insere_Campo("conta_corrente_id", Dados.ContaCorrenteID, TiposCampos.Inteiro)
If Dados.ChequeID > 0 Then
    xDB.Insere_Campo("cheque_id", Dados.ChequeID, TiposCampos.Inteiro)
Else
    xDB.Insere_Campo("cheque_id", DBNull.Value, TiposCampos.Inteiro)
End If
xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
xDB.Insere_Campo("alteracao_data", Date.Now, TiposCampos.Data)
' A missing xID updates nothing and falls through to RegistroNaoEncontrado; validation runs first,
' so an invalid payload is reported ahead of a missing ID.
xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")
If xDB.Atualiza > 0 Then
    GeraLog(minhaSESSAO, TiposLog.ContasReceberPagamentoAlteracao, "ID " & xID.ToString)
    Return ResultadoGravacaoContaReceberPagamento.OK
Else
    Return ResultadoGravacaoContaReceberPagamento.RegistroNaoEncontrado
End If
End Function

''' <summary>
''' Exclui o registro xID da tabela contas_receber_pagtos
''' </summary>
''' <param name="xID">ID do registro a ser excluído</param>
''' <returns>
''' OK - Registro excluido
''' RegistroNaoEncontrado - Registro não esta na tabela
''' UsuarioNaoEncontrado - Usuario não encontrado
''' </returns>
Public Function ExcluirContaReceberPagamento(ByVal xID As Integer) As ResultadoExclusaoContaReceberPagamento

Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

' With no user logged in the method returns before the delete is built, so nothing is removed.
If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoContaReceberPagamento.UsuarioNaoEncontrado

xDB.Inicia_Delete("contas_receber_pagtos")
xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

If xDB.Atualiza > 0 Then
    GeraLog(minhaSESSAO, TiposLog.ContasReceberPagamentoExclusao, "ID " & xID.ToString)
    Return ResultadoExclusaoContaReceberPagamento.OK
Else
    Return ResultadoExclusaoContaReceberPagamento.RegistroNaoEncontrado
End If

End Function

''' <summary>
''' Deletes every payment of one receivable with no user check; the affected count is ignored, so
''' the log entry is written even when no row matched.
''' </summary>
Public Sub ExcluiPagamentosPorContaReceber(ByVal xCONTA_RECEBER_ID As Integer)
Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
xDB.Inicia_Delete("contas_receber_pagtos")
xDB.Insere_Where("conta_receber_id", xCONTA_RECEBER_ID, TiposCampos.Inteiro, "=")
xDB.Atualiza()
GeraLog(minhaSESSAO, TiposLog.ContasReceberPagamentoExclusao, "CONTA RECEBER ID " & xCONTA_RECEBER_ID.ToString)
End Sub

''' <summary>
''' Localiza um registro na tabela contas_receber_pagtos, através do campo ID
''' </summary>
''' <param name="xID">Id a ser pesquisado</param>
''' <param name="Dados">Dados do registro localizado</param>
''' <returns>True - Encontrou o registro; False - Não encontrou o registro</returns>
Public Function LocalizarContaReceberPagamento(ByVal xID As Integer, ByRef Dados As stuCONTA_RECEBER_PAGAMENTO) As Boolean
Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
xDB.PreparaSelectComando("select * from contas_receber_pagtos where id = @id", 0)
xDB.Insere_Parametro("@id", xID, TiposCampos.Inteiro)
Dim DTable As DataTable = xDB.RetornaSelectComando

Try
    ' With no row Dados keeps whatever the caller passed; the Finally disposes the table on both
    ' returns.
    If DTable.Rows.Count = 0 Then Return False
    LoadData(DTable.Rows(0), Dados)
    Return True
Finally
    If DTable IsNot Nothing Then DTable.Dispose()
End Try
End Function

''' <summary>
''' Only cheque_id is checked for NULL; a NULL in any other column makes its CInt, CDbl or CDate
''' conversion throw.
''' </summary>
Private Sub LoadData(ByVal dr As DataRow, ByRef Data As stuCONTA_RECEBER_PAGAMENTO)
Data.ID = CInt(dr("id"))
Data.ContaReceberID = CInt(dr("conta_receber_id"))
Data.PagtoData = CDate(dr("pagto_data"))
Data.PagtoValor = CDbl(dr("pagto_valor"))
Data.PagtoTipo = CType(CByte(dr("pagto_tipo")), TipoPagto)
Data.ContaCorrenteID = CInt(dr("conta_corrente_id"))
If dr("cheque_id") Is DBNull.Value Then
    Data.ChequeID = 0
Else
    Data.ChequeID = CInt(dr("cheque_id"))
End If
Data.ControleReg.AlteracaoIDUsuario = CInt(dr("alteracao_usu_id"))
Data.ControleReg.AlteracaoData = CDate(dr("alteracao_data"))
End Sub

''' <summary>
''' Checks run in order and the first failure wins: zero ContaReceberID, Date.MinValue, and a date
''' failing TestaPeriodoSmallDate (also PagtoDataVazio). PagtoValor 0 passes while -0.01 returns
''' PagtoValorDeveSerPositivo; the user check comes last.
''' </summary>
Private Function ChecaDados(ByRef Dados As stuCONTA_RECEBER_PAGAMENTO, ByVal xDB As IDBConnection) As ResultadoGravacaoContaReceberPagamento
If Dados.ContaReceberID = 0 Then Return ResultadoGravacaoContaReceberPagamento.ContaReceberIDVazio
If Dados.PagtoData = Date.MinValue Then Return ResultadoGravacaoContaReceberPagamento.PagtoDataVazio
If TestaPeriodoSmallDate(Dados.PagtoData) = False Then Return ResultadoGravacaoContaReceberPagamento.PagtoDataVazio
If Dados.PagtoValor < 0 Then Return ResultadoGravacaoContaReceberPagamento.PagtoValorDeveSerPositivo
If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoContaReceberPagamento.UsuarioNaoEncontrado
Return ResultadoGravacaoContaReceberPagamento.OK
End Function

End Class
