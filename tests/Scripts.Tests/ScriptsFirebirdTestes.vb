Imports System.IO
Imports System.Text.RegularExpressions
Imports Galnelia.DBA
Imports Xunit

Public Class ScriptsFirebirdTestes
    Implements IClassFixture(Of BancoCriado)

    Private ReadOnly Banco As BancoCriado
    Private ReadOnly db As IDBConnection

    Public Sub New(ByVal Banco As BancoCriado)
        Me.Banco = Banco
        db = New clsFIREBIRD(Banco.Conexao)
    End Sub

    <Fact>
    Public Sub ScriptsRodamSemErroEDeixamOsDadosIniciais()
        Assert.Equal(1, db.RetornaTabela("select id from registro_sistema_config").Rows.Count)
        Dim Usuario As DataTable = db.RetornaTabela("select id, administrador from usuarios where ucase(nome) = 'ADMIN'")
        Assert.Equal(2, CInt(Usuario.Rows(0)("id")))
        Assert.True(CBool(Usuario.Rows(0)("administrador")))
        ' the fixed ids come first, the next generated one after them
        db.Inicia_Insert("horarios")
        db.Insere_Campo("nome", "TESTE", TiposCampos.Texto)
        db.Atualiza()
        Assert.Equal(3, db.RetornaUltimoID("horarios"))
        ' account 1 is the company's cash account (ContasCorrentes, the consumption module's sales)
        Assert.Equal("CAIXA DA EMPRESA", db.RetornaTabela("select descricao from contas_correntes where id = 1").Rows(0)(0))
        db.Inicia_Insert("contas_correntes")
        db.Insere_Campo("descricao", "BANCO", TiposCampos.Texto)
        db.Atualiza()
        Assert.Equal(2, db.RetornaUltimoID("contas_correntes"))
    End Sub

    ''' <summary>Each table the code writes (Inicia_Insert / Inicia_Update), with the columns it sets, exists.</summary>
    <Fact>
    Public Sub TabelasEColunasGravadasPeloCodigoExistem()
        Dim Colunas As New HashSet(Of String)
        For Each Linha As DataRow In db.RetornaTabela("select trim(rdb$relation_name) || '.' || trim(rdb$field_name) from rdb$relation_fields").Rows
            Colunas.Add(Linha(0).ToString.ToLower)
        Next
        Dim Faltam As New List(Of String)
        For Each Arquivo As String In Directory.GetFiles(Banco.Raiz, "*.vb", SearchOption.AllDirectories)
            If Not Arquivo.Contains(Path.DirectorySeparatorChar & "src" & Path.DirectorySeparatorChar) Then Continue For
            Dim Tabela As String = Nothing
            For Each m As Match In Regex.Matches(File.ReadAllText(Arquivo), "Inicia_(Insert|Update|Delete|StoredProcedure)\(\s*""(\w+)""|Insere_Campo\(\s*""(\w+)""")
                If m.Groups(1).Success Then
                    Tabela = If(m.Groups(1).Value = "Insert" OrElse m.Groups(1).Value = "Update", m.Groups(2).Value.ToLower, Nothing)
                    If Tabela IsNot Nothing AndAlso Not Colunas.Contains(Tabela & ".id") Then Faltam.Add(Tabela)
                ElseIf Tabela IsNot Nothing AndAlso Not Colunas.Contains(Tabela & "." & m.Groups(3).Value.ToLower) Then
                    Faltam.Add(Tabela & "." & m.Groups(3).Value.ToLower)
                End If
            Next
        Next
        Assert.Empty(Faltam.Distinct())
    End Sub

    ''' <summary>The procedures the Firebird branch of GalneliaAcademia's Acessos calls, with the parameters it passes.</summary>
    <Fact>
    Public Sub ProcedimentosDeAcessosGravamEConfirmamOEvento()
        db.Inicia_StoredProcedure("spo_incluir_acessos")
        db.Insere_Parametro("@Vpessoa_id", 7, 1)
        db.Insere_Parametro("@Vdata", New Date(2024, 5, 10), 3)
        db.Insere_Parametro("@Vhora", 830, 1)
        db.Insere_Parametro("@Vequipamento_id", 3, 1)
        db.Insere_Parametro("@Vtipo_acesso", 1, 1)
        db.Insere_Parametro("@Vnegado", False, 4)
        db.Insere_Parametro("@Vconfirmado", False, 4)
        db.Insere_Parametro("@Vdescricao", "Entrada", 0)
        db.Insere_Parametro("@Vfuncao_equipamento_id", DBNull.Value, 1)
        db.Insere_Parametro("@Vperiferico", 0, 1)
        db.Atualiza()
        Dim ID As Integer = CInt(db.RetornaTabela("select id from eventos_acessos where pessoa_id = 7").Rows(0)("id"))

        db.Inicia_StoredProcedure("spo_confirmar_acessos")
        db.Insere_Parametro("@Vconfirmado", True, 4)
        db.Insere_Parametro("@Vdescricao", "Saida", 0)
        db.Insere_Parametro("@Vtipo_acesso", 2, 1)
        db.Insere_Parametro("@Vid", ID, 1)
        db.Atualiza()

        Dim Evento As DataRow = db.RetornaTabela("select * from eventos_acessos where id = " & ID).Rows(0)
        Assert.True(CBool(Evento("confirmado")))
        Assert.Equal("Saida", Evento("descricao"))
        Assert.Equal(2, CInt(Evento("tipo_acesso")))
        Assert.Equal(New Date(2024, 5, 10), CDate(Evento("data")))
    End Sub

End Class
