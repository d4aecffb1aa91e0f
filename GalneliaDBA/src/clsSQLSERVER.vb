Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Globalization

''' <summary>SQL Server (System.Data.SqlClient). The callers' SQL is already its dialect.</summary>
Public Class clsSQLSERVER
    Inherits clsBANCO_ADO

    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

    Protected Overrides ReadOnly Property Fabrica As DbProviderFactory
        Get
            Return SqlClientFactory.Instance
        End Get
    End Property

    ''' <summary>'yyyyMMdd [HH:mm:ss]', read the same way whatever the server's language.</summary>
    Public Overrides Function DataSQL(ByVal Data As Date) As String
        Return "'" & Data.ToString(If(Data.TimeOfDay = TimeSpan.Zero, "yyyyMMdd", "yyyyMMdd HH:mm:ss"), CultureInfo.InvariantCulture) & "'"
    End Function

End Class
