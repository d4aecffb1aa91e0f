Imports System.Data.DataTable
Imports Galnelia.DBA

''' <summary>
''' Wraps one IDBConnection created from the session, forwarding queries, SQL literal formatting,
''' parameterised selects and script runs, and relaying the connection's events to its own
''' listeners.
''' </summary>
Public Class Consultas

    Public Event Mensagem(ByVal Comando As String, ByVal Descricao As String, ByVal Erro As Boolean)
    Public Event RecebeTabela(ByVal xDT As Data.DataTable)

    ''' <summary>
    ''' One connection per instance, shared by every call below. WithEvents lets the handlers at the
    ''' end receive its events.
    ''' </summary>
    Private WithEvents xDB As IDBConnection

    Public Sub New(ByRef SessaoAtual As Sessao)
        xDB = Cria_Database(SessaoAtual)
    End Sub

    Public Function RetornaTabela(ByVal comandoSQL As String, Optional TopRegs As Integer = 0, Optional ByVal SinalMaisNUmero As Boolean = False) As DataTable
        Try
            ' The arguments are passed in a different order than this method takes them:
            ' SinalMaisNUmero goes before TopRegs. The Catch rethrows unchanged.
            Return xDB.RetornaTabela(comandoSQL, SinalMaisNUmero, TopRegs)
        Catch ex As System.Exception
            Throw
        End Try
    End Function

    Public Function DataSQL(ByVal data As Date) As String
        Return xDB.DataSQL(data)
    End Function

    Public Function ValorSQL(ByVal valor As String) As String
        Return xDB.ValorSQL(valor)
    End Function

    Public Function BooleanSQL(ByVal valor As Boolean) As String
        Return xDB.BooleanSQL(valor)
    End Function

    Public Function TemRegistros(ByVal comandoSQL As String, Optional TopRegs As Integer = 0) As Boolean
        Try
            Return xDB.TemRegistros(comandoSQL, TopRegs)
        Catch ex As System.Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns False both when AntiSQLIn answers False and when it throws, so a failure cannot be
    ''' told apart from a negative result.
    ''' </summary>
    Public Function TestaAntiSQLInjection(ByVal texto As String) As Boolean
        Try
            Return xDB.AntiSQLIn(texto)
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Meant to be followed by Insere_Parametro for each parameter and then RetornaSelectComando.
    ''' The prepared command lives in the shared xDB between these calls.
    ''' </summary>
    Public Sub PreparaSelectComando(ByVal xSQL As String, Optional TopRegs As Integer = 0)
        xDB.PreparaSelectComando(xSQL, TopRegs)
    End Sub

    Public Sub Insere_Parametro(ByVal xNOME_CAMPO As String, ByVal xVALOR As Object, ByVal xTipoCampo As TiposCampos)
        xDB.Insere_Parametro(xNOME_CAMPO, xVALOR, xTipoCampo)
    End Sub

    Public Function RetornaSelectComando() As DataTable
        Return xDB.RetornaSelectComando()
    End Function

    Public Sub CancelaExecucaoScript()
        xDB.CancelaExecucaoScript()
    End Sub

    ''' <summary>
    ''' Forwards to ExecutaScript. CancelaExecucaoScript acts on this same connection.
    ''' </summary>
    Public Sub ExecutaScripts(ByVal Comandos As String, Optional ByVal NomeBancoCriacao As String = "")
        xDB.ExecutaScript(Comandos, NomeBancoCriacao)
    End Sub

    ''' <summary>
    ''' Re-raises the connection's events unchanged, so callers subscribe to Consultas instead of
    ''' the inner connection.
    ''' </summary>
    Private Sub xDB_Mensagem(Comando As String, Descricao As String, Erro As Boolean) Handles xDB.Mensagem
        RaiseEvent Mensagem(Comando, Descricao, Erro)
    End Sub

    Private Sub xDB_RecebeTabela(xDT As DataTable) Handles xDB.RecebeTabela
        RaiseEvent RecebeTabela(xDT)
    End Sub

End Class
