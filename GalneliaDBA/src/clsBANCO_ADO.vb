Imports System.Data.Common
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' The one ADO.NET implementation behind every engine class. An engine gives its provider factory and
''' overrides only what its SQL dialect does differently (row limit, date literal, parameter marks,
''' stored procedure call, script connection). Every command opens its own connection and closes it.
''' </summary>
Public MustInherit Class clsBANCO_ADO
    Implements IDBConnection

    ''' <summary>
    ''' Engine classes raise it through OnMensagem, because VB only lets the declaring class use
    ''' RaiseEvent.
    ''' </summary>
    Public Event Mensagem(ByVal Comando As String, ByVal Descricao As String, ByVal Erro As Boolean) Implements IDBConnection.Mensagem
    Public Event RecebeTabela(ByVal xDT As DataTable) Implements IDBConnection.RecebeTabela

    ''' <summary>
    ''' Nenhum is the state after construction and after PreparaSelectComando. Atualiza throws in
    ''' that state.
    ''' </summary>
    Protected Enum TiposComando
        Nenhum
        Insert
        Update
        Delete
        StoredProcedure
    End Enum

    ''' <summary>A field, a where condition or a parameter waiting for Atualiza / RetornaSelectComando.</summary>
    Protected Class Campo
        Public Nome As String
        Public Valor As Object
        Public Tipo As TiposCampos
        ''' <summary>
        ''' Set only for where entries, and already trimmed, so MontaWhere can compare it with "in".
        ''' </summary>
        Public Operador As String
    End Class

    ''' <summary>
    ''' Every command opens a fresh connection with this string. Engine classes read it to build the
    ''' connection a script runs on.
    ''' </summary>
    Protected ReadOnly StringConexao As String
    ''' <summary>
    ''' Given in seconds. CriaComando copies it into each command, so a change only affects commands
    ''' created afterwards.
    ''' </summary>
    Private mTimeOut As Integer = 30
    Private mTipoComando As TiposComando = TiposComando.Nenhum
    ''' <summary>
    ''' Holds a table name for insert, update and delete, and a procedure name for a stored
    ''' procedure.
    ''' </summary>
    Private mTabela As String
    ''' <summary>
    ''' Already translated by TraduzSQL. It stays Nothing until PreparaSelectComando is called.
    ''' </summary>
    Private mSelectSQL As String
    ''' <summary>
    ''' Read and written through Volatile, so a CancelaExecucaoScript call from another thread is
    ''' seen by the running script loop.
    ''' </summary>
    Private mCancelarScript As Boolean
    ''' <summary>
    ''' These three lists are shared builder state. Only IniciaComando clears them, so entries pile
    ''' up until the next Inicia_* or PreparaSelectComando call.
    ''' </summary>
    Private ReadOnly mCampos As New List(Of Campo)
    Private ReadOnly mWheres As New List(Of Campo)
    Private ReadOnly mParametros As New List(Of Campo)

    Protected Sub New(ByVal ConnectionString As String)
        StringConexao = ConnectionString
    End Sub

    ''' <summary>The engine's ADO.NET provider.</summary>
    Protected MustOverride ReadOnly Property Fabrica As DbProviderFactory

#Region "Dialeto (cada banco sobrescreve o que faz diferente)"

    ''' <summary>Turns the callers' SQL Server flavoured text into the engine's; here only the row limit (SELECT TOP n).</summary>
    Protected Overridable Function TraduzSQL(ByVal ComandoSQL As String, ByVal SinalMaisNumero As Boolean, ByVal TopRegs As Integer) As String
        ' A zero or negative TopRegs leaves the text unchanged. SinalMaisNumero is ignored here,
        ' and engine classes use it.
        If TopRegs <= 0 Then Return ComandoSQL
        ' Anchored at the start, so only a leading SELECT or SELECT DISTINCT gets the limit. For
        ' example, "select distinct nome from t" with 10 becomes "select distinct TOP 10 nome from
        ' t". Text that starts with "(" or WITH is left as it is.
        Return Regex.Replace(ComandoSQL, "^(\s*select(\s+distinct)?)\b", "$1 TOP " & TopRegs.ToString, RegexOptions.IgnoreCase)
    End Function

    ''' <summary>How a parameter is written in the SQL text.</summary>
    Protected Overridable Function MarcadorParametro(ByVal Nome As String) As String
        ' A leading "@" is trimmed first, so "id" and "@id" both give "@id".
        Return "@" & Nome.TrimStart("@"c)
    End Function

    ''' <summary>The DbParameter.ParameterName for a parameter.</summary>
    Protected Overridable Function NomeParametro(ByVal Nome As String) As String
        Return "@" & Nome.TrimStart("@"c)
    End Function

    ''' <summary>Runs a stored procedure with its parameters in the order given; returns the rows affected.</summary>
    Protected Overridable Function ExecutaStoredProcedure(ByVal Nome As String, ByVal Parametros As List(Of Campo)) As Integer
        ' Sends mParametros as the caller named them, through NomeParametro. mCampos and mWheres
        ' play no part.
        Return Executa(Nome, Parametros, CommandType.StoredProcedure)
    End Function

    ''' <summary>The connection a script runs on.</summary>
    Protected Overridable Function AbreConexaoScript(ByVal NomeBancoCriacao As String) As DbConnection
        ' Here NomeBancoCriacao is ignored and the script runs on the usual connection string.
        Return AbreConexao(StringConexao)
    End Function

    ''' <summary>True for a script statement that only a command-line tool understands (it is skipped).</summary>
    Protected Overridable Function ComandoIgnoradoScript(ByVal ComandoSQL As String) As Boolean
        Return False
    End Function

    Public Overridable Function DataSQL(ByVal Data As Date) As String Implements IDBConnection.DataSQL
        ' Midnight gives the date-only form "yyyy-MM-dd". Any other time adds " HH:mm:ss" in
        ' 24-hour form.
        Return "'" & Data.ToString(If(Data.TimeOfDay = TimeSpan.Zero, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture) & "'"
    End Function

    Public Overridable Function BooleanSQL(ByVal Valor As Boolean) As String Implements IDBConnection.BooleanSQL
        ' Gives 1/0, the same numbers ValorParametro sends for a Boolean parameter.
        Return If(Valor, "1", "0")
    End Function

#End Region

#Region "Comandos montados (insert, update, delete, procedure)"

    Public Property TimeOutResposta As Integer Implements IDBConnection.TimeOutResposta
        Get
            Return mTimeOut
        End Get
        Set(ByVal value As Integer)
            mTimeOut = value
        End Set
    End Property

    Private Sub IniciaComando(ByVal Tipo As TiposComando, ByVal Tabela As String)
        ' Each Inicia_* and PreparaSelectComando goes through here. Anything queued before that
        ' call is lost, so the Insere_* calls must come after it.
        mTipoComando = Tipo
        mTabela = Tabela
        mCampos.Clear()
        mWheres.Clear()
        mParametros.Clear()
    End Sub

    Public Sub Inicia_Insert(ByVal Tabela As String) Implements IDBConnection.Inicia_Insert
        IniciaComando(TiposComando.Insert, Tabela)
    End Sub

    Public Sub Inicia_Update(ByVal Tabela As String) Implements IDBConnection.Inicia_Update
        IniciaComando(TiposComando.Update, Tabela)
    End Sub

    Public Sub Inicia_Delete(ByVal Tabela As String) Implements IDBConnection.Inicia_Delete
        IniciaComando(TiposComando.Delete, Tabela)
    End Sub

    Public Sub Inicia_StoredProcedure(ByVal Nome As String) Implements IDBConnection.Inicia_StoredProcedure
        IniciaComando(TiposComando.StoredProcedure, Nome)
    End Sub

    Public Sub Insere_Campo(ByVal Campo As String, ByVal Valor As Object, Optional ByVal Tipo As TiposCampos = TiposCampos.Texto) Implements IDBConnection.Insere_Campo
        ' Kept in call order, which becomes the column order of the INSERT list and the SET list.
        mCampos.Add(New Campo With {.Nome = Campo, .Valor = Valor, .Tipo = Tipo})
    End Sub

    Public Sub Insere_Where(ByVal Campo As String, ByVal Valor As Object, ByVal Tipo As TiposCampos, Optional ByVal Operador As String = "=") Implements IDBConnection.Insere_Where
        ' Operador must not be Nothing, since Trim is called on it. It is written into the SQL as
        ' given, for example "<>" or "like".
        mWheres.Add(New Campo With {.Nome = Campo, .Valor = Valor, .Tipo = Tipo, .Operador = Operador.Trim()})
    End Sub

    Public Sub Insere_Where(ByVal Campo As String, ByVal Valor As Object) Implements IDBConnection.Insere_Where
        ' Defaults to Texto and the "=" operator.
        Insere_Where(Campo, Valor, TiposCampos.Texto)
    End Sub

    Public Sub Insere_Parametro(ByVal Nome As String, ByVal Valor As Object, ByVal Tipo As TiposCampos) Implements IDBConnection.Insere_Parametro
        ' Serves both stored procedures and PreparaSelectComando. The name is kept as given and
        ' later passes through NomeParametro.
        mParametros.Add(New Campo With {.Nome = Nome, .Valor = Valor, .Tipo = Tipo})
    End Sub

    ''' <summary>Runs the command begun by Inicia_*; returns the rows affected.</summary>
    Public Function Atualiza() As Integer Implements IDBConnection.Atualiza
        Dim SQL As New StringBuilder
        ' A fresh list on each call. NovoParametro numbers the values in the order their marks are
        ' written into the text.
        Dim Parametros As New List(Of Campo)
        Select Case mTipoComando
            Case TiposComando.Insert
                SQL.Append("INSERT INTO ").Append(mTabela).Append(" (")
                SQL.Append(String.Join(", ", mCampos.Select(Function(c) c.Nome)))
                SQL.Append(") VALUES (")
                ' Walks mCampos in the same order as the column list, so the i-th column gets
                ' p{i}. For example, fields nome and idade give "INSERT INTO t (nome, idade)
                ' VALUES (@p0, @p1)".
                SQL.Append(String.Join(", ", mCampos.Select(Function(c) NovoParametro(Parametros, c.Valor, c.Tipo))))
                SQL.Append(")")
            Case TiposComando.Update
                SQL.Append("UPDATE ").Append(mTabela).Append(" SET ")
                ' SET values are numbered first and MontaWhere continues the count. Two fields and
                ' one condition give "UPDATE t SET a = @p0, b = @p1 WHERE id = @p2", so the text
                ' order and the list order match, as positional markers need.
                SQL.Append(String.Join(", ", mCampos.Select(Function(c) c.Nome & " = " & NovoParametro(Parametros, c.Valor, c.Tipo))))
                ' With no Insere_Where calls no WHERE is added, and the UPDATE touches every row
                ' of the table.
                MontaWhere(SQL, Parametros)
            Case TiposComando.Delete
                SQL.Append("DELETE FROM ").Append(mTabela)
                ' The same holds here: with no conditions, every row is deleted.
                MontaWhere(SQL, Parametros)
            Case TiposComando.StoredProcedure
                ' Goes through the overridable ExecutaStoredProcedure with the caller's own
                ' parameter list. The p0.. numbering is not used.
                Return ExecutaStoredProcedure(mTabela, mParametros)
            Case Else
                Throw New InvalidOperationException("Nenhum comando iniciado (Inicia_Insert, Inicia_Update, Inicia_Delete ou Inicia_StoredProcedure).")
        End Select
        ' Executa opens and closes its own connection for this single command.
        Return Executa(SQL.ToString, Parametros, CommandType.Text)
    End Function

    ''' <summary>Adds a parameter p0, p1 ... to the list and returns its mark for the SQL text.</summary>
    Private Function NovoParametro(ByVal Parametros As List(Of Campo), ByVal Valor As Object, ByVal Tipo As TiposCampos) As String
        ' The name comes from the current count, so names are unique within one command and grow
        ' in text order.
        Dim Nome As String = "p" & Parametros.Count.ToString
        Parametros.Add(New Campo With {.Nome = Nome, .Valor = Valor, .Tipo = Tipo})
        ' The mark depends on the engine, for example "@p0" in the base class and "?" for Access.
        Return MarcadorParametro(Nome)
    End Function

    ''' <summary>The "in" operator takes a list written as "(3, 7, 12)": each item becomes a parameter.</summary>
    Private Sub MontaWhere(ByVal SQL As StringBuilder, ByVal Parametros As List(Of Campo))
        For i As Integer = 0 To mWheres.Count - 1
            Dim w As Campo = mWheres(i)
            ' Conditions are joined only with AND, and the first one gets WHERE.
            SQL.Append(If(i = 0, " WHERE ", " AND ")).Append(w.Nome).Append(" ").Append(w.Operador).Append(" ")
            If w.Operador.Equals("in", StringComparison.OrdinalIgnoreCase) Then
                ' The value must convert to a string. Parentheses are trimmed from the ends, then
                ' it is split on commas and each item trimmed. For example, "(3, 7, 12)" gives "id
                ' in (@p0, @p1, @p2)" when no earlier values exist. Each item goes as a string
                ' with the condition's Tipo.
                Dim Itens As String() = CStr(w.Valor).Trim().TrimStart("("c).TrimEnd(")"c).Split(","c)
                SQL.Append("(").Append(String.Join(", ", Itens.Select(Function(x) NovoParametro(Parametros, x.Trim(), w.Tipo)))).Append(")")
            Else
                ' Every other operator takes its value as a single parameter.
                SQL.Append(NovoParametro(Parametros, w.Valor, w.Tipo))
            End If
        Next
    End Sub

#End Region

#Region "Consultas"

    Public Function RetornaTabela(ByVal ComandoSQL As String, Optional ByVal TopRegs As Integer = 0) As DataTable Implements IDBConnection.RetornaTabela
        ' SinalMaisNumero is False here, so engines treat "+" by their default rule.
        Return RetornaTabela(ComandoSQL, False, TopRegs)
    End Function

    Public Function RetornaTabela(ByVal ComandoSQL As String, ByVal SinalMaisNumero As Boolean, ByVal TopRegs As Integer) As DataTable Implements IDBConnection.RetornaTabela
        ' The connection is closed when the Using ends. The filled DataTable stays usable
        ' afterwards.
        Using Conexao As DbConnection = AbreConexao(StringConexao)
            ' The translated text runs without parameters, so any values must already be written
            ' into ComandoSQL.
            Return PreencheTabela(Conexao, TraduzSQL(ComandoSQL, SinalMaisNumero, TopRegs), Nothing)
        End Using
    End Function

    Public Function TemRegistros(ByVal ComandoSQL As String, Optional ByVal TopRegs As Integer = 0) As Boolean Implements IDBConnection.TemRegistros
        ' The whole result is fetched before counting. Passing a TopRegs keeps that fetch small.
        Using Tabela As DataTable = RetornaTabela(ComandoSQL, TopRegs)
            Return Tabela.Rows.Count > 0
        End Using
    End Function

    ''' <summary>Keeps a select whose values come through Insere_Parametro (placeholders @nome); RetornaSelectComando runs it.</summary>
    Public Sub PreparaSelectComando(ByVal ComandoSQL As String, Optional ByVal TopRegs As Integer = 0) Implements IDBConnection.PreparaSelectComando
        ' Sets Nenhum and clears the lists, so only parameters added after this call reach
        ' RetornaSelectComando, and Atualiza now throws.
        IniciaComando(TiposComando.Nenhum, Nothing)
        ' Translated only once, here, with SinalMaisNumero False.
        mSelectSQL = TraduzSQL(ComandoSQL, False, TopRegs)
    End Sub

    Public Function RetornaSelectComando() As DataTable Implements IDBConnection.RetornaSelectComando
        Using Conexao As DbConnection = AbreConexao(StringConexao)
            ' Neither the text nor the parameters are cleared, so it can be called again with the
            ' same values.
            Return PreencheTabela(Conexao, mSelectSQL, mParametros)
        End Using
    End Function

    Public Function RetornaUltimoID(ByVal Tabela As String, Optional ByVal Campo As String = "") As Integer Implements IDBConnection.RetornaUltimoID
        ' Campo defaults to "id". Both names go straight into the text, and no row limit is
        ' applied.
        Using Resultado As DataTable = RetornaTabela("SELECT MAX(" & If(String.IsNullOrEmpty(Campo), "id", Campo) & ") FROM " & Tabela, 0)
            ' An empty table gives MAX = NULL, which returns 0, as does a result with no rows.
            If Resultado.Rows.Count = 0 OrElse IsDBNull(Resultado.Rows(0)(0)) Then Return 0
            ' CInt accepts the provider's numeric type (Int64, Decimal and so on) but throws for a
            ' value beyond the Integer range.
            Return CInt(Resultado.Rows(0)(0))
        End Using
    End Function

#End Region

#Region "Textos SQL"

    ''' <summary>A number typed with the Brazilian decimal comma, as SQL text.</summary>
    Public Function ValorSQL(ByVal Valor As String) As String Implements IDBConnection.ValorSQL
        ' Only commas change: "12,5" becomes "12.5". The text must carry no thousands separators.
        Return Valor.Replace(",", ".")
    End Function

    Public Function CorrigeAspasSQL(ByVal Texto As String) As String Implements IDBConnection.CorrigeAspasSQL
        ' Doubles each apostrophe, "a'b" → "a''b", for use inside a '...' literal.
        Return Texto.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Built once and shared. The first line catches comment marks, xp_ names and UNION SELECT. The
    ''' second catches a statement keyword after ";". The third catches a quote, optionally followed
    ''' by ")", then ";", a keyword, or OR/AND with a comparison. "x' or 1=1" matches the third
    ''' branch, while "D''Avila" matches none, because no keyword follows either quote.
    ''' </summary>
    Private Shared ReadOnly rxInjecao As New Regex(
        "--|/\*|\*/|\bxp_\w+|\bunion\s+(all\s+)?select\b" &
        "|;\s*(select|insert|update|delete|drop|alter|create|exec|execute|truncate|grant|revoke|shutdown|declare)\b" &
        "|'\s*\)*\s*(;|(union|select|insert|update|delete|drop|exec|execute|having|group|order)\b|(or|and)\s+\S+\s*(=|<|>|like\b|in\b|is\b))",
        RegexOptions.IgnoreCase)

    ''' <summary>
    ''' True when the text carries SQL injection: comment marks, a statement after ";", a quote closing a
    ''' literal and going on with SQL (' or 1=1, '; drop, ') union ...), UNION SELECT. A plain apostrophe
    ''' (D'Avila, Rede D'Or, text already doubled by CorrigeAspasSQL) passes.
    ''' </summary>
    Public Function AntiSQLIn(ByVal Texto As String) As Boolean Implements IDBConnection.AntiSQLIn
        ' Null or empty text counts as clean input and returns False.
        If String.IsNullOrEmpty(Texto) Then Return False
        Return rxInjecao.IsMatch(Texto)
    End Function

#End Region

#Region "Scripts"

    ''' <summary>Lets an engine class raise Mensagem.</summary>
    Protected Sub OnMensagem(ByVal Comando As String, ByVal Descricao As String, ByVal Erro As Boolean)
        RaiseEvent Mensagem(Comando, Descricao, Erro)
    End Sub

    Public Sub CancelaExecucaoScript() Implements IDBConnection.CancelaExecucaoScript
        ' Only sets the flag. The statement that is running finishes, and the loop stops before
        ' the next one.
        Threading.Volatile.Write(mCancelarScript, True)
    End Sub

    ''' <summary>
    ''' Runs a script statement by statement; each statement and each error raises Mensagem, and an error
    ''' does not stop the script. A select raises RecebeTabela with its rows.
    ''' </summary>
    Public Sub ExecutaScript(ByVal Comandos As String, ByVal NomeBancoCriacao As String) Implements IDBConnection.ExecutaScript
        Dim Conexao As DbConnection
        ' Cleared at the start, so a cancel requested before this call has no effect.
        Threading.Volatile.Write(mCancelarScript, False)
        Try
            Conexao = AbreConexaoScript(NomeBancoCriacao)
        Catch ex As Exception
            ' A connection failure is reported through Mensagem and is not thrown to the caller.
            RaiseEvent Mensagem("", "Falha ao conectar com banco de dados: " & ex.Message, True)
            Return
        End Try
        ' Unlike the other commands, the whole script shares this one connection, which is closed
        ' at the end.
        Using Conexao
            For Each ComandoSQL As String In SeparaComandos(Comandos)
                ' Checked before each statement, so the statement reported here is the first one
                ' that was not run.
                If Threading.Volatile.Read(mCancelarScript) Then
                    RaiseEvent Mensagem(ComandoSQL, "Execução cancelada", True)
                    Exit For
                End If
                ' A skipped statement raises no Mensagem.
                If ComandoIgnoradoScript(ComandoSQL) Then Continue For
                Try
                    ' A SELECT or WITH, optionally after "(", is filled into a table, and
                    ' everything else is run with ExecuteNonQuery. TraduzSQL is not applied to
                    ' script statements.
                    If Regex.IsMatch(ComandoSQL, "^\s*\(?\s*(select|with)\b", RegexOptions.IgnoreCase) Then
                        Dim Tabela As DataTable = PreencheTabela(Conexao, ComandoSQL, Nothing)
                        RaiseEvent Mensagem(ComandoSQL, Tabela.Rows.Count.ToString & " registro(s) retornado(s)", False)
                        RaiseEvent RecebeTabela(Tabela)
                    Else
                        Using Comando As DbCommand = CriaComando(Conexao, ComandoSQL, Nothing)
                            Dim Linhas As Integer = Comando.ExecuteNonQuery()
                            ' ExecuteNonQuery gives -1 for statements that change no rows (DDL,
                            ' for instance), so no count is shown then.
                            RaiseEvent Mensagem(ComandoSQL, "Comando executado com sucesso" & If(Linhas > 0, " (" & Linhas.ToString & " registro(s) afetado(s))", ""), False)
                        End Using
                    End If
                Catch ex As Exception
                    ' The error is reported and the loop goes on with the next statement.
                    RaiseEvent Mensagem(ComandoSQL, ex.Message, True)
                End Try
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Splits a script into statements: ";" ends one, "SET TERM x ;" changes the terminator (PSQL bodies),
    ''' a line holding only GO ends one. Comments are dropped; quoted text is kept as it is.
    ''' </summary>
    Protected Shared Function SeparaComandos(ByVal Script As String) As List(Of String)
        Dim Lista As New List(Of String)
        Dim Atual As New StringBuilder
        Dim Terminador As String = ";"
        ' Built with the current terminator, because the SET TERM line itself ends with the old
        ' one. \G anchors the match at i. With ";" in force, "SET TERM ^ ;" switches to "^", and
        ' "SET TERM ; ^" switches back.
        Dim rxSetTerm As New Regex("\G\s*SET\s+TERM\s+(\S+?)\s*" & Regex.Escape(Terminador), RegexOptions.IgnoreCase)
        ' \G anchors the match at i. Only spaces or tabs may surround GO before the end of the
        ' line, so "GOTO x" does not match, and the lookahead leaves the newline in place.
        Dim rxGo As New Regex("\G[ \t]*GO[ \t]*(?=\r?\n|$)", RegexOptions.IgnoreCase)
        Dim i As Integer = 0
        ' Trims the statement and adds it only when non-empty, so ";;" or a blank GO section adds
        ' no empty statement.
        Dim Fecha = Sub()
                        Dim s As String = Atual.ToString.Trim()
                        If s <> "" Then Lista.Add(s)
                        Atual.Clear()
                    End Sub
        While i < Script.Length
            Dim c As Char = Script(i)
            ' SET TERM is recognised only while no statement text has been collected, that is, at
            ' a statement's start.
            Dim m As Match = If(Atual.Length = 0, rxSetTerm.Match(Script, i), Match.Empty)
            If m.Success Then
                Terminador = m.Groups(1).Value
                ' Rebuilt so the next SET TERM is matched against the new terminator.
                rxSetTerm = New Regex("\G\s*SET\s+TERM\s+(\S+?)\s*" & Regex.Escape(Terminador), RegexOptions.IgnoreCase)
                i += m.Length
            ElseIf (i = 0 OrElse Script(i - 1) = vbLf) AndAlso rxGo.Match(Script, i).Success Then
                Fecha()
                ' Skips GO and its spacing. The newline that follows is then dropped as leading
                ' whitespace.
                i += rxGo.Match(Script, i).Length
            ElseIf c = "'"c OrElse c = """"c Then
                ' Quoted text is copied whole, so ";" and "--" inside it don't split or cut the
                ' statement. A doubled quote still works: 'a''b' copies as 'a' and then 'b',
                ' giving 'a''b' unchanged.
                Dim Fim As Integer = Script.IndexOf(c, i + 1)
                ' An unclosed quote runs to the end of the script.
                If Fim < 0 Then Fim = Script.Length - 1
                Atual.Append(Script, i, Fim - i + 1)
                i = Fim + 1
            ElseIf c = "-"c AndAlso i + 1 < Script.Length AndAlso Script(i + 1) = "-"c Then
                Dim Fim As Integer = Script.IndexOf(vbLf, i)
                ' The line comment is dropped up to the LF, which is kept.
                i = If(Fim < 0, Script.Length, Fim)
            ElseIf c = "/"c AndAlso i + 1 < Script.Length AndAlso Script(i + 1) = "*"c Then
                Dim Fim As Integer = Script.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(Fim < 0, Script.Length, Fim + 2)
                If Atual.Length > 0 Then Atual.Append(" "c)
            ElseIf String.CompareOrdinal(Script, i, Terminador, 0, Terminador.Length) = 0 Then
                Fecha()
                i += Terminador.Length
            Else
                ' Leading whitespace is skipped so Atual stays empty until a statement's first
                ' token, which keeps the SET TERM check working.
                If Atual.Length > 0 OrElse Not Char.IsWhiteSpace(c) Then Atual.Append(c)
                i += 1
            End If
        End While
        ' A final statement with no terminator is still added.
        Fecha()
        Return Lista
    End Function

#End Region

#Region "ADO.NET"

    Protected Function AbreConexao(ByVal Conexao As String) As DbConnection
        ' The caller owns the returned open connection. If Open fails, it is disposed before the
        ' exception goes on.
        Dim Nova As DbConnection = Fabrica.CreateConnection()
        Nova.ConnectionString = Conexao
        Try
            Nova.Open()
        Catch
            Nova.Dispose()
            Throw
        End Try
        Return Nova
    End Function

    Private Function CriaComando(ByVal Conexao As DbConnection, ByVal ComandoSQL As String, ByVal Parametros As List(Of Campo)) As DbCommand
        Dim Comando As DbCommand = Conexao.CreateCommand()
        Comando.CommandText = ComandoSQL
        ' Taken from TimeOutResposta at creation time.
        Comando.CommandTimeout = mTimeOut
        If Parametros IsNot Nothing Then
            For Each p As Campo In Parametros
                Dim Parametro As DbParameter = Comando.CreateParameter()
                Parametro.ParameterName = NomeParametro(p.Nome)
                Parametro.Value = ValorParametro(p.Valor, p.Tipo)
                ' The DbType is set only for NULLs and images. Other values let the provider infer
                ' it from their .NET type, so Nothing with Inteiro is sent as an Int32 NULL.
                If Parametro.Value Is DBNull.Value OrElse p.Tipo = TiposCampos.Imagem Then Parametro.DbType = TipoADO(p.Tipo)
                Comando.Parameters.Add(Parametro)
            Next
        End If
        Return Comando
    End Function

    ''' <summary>Nothing is NULL, and so are an empty Date (Nothing, Date.MinValue) and Integer.MinValue, which the
    ''' callers use for "no date" / "none chosen"; a Boolean is 1/0 (Logico columns are SMALLINT/bit); any other
    ''' value is sent as given.</summary>
    Private Shared Function ValorParametro(ByVal Valor As Object, ByVal Tipo As TiposCampos) As Object
        If Valor Is Nothing Then Return DBNull.Value
        ' A VB Date set to Nothing arrives boxed as Date.MinValue, so it lands here.
        If TypeOf Valor Is Date AndAlso CDate(Valor) = Date.MinValue Then Return DBNull.Value
        If TypeOf Valor Is Integer AndAlso CInt(Valor) = Integer.MinValue Then Return DBNull.Value
        ' Sent as Int16, the same type TipoADO gives Logico.
        If TypeOf Valor Is Boolean Then Return CShort(If(CBool(Valor), 1, 0))
        Return Valor
    End Function

    ''' <summary>
    ''' Texto, and any value not listed, maps to String.
    ''' </summary>
    Private Shared Function TipoADO(ByVal Tipo As TiposCampos) As DbType
        Select Case Tipo
            Case TiposCampos.Inteiro : Return DbType.Int32
            Case TiposCampos.Cifrao : Return DbType.Decimal
            Case TiposCampos.Data, TiposCampos.DataHora : Return DbType.DateTime
            Case TiposCampos.Logico : Return DbType.Int16
            Case TiposCampos.Imagem : Return DbType.Binary
            Case Else : Return DbType.String
        End Select
    End Function

    Protected Function Executa(ByVal ComandoSQL As String, ByVal Parametros As List(Of Campo), ByVal Tipo As CommandType) As Integer
        Using Conexao As DbConnection = AbreConexao(StringConexao)
            Using Comando As DbCommand = CriaComando(Conexao, ComandoSQL, Parametros)
                ' Set after the parameters are built, so the same builder serves both text and
                ' procedure calls.
                Comando.CommandType = Tipo
                Return Comando.ExecuteNonQuery()
            End Using
        End Using
    End Function

    Private Function PreencheTabela(ByVal Conexao As DbConnection, ByVal ComandoSQL As String, ByVal Parametros As List(Of Campo)) As DataTable
        Dim Tabela As New DataTable
        Using Comando As DbCommand = CriaComando(Conexao, ComandoSQL, Parametros)
            Using Adaptador As DbDataAdapter = Fabrica.CreateDataAdapter()
                Adaptador.SelectCommand = Comando
                ' The connection is already open, so the adapter uses it as it is.
                Adaptador.Fill(Tabela)
            End Using
        End Using
        ' Firebird gives unquoted names back folded to upper case. They are named as SQL Server names them:
        ' an alias as the SQL writes it ("AS Nome"), a column as the schema defines it (lower case), because a
        ' DataGridView under Mono finds a column by its exact name.
        For Each Coluna As DataColumn In Tabela.Columns
            ' Only names entirely in upper case are renamed, and this happens for every engine. On
            ' SQL Server, a column declared "CPF" also becomes "cpf" unless it is an alias in the
            ' SQL.
            If Coluna.ColumnName = Coluna.ColumnName.ToUpperInvariant() Then
                ' For "select c.nome as Cliente from t", Firebird returns CLIENTE and "as Cliente"
                ' restores it. The lookahead stops "as ClienteNome" from matching CLIENTE. A
                ' column ID with no alias becomes "id".
                Dim Apelido As Match = Regex.Match(ComandoSQL, "\bas\s+(" & Regex.Escape(Coluna.ColumnName) & ")(?![\w$])", RegexOptions.IgnoreCase)
                Coluna.ColumnName = If(Apelido.Success, Apelido.Groups(1).Value, Coluna.ColumnName.ToLowerInvariant())
            End If
        Next
        Return Tabela
    End Function

#End Region

End Class
