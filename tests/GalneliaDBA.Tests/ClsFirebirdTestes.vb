Imports Galnelia.DBA
Imports Xunit

''' <summary>
''' BancoFirebird is one fixture for the whole class. It records Mensagens and Tabelas while it runs
''' the creation script, and the tests read them afterwards.
''' </summary>
Public Class ClsFirebirdTestes
    Implements IClassFixture(Of BancoFirebird)

    Private ReadOnly Banco As BancoFirebird
    Private ReadOnly db As IDBConnection

    ''' <summary>
    ''' Each test gets its own clsFIREBIRD over the shared database.
    ''' </summary>
    Public Sub New(ByVal Banco As BancoFirebird)
        Me.Banco = Banco
        db = New clsFIREBIRD(Banco.Conexao)
    End Sub

    ''' <summary>
    ''' The row with codigo 'A1' comes from the creation script, so its id is looked up each time.
    ''' </summary>
    Private Function IdJoao() As Integer
        Return CInt(db.RetornaTabela("select id from pessoas where codigo = 'A1'").Rows(0)("id"))
    End Function

    <Fact>
    Public Sub ScriptCriaOBancoReportaOErroESegue()
        ' Each message is used as statement text (Item1), message (Item2) and error flag (Item3).
        ' Exactly one error, the CREATE TABLE that fails, is expected, and the script carries on
        ' after it.
        Assert.Contains(Banco.Mensagens, Function(m) m.Item2 = "Banco de dados criado" AndAlso Not m.Item3)
        Dim Erros = Banco.Mensagens.Where(Function(m) m.Item3).ToList()
        Assert.Single(Erros)
        Assert.StartsWith("CREATE TABLE falha", Erros(0).Item1)
        ' the statements after the error ran: the row, the procedure (SET TERM block) and the select
        Assert.Contains(Banco.Mensagens, Function(m) m.Item1.StartsWith("CREATE PROCEDURE spo_soma_acessos") AndAlso Not m.Item3)
        ' The name holds a ";" inside a literal, so the script was not split at that semicolon.
        Assert.Equal("João; da Silva", Banco.Tabelas.Single().Rows(0)("nome"))
        ' The database must use WIN1252. The column is fixed-width, hence the Trim.
        Assert.Equal("WIN1252", db.RetornaTabela("select rdb$character_set_name from rdb$database").Rows(0)(0).ToString.Trim())
    End Sub

    <Fact>
    Public Sub InsereAlteraExcluiPeloConstrutor()
        ' The builder runs in order Inicia_*, then Insere_Campo and Insere_Where, then Atualiza,
        ' which returns the number of rows affected.
        db.Inicia_Insert("pessoas")
        db.Insere_Campo("codigo", "B2", TiposCampos.Texto)
        db.Insere_Campo("nome", "Ana D'Avila", TiposCampos.Texto)
        db.Insere_Campo("nascimento", New Date(1990, 12, 1), TiposCampos.Data)
        db.Insere_Campo("ativo", True, TiposCampos.Logico)
        db.Insere_Campo("foto", New Byte() {1, 2, 3}, TiposCampos.Imagem)
        db.Insere_Campo("acessos", DBNull.Value, TiposCampos.Inteiro)
        Assert.Equal(1, db.Atualiza())
        Dim id As Integer = db.RetornaUltimoID("pessoas")

        db.Inicia_Update("pessoas")
        db.Insere_Campo("ativo", False, TiposCampos.Logico)
        db.Insere_Campo("acessos", Integer.MinValue, TiposCampos.Inteiro) ' "none chosen", as the forms pass it
        ' The "in" operator takes a literal list. -1 matches nothing, so exactly one row changes.
        db.Insere_Where("id", "(" & id & ", -1)", TiposCampos.Inteiro, "in")
        Assert.Equal(1, db.Atualiza())
        Dim Linha As DataRow = db.RetornaTabela("select * from pessoas where id = " & id).Rows(0)
        Assert.Equal("Ana D'Avila", Linha("nome"))
        Assert.Equal(New Date(1990, 12, 1), Linha("nascimento"))
        ' Logico is stored as a smallint, so False reads back as 0S.
        Assert.Equal(0S, Linha("ativo"))
        Assert.Equal(New Byte() {1, 2, 3}, CType(Linha("foto"), Byte()))
        Assert.True(IsDBNull(Linha("acessos")))

        db.Inicia_Delete("pessoas")
        ' The operator passes through with its spaces, and "B%" must match only the row inserted
        ' above.
        db.Insere_Where("codigo", "B%", TiposCampos.Texto, " LIKE ")
        Assert.Equal(1, db.Atualiza())
        Assert.False(db.TemRegistros("select id from pessoas where id = " & id, 0))
    End Sub

    <Fact>
    Public Sub SelectComParametros()
        db.PreparaSelectComando("select nome from pessoas where ucase(nome) = @nome and ativo = @ativo", DBAbstractions.ConexaoDB.Principal)
        db.Insere_Parametro("@nome", "JOÃO; DA SILVA", TiposCampos.Texto)
        db.Insere_Parametro("@ativo", True, TiposCampos.Logico)
        Assert.Equal("João; da Silva", db.RetornaSelectComando().Rows.Cast(Of DataRow).Single()("nome"))
        ' Columns are named as SQL Server names them (a grid under Mono finds a column by its exact name).
        Dim Colunas = db.RetornaTabela("select id, nome as NomePessoa from pessoas").Columns
        ' Firebird uppercases unquoted identifiers, yet the expected names keep the case written
        ' in the select.
        Assert.Equal({"id", "NomePessoa"}, {Colunas(0).ColumnName, Colunas(1).ColumnName})
    End Sub

    <Fact>
    Public Sub TraduzOTextoDoSQLServer()
        ' SQL Server syntax is translated: "+" joins text, N'' is dropped, and len, day, month and
        ' ucase become Firebird functions. Text inside quotes is left alone. João's row has
        ' nascimento on day 15 of month 3.
        Dim Linha As DataRow = db.RetornaTabela(
            "select codigo + ' - ' + nome as rotulo, N'x' + codigo as n, id + 1 as seguinte, len(codigo) as tam, " &
            "day(nascimento) as dia, month(nascimento) as mes, 'a + b ucase(x) len(' as lit " &
            "from pessoas where ucase(codigo) = 'a1'").Rows(0)
        Assert.Equal("A1 - João; da Silva", Linha("rotulo"))
        Assert.Equal("xA1", Linha("n"))
        Assert.Equal(IdJoao() + 1, CInt(Linha("seguinte")))
        Assert.Equal(2, CInt(Linha("tam")))
        Assert.Equal(15, CInt(Linha("dia")))
        Assert.Equal(3, CInt(Linha("mes")))
        Assert.Equal("a + b ucase(x) len(", Linha("lit"))
        ' SinalMaisNumero: "+" is arithmetic; TopRegs: SELECT FIRST n
        Assert.Equal(315, CInt(db.RetornaTabela("select DAY(nascimento) + (100 * MONTH(nascimento)) from pessoas where codigo = 'A1'", True, 0).Rows(0)(0)))
        ' On the line above, True keeps "+" arithmetic, so 15 + 100 * 3 = 315. Here the 2 caps the
        ' result at two rows through SELECT FIRST.
        Assert.Equal(2, db.RetornaTabela("select rdb$relation_name from rdb$relations", 2).Rows.Count)
    End Sub

    <Fact>
    Public Sub ExecutaStoredProcedure()
        Dim id As Integer = IdJoao()
        Dim Antes As Integer = CInt(db.RetornaTabela("select acessos from pessoas where id = " & id).Rows(0)(0))
        ' The parameters carry the "@" prefix. Atualiza runs the procedure, which adds
        ' @Vquantidade (2) to acessos.
        db.Inicia_StoredProcedure("spo_soma_acessos")
        db.Insere_Parametro("@Vid", id, TiposCampos.Inteiro)
        db.Insere_Parametro("@Vquantidade", 2, TiposCampos.Inteiro)
        db.Atualiza()
        Assert.Equal(Antes + 2, CInt(db.RetornaTabela("select acessos from pessoas where id = " & id).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AntiSQLInSoRecusaInjecao()
        ' Apostrophes in names, doubled quotes and semicolons are accepted. A quote followed by
        ' "or", a "; drop", a ") union" or a "--" comment is refused.
        Assert.False(db.AntiSQLIn("Rede D'Or"))
        Assert.False(db.AntiSQLIn("Sant''Anna; recepção"))
        Assert.True(db.AntiSQLIn("x' or 1=1"))
        Assert.True(db.AntiSQLIn("a'; drop table pessoas"))
        Assert.True(db.AntiSQLIn("a') union select senha from usuarios"))
        Assert.True(db.AntiSQLIn("nome -- resto"))
    End Sub

End Class
