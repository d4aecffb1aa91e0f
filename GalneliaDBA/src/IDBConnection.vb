''' <summary>
''' The data layer every part goes through: a builder for INSERT/UPDATE/DELETE and stored procedures,
''' parameterised selects and plain selects returning DataTables, and script execution.
''' One implementation per engine (clsFIREBIRD, clsSQLSERVER, clsORACLE, clsMS_ORACLE, clsACCESS, clsSQLCE).
''' </summary>
Public Interface IDBConnection

    ''' <summary>
    ''' In clsBANCO_ADO this is raised during ExecutaScript: once for each statement run, with Erro
    ''' True for each failure and for a cancel, and with an empty Comando when the connection can't
    ''' be opened.
    ''' </summary>
    Event Mensagem(ByVal Comando As String, ByVal Descricao As String, ByVal Erro As Boolean)
    ''' <summary>
    ''' Carries the rows of each SELECT or WITH statement run by ExecutaScript, raised right after
    ''' that statement's Mensagem.
    ''' </summary>
    Event RecebeTabela(ByVal xDT As DataTable)

    Property TimeOutResposta As Integer

    Sub Inicia_Insert(ByVal Tabela As String)
    Sub Inicia_Update(ByVal Tabela As String)
    Sub Inicia_Delete(ByVal Tabela As String)
    Sub Inicia_StoredProcedure(ByVal Nome As String)
    Sub Insere_Campo(ByVal Campo As String, ByVal Valor As Object, Optional ByVal Tipo As TiposCampos = TiposCampos.Texto)
    Sub Insere_Where(ByVal Campo As String, ByVal Valor As Object, ByVal Tipo As TiposCampos, Optional ByVal Operador As String = "=")
    Sub Insere_Where(ByVal Campo As String, ByVal Valor As Object)
    Sub Insere_Parametro(ByVal Nome As String, ByVal Valor As Object, ByVal Tipo As TiposCampos)
    ''' <summary>
    ''' Runs whatever the last Inicia_* call set up. The queued fields are not cleared, so a second
    ''' call repeats the same command.
    ''' </summary>
    Function Atualiza() As Integer

    Function RetornaTabela(ByVal ComandoSQL As String, Optional ByVal TopRegs As Integer = 0) As DataTable
    Function RetornaTabela(ByVal ComandoSQL As String, ByVal SinalMaisNumero As Boolean, ByVal TopRegs As Integer) As DataTable
    Function TemRegistros(ByVal ComandoSQL As String, Optional ByVal TopRegs As Integer = 0) As Boolean
    ''' <summary>
    ''' Clears any queued parameters, so call it first, then Insere_Parametro for each placeholder,
    ''' then RetornaSelectComando.
    ''' </summary>
    Sub PreparaSelectComando(ByVal ComandoSQL As String, Optional ByVal TopRegs As Integer = 0)
    Function RetornaSelectComando() As DataTable
    Function RetornaUltimoID(ByVal Tabela As String, Optional ByVal Campo As String = "") As Integer

    Function DataSQL(ByVal Data As Date) As String
    Function ValorSQL(ByVal Valor As String) As String
    Function BooleanSQL(ByVal Valor As Boolean) As String
    Function CorrigeAspasSQL(ByVal Texto As String) As String
    Function AntiSQLIn(ByVal Texto As String) As Boolean

    Sub ExecutaScript(ByVal Comandos As String, ByVal NomeBancoCriacao As String)
    Sub CancelaExecucaoScript()

End Interface
