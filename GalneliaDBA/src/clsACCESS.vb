Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Globalization

''' <summary>Access/Jet (System.Data.OleDb, a Windows provider): parameters are positional "?".</summary>
Public Class clsACCESS
    Inherits clsBANCO_ADO

    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

    Protected Overrides ReadOnly Property Fabrica As DbProviderFactory
        Get
            Return OleDbFactory.Instance
        End Get
    End Property

    ''' <summary>
    ''' OleDb binds parameters by position, so the name is dropped. The values must be added in the
    ''' order their marks appear in the text, and Atualiza's p0, p1 ... numbering keeps that order.
    ''' </summary>
    Protected Overrides Function MarcadorParametro(ByVal Nome As String) As String
        Return "?"
    End Function

    Public Overrides Function DataSQL(ByVal Data As Date) As String
        ' The time is always written, so midnight gives 00:00:00, unlike the base DataSQL. The
        ' invariant culture keeps "/" and ":" as separators whatever the machine's locale.
        Return "#" & Data.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#"
    End Function

    Public Overrides Function BooleanSQL(ByVal Valor As Boolean) As String
        Return If(Valor, "True", "False")
    End Function

End Class
