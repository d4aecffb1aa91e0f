Imports System.Data.Common

''' <summary>
''' SQL Server Compact. Its provider (System.Data.SqlServerCe) is not to be had here, so every connection
''' fails with a clear error.
''' </summary>
Public Class clsSQLCE
    Inherits clsBANCO_ADO

    Private Const SEM_PROVEDOR As String = "O provedor do SQL Server Compact (System.Data.SqlServerCe) não está disponível nesta instalação."

    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

    Protected Overrides ReadOnly Property Fabrica As DbProviderFactory
        Get
            Throw New NotSupportedException(SEM_PROVEDOR)
        End Get
    End Property

    Public Shared Sub CompactaBancoDados(ByVal ConnectionString As String)
        Throw New NotSupportedException(SEM_PROVEDOR)
    End Sub

End Class
