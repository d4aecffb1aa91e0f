' Builds two in-memory tables whose columns are fixed in the constructors and whose rows are added
' through IncluirLinha. DataTableListaDigitais looks up each identifier in the pessoas table to
' fill nome and pessoa_id, using a connection made from its minhaSESSAO field. DataTableRejeitados
' records rejected entries and turns a TiposMotivos value into display text.
Imports Galnelia.DBA

Public Class DataTableListaDigitais
    Inherits DataTable

''' <summary>
''' Read by every IncluirLinha call to create the lookup connection; the constructor does not set
''' it.
''' </summary>
Public minhaSESSAO As Sessao

Public Sub New()
With Me
.TableName = "DataTableListaDigitais"
.Columns.Add("n_identificador", GetType(String))
.Columns.Add("nome", GetType(String))
.Columns.Add("pessoa_id", GetType(String))
.Columns.Add("dedo", GetType(String))
.Columns.Add("master", GetType(Boolean))
.Columns.Add("panico", GetType(Boolean))
.Columns.Add("template_codigo", GetType(String))
.Columns.Add("tipo_biometria", GetType(ScannersDigitais.TiposBiometrias))
.Columns.Add("data_cadastro", GetType(Date))
End With
End Sub

Public Sub IncluirLinha(ByVal NIdentificador As String, ByVal Dedo As String, ByVal Master As Boolean, ByVal Panico As Boolean, ByVal TemplateCodigo As String,
                        ByVal TipoBiometria As ScannersDigitais.TiposBiometrias)
    ' Date.MinValue stands for no date, so rows added through this overload keep data_cadastro as
    ' DBNull.
    IncluirLinha(NIdentificador, Dedo, Master, Panico, TemplateCodigo, TipoBiometria, Date.MinValue)
End Sub

Public Sub IncluirLinha(ByVal NIdentificador As String, ByVal Dedo As String, ByVal Master As Boolean, ByVal Panico As Boolean, ByVal TemplateCodigo As String,
                        ByVal TipoBiometria As ScannersDigitais.TiposBiometrias, ByVal DataCadastro As Date)
Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
Dim Linha As DataRow = Me.NewRow

' The value returned by TiraZerosEsquerda is both stored and used in the lookup, so the row and
' the query always agree.
NIdentificador = TiraZerosEsquerda(NIdentificador)
Linha("n_identificador") = NIdentificador

xDB.PreparaSelectComando("select nome, id from pessoas where n_identificador = @matricula", 0)
xDB.Insere_Parametro("@matricula", NIdentificador, TiposCampos.Texto)
Dim Tabela As DataTable = xDB.RetornaSelectComando

' With no match nome and pessoa_id stay DBNull; with several matches only the first returned row
' is used.
If Tabela.Rows.Count <> 0 Then
    Linha("nome") = Tabela.Rows(0)("nome")
    Linha("pessoa_id") = Tabela.Rows(0)("id")
End If

Tabela.Dispose()

Linha("dedo") = Dedo
Linha("master") = Master
Linha("panico") = Panico
Linha("template_codigo") = TemplateCodigo
Linha("tipo_biometria") = TipoBiometria

' An explicit Date.MinValue passed to this overload is treated the same as no date.
If DataCadastro <> Date.MinValue Then
    Linha("data_cadastro") = DataCadastro
End If

Me.Rows.Add(Linha)
End Sub

End Class

Public Class DataTableRejeitados
Inherits DataTable

Public Enum TiposMotivos As Integer
NumeroNaoEncontrado = 0
DataInvalida = 1
HoraInvalida = 2
EquipamentoNaoEncontrado = 3
End Enum

Public Sub New()
With Me
.TableName = "DataTableRejeitados"
.Columns.Add("n_identificador", GetType(String))
.Columns.Add("data", GetType(String))
.Columns.Add("hora", GetType(String))
.Columns.Add("equipamento", GetType(String))
.Columns.Add("motivo", GetType(String))
End With
End Sub

Public Sub IncluirLinha(ByVal NIdentificador As String, ByVal Data As String, ByVal Hora As String, ByVal Equipamento As String, ByVal Motivo As TiposMotivos)
Dim Linha As DataRow = Me.NewRow
' Passed through TiraZerosEsquerda like the digital list, so both tables hold identifiers in the
' same form.
Linha("n_identificador") = TiraZerosEsquerda(NIdentificador)
Linha("data") = Data
Linha("hora") = Hora
Linha("equipamento") = Equipamento

' A Motivo outside the four named values matches no case and leaves motivo as DBNull.
Select Case Motivo
    Case TiposMotivos.DataInvalida
        Linha("motivo") = "Data inválida"
    Case TiposMotivos.EquipamentoNaoEncontrado
        Linha("motivo") = "Equipamento não encontrado"
    Case TiposMotivos.HoraInvalida
        Linha("motivo") = "Hora inválida"
    Case TiposMotivos.NumeroNaoEncontrado
        Linha("motivo") = "Número não encontrado"
End Select

Me.Rows.Add(Linha)
End Sub

End Class
