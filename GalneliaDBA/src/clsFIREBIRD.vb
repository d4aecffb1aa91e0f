Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Firebird 3 (FirebirdSql.Data.FirebirdClient). Translates the callers' SQL Server flavoured text into
''' Firebird's, runs stored procedures as EXECUTE PROCEDURE and creates the database file for a script.
''' </summary>
Public Class clsFIREBIRD
    Inherits clsBANCO_ADO

    ''' <summary>isc_io_error: the database file can't be opened (it does not exist).</summary>
    Private Const ERRO_ARQUIVO As Integer = 335544344

    ''' <summary>Enlist=false: the connection takes no part in an ambient transaction (Mono's WCF leaves one open on the
    ''' thread that hosts or calls a service, and a connection enlisted in it would never commit).</summary>
    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(New FbConnectionStringBuilder(ConnectionString) With {.Enlist = False}.ToString())
    End Sub

    Protected Overrides ReadOnly Property Fabrica As DbProviderFactory
        Get
            Return FirebirdClientFactory.Instance
        End Get
    End Property

    ''' <summary>
    ''' What the callers write and Firebird can't parse: ucase(), len(), day()/month()/year(), getdate(), current_date - column,
    ''' N'...' literals, "+" joining text, and the row limit TopRegs (SELECT FIRST n). A "+" becomes "||" when
    ''' one operand is a text literal; otherwise, unless SinalMaisNumero marks the SQL as arithmetic, when
    ''' no operand is a number. Text inside quotes is never touched.
    ''' </summary>
    Protected Overrides Function TraduzSQL(ByVal ComandoSQL As String, ByVal SinalMaisNumero As Boolean, ByVal TopRegs As Integer) As String
        Dim SQL As String = ComandoSQL
        Dim Mascara As String = MascaraLiterais(SQL)
        Substitui(SQL, Mascara, "(?<![\w$])N(?=')", Function(m) "")
        Substitui(SQL, Mascara, "\bucase\s*\(", Function(m) "upper(")
        Substitui(SQL, Mascara, "\blen\s*\(", Function(m) "char_length(")
        Substitui(SQL, Mascara, "\bgetdate\s*\(\s*\)", Function(m) "current_timestamp")
        ' DATE minus a TIMESTAMP column is no Firebird arithmetic: "current_date - coluna" becomes the whole days between them.
        Substitui(SQL, Mascara, "\bcurrent_date\s*-\s*([a-z_][\w$]*(?:\.[a-z_][\w$]*)?)", Function(m) "datediff(day from " & m.Groups(1).Value & " to current_date)")
        Substitui(SQL, Mascara, "(?<!\.)\b(day|month|year)\s*\(", Function(m) "extract(" & m.Groups(1).Value & " from ")
        Substitui(SQL, Mascara, "\+", Function(m) If(EConcatenacao(Mascara, m.Index, SinalMaisNumero), "||", "+"))
        If TopRegs > 0 Then
            Substitui(SQL, Mascara, "^(\s*\(?\s*select)\b", Function(m) m.Value & " FIRST " & TopRegs.ToString)
        End If
        Return SQL
    End Function

    ''' <summary>The SQL with the text inside quotes (and comments) hidden, so that patterns only see SQL.</summary>
    Private Shared Function MascaraLiterais(ByVal SQL As String) As String
        Dim Mascara As New StringBuilder(SQL)
        Dim i As Integer = 0
        While i < SQL.Length
            Dim Fim As Integer = -1
            If SQL(i) = "'"c OrElse SQL(i) = """"c Then
                Fim = SQL.IndexOf(SQL(i), i + 1)
                If Fim < 0 Then Fim = SQL.Length
                For j As Integer = i + 1 To Fim - 1
                    Mascara(j) = ChrW(1)
                Next
            ElseIf SQL(i) = "-"c AndAlso i + 1 < SQL.Length AndAlso SQL(i + 1) = "-"c Then
                Fim = SQL.IndexOf(vbLf, i)
                If Fim < 0 Then Fim = SQL.Length
                For j As Integer = i To Fim - 1
                    Mascara(j) = " "c
                Next
            End If
            i = If(Fim < 0, i + 1, Fim + 1)
        End While
        Return Mascara.ToString
    End Function

    ''' <summary>Replaces each match found in the mask, at the same place in the SQL and in the mask.</summary>
    Private Shared Sub Substitui(ByRef SQL As String, ByRef Mascara As String, ByVal Padrao As String, ByVal Novo As Func(Of Match, String))
        Dim NovoSQL As New StringBuilder
        Dim NovaMascara As New StringBuilder
        Dim Ultimo As Integer = 0
        For Each m As Match In Regex.Matches(Mascara, Padrao, RegexOptions.IgnoreCase)
            Dim Texto As String = Novo(m)
            NovoSQL.Append(SQL, Ultimo, m.Index - Ultimo).Append(Texto)
            NovaMascara.Append(Mascara, Ultimo, m.Index - Ultimo).Append(Texto)
            Ultimo = m.Index + m.Length
        Next
        SQL = NovoSQL.Append(SQL, Ultimo, SQL.Length - Ultimo).ToString
        Mascara = NovaMascara.Append(Mascara, Ultimo, Mascara.Length - Ultimo).ToString
    End Sub

    ''' <summary>Whether the "+" at Posicao joins text (see TraduzSQL).</summary>
    Private Shared Function EConcatenacao(ByVal Mascara As String, ByVal Posicao As Integer, ByVal SinalMaisNumero As Boolean) As Boolean
        Dim Antes As String = Mascara.Substring(0, Posicao).TrimEnd()
        Dim Depois As String = Mascara.Substring(Posicao + 1).TrimStart()
        If Antes = "" OrElse "(,=<>+-*/|".IndexOf(Antes(Antes.Length - 1)) >= 0 Then Return False ' unary sign
        If Antes.EndsWith("'") OrElse Depois.StartsWith("'") Then Return True
        If SinalMaisNumero Then Return False
        Return Not (Regex.IsMatch(Antes, "(^|[^\w.])\d+(\.\d+)?$") OrElse Regex.IsMatch(Depois, "^\d"))
    End Function

    ''' <summary>EXECUTE PROCEDURE nome(@p1, @p2 ...), the parameters in the order given.</summary>
    Protected Overrides Function ExecutaStoredProcedure(ByVal Nome As String, ByVal Parametros As List(Of Campo)) As Integer
        Dim SQL As String = "EXECUTE PROCEDURE " & Nome
        If Parametros.Count > 0 Then SQL &= "(" & String.Join(", ", Parametros.Select(Function(p) MarcadorParametro(p.Nome))) & ")"
        Return Executa(SQL, Parametros, CommandType.Text)
    End Function

    ''' <summary>
    ''' Opens the script's database (NomeBancoCriacao when the connection names none); when its file does
    ''' not exist yet, creates it with charset WIN1252.
    ''' </summary>
    Protected Overrides Function AbreConexaoScript(ByVal NomeBancoCriacao As String) As DbConnection
        Dim Dados As New FbConnectionStringBuilder(StringConexao)
        If String.IsNullOrEmpty(Dados.Database) Then Dados.Database = NomeBancoCriacao
        Try
            Return AbreConexao(Dados.ConnectionString)
        Catch ex As FbException When ex.ErrorCode = ERRO_ARQUIVO
            Dados.Charset = "WIN1252"
            FbConnection.CreateDatabase(Dados.ConnectionString, 16384, True, False)
            OnMensagem("CREATE DATABASE '" & Dados.Database & "'", "Banco de dados criado", False)
            Return AbreConexao(Dados.ConnectionString)
        End Try
    End Function

    ''' <summary>isql commands a script may hold; each statement commits by itself here.</summary>
    Protected Overrides Function ComandoIgnoradoScript(ByVal ComandoSQL As String) As Boolean
        Return Regex.IsMatch(ComandoSQL, "^(SET\s+(SQL\s+DIALECT|NAMES|AUTODDL)\b|COMMIT(\s+WORK)?$)", RegexOptions.IgnoreCase)
    End Function

End Class
