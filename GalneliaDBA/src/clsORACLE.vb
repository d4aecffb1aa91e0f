' Fills in the clsBANCO_ADO overrides for Oracle. It supplies the provider factory and rewrites
' @name markers as :name, with an optional ROWNUM row limit. It builds parameter markers and names
' without the @ and writes dates through TO_DATE. clsMS_ORACLE adds nothing beyond its
' constructor.
Imports System.Data.Common
Imports System.Data.OracleClient
Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>Oracle (System.Data.OracleClient): parameters are :nome, the row limit is ROWNUM.</summary>
Public Class clsORACLE
    Inherits clsBANCO_ADO

    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

    Protected Overrides ReadOnly Property Fabrica As DbProviderFactory
        Get
            Return OracleClientFactory.Instance
        End Get
    End Property

    Protected Overrides Function TraduzSQL(ByVal ComandoSQL As String, ByVal SinalMaisNumero As Boolean, ByVal TopRegs As Integer) As String
        ' A quoted literal is matched whole first, so an @ inside quotes stays as it is: "WHERE a
        ' = @cod AND b = 'x@y'" becomes "WHERE a = :cod AND b = 'x@y'".
        Dim SQL As String = Regex.Replace(ComandoSQL, "'[^']*'|@(\w+)", Function(m) If(m.Groups(1).Success, ":" & m.Groups(1).Value, m.Value))
        ' The limit wraps the whole query, so the rows are counted after any ORDER BY inside it.
        ' TopRegs 10 gives "SELECT * FROM (...) WHERE ROWNUM <= 10", and zero or less leaves the
        ' SQL unchanged.
        If TopRegs > 0 Then SQL = "SELECT * FROM (" & SQL & ") WHERE ROWNUM <= " & TopRegs.ToString
        Return SQL
    End Function

    Protected Overrides Function MarcadorParametro(ByVal Nome As String) As String
        Return ":" & Nome.TrimStart("@"c)
    End Function

    Protected Overrides Function NomeParametro(ByVal Nome As String) As String
        Return Nome.TrimStart("@"c)
    End Function

    Public Overrides Function DataSQL(ByVal Data As Date) As String
        Return "TO_DATE('" & Data.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "', 'YYYY-MM-DD HH24:MI:SS')"
    End Function

End Class

''' <summary>Oracle through Microsoft's client: the same provider as clsORACLE.</summary>
Public Class clsMS_ORACLE
    Inherits clsORACLE

    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

End Class
