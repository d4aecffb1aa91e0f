Imports Galnelia.Comum
Imports Xunit

''' <summary>Sessao and the GalneliaComum classes on a Firebird database made from the configurator's scripts.</summary>
Public Class SessaoTestes
    Implements IClassFixture(Of SessaoTestes.Banco)

    ''' <summary>
    ''' This is an xUnit class fixture: one Banco is built per test class, so every test shares one
    ''' database and Dispose drops it after the last test. Tests therefore use config names of their
    ''' own.
    ''' </summary>
    Public Class Banco
        Implements IDisposable
        Public ReadOnly Conexao As String = BancoTeste.CriaBanco("comum_teste")
        Public Sub Dispose() Implements IDisposable.Dispose
            BancoTeste.ApagaBanco(Conexao)
        End Sub
    End Class

    ''' <summary>
    ''' xUnit makes a new SessaoTestes for each test, so each test gets a fresh Sessao pointed at
    ''' the shared database.
    ''' </summary>
    Private ReadOnly Sessao As New Sessao

    Public Sub New(ByVal b As Banco)
        Sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
        Sessao.ConexaoBancoDeDados = b.Conexao
        Sessao.CaminhoApp = IO.Path.GetTempPath()
    End Sub

    ''' <summary>
    ''' This counts rows instead of reading the value, to prove that a second save updates the row
    ''' in place. The name is concatenated into the SQL, so it is called only with fixed names.
    ''' </summary>
    Private Function Linhas(ByVal Nome As String) As Integer
        Return modPUBLICO.Cria_Database(Sessao).RetornaTabela("select valor from configs where nome = '" & Nome & "'").Rows.Count
    End Function

    <Fact>
    Public Sub SalvarConfigIncluiDepoisAlteraELerConfigIgnoraCaixa()
        ' A key that was never saved reads as an empty string.
        Assert.Equal("", Sessao.LerConfig("Teste_Config"))

        Sessao.SalvarConfig("Teste_Config", "primeiro")
        Assert.Equal("primeiro", Sessao.LerConfig("TESTE_CONFIG"))

        Sessao.SalvarConfig("Teste_Config", "segundo")
        Assert.Equal("segundo", Sessao.LerConfig("teste_config"))
        ' After two saves under the same name exactly one row exists: the second save changed the
        ' first row.
        Assert.Equal(1, Linhas("Teste_Config"))
    End Sub

    <Fact>
    Public Sub AntiSQLInRecusaNomeEValor()
        ' A value with a quote and a comment marker is refused outright, so no row is written at
        ' all.
        Sessao.SalvarConfig("Teste_Injecao", "x'; delete from configs --")
        Assert.Equal(0, Linhas("Teste_Injecao"))

        Sessao.SalvarConfig("Teste_Injecao", "ok")
        ' The injected name matches no row and returns "", while the plain name still finds the
        ' saved value.
        Assert.Equal("", Sessao.LerConfig("Teste_Injecao' or 1=1 --"))
        Assert.Equal("ok", Sessao.LerConfig("Teste_Injecao"))
    End Sub

    ''' <summary>The licence check stays in force: no key is accepted and each unregistered start is counted.</summary>
    <Fact>
    Public Sub SistemaNaoRegistradoContaAcessos()
        Assert.False(New RegistroSistema(Sessao).RegistraSistema(1, "QUALQUER-CHAVE"))
        Assert.False(Sessao.TestaRegistroSistema())
        Assert.False(Sessao.EhSistemaRegistrado())

        Dim db = modPUBLICO.Cria_Database(Sessao)
        Assert.Equal(0, db.RetornaTabela("select id from registro_sistema").Rows.Count)
        Dim Antes As Integer = CInt(db.RetornaTabela("select acessos from registro_sistema_config").Rows(0)(0))
        Sessao.TestaRegistroSistema()
        ' Each TestaRegistroSistema call adds one to acessos. The value comes back as text with
        ' one trailing space, so a count of 7 becomes "8 ".
        Assert.Equal((Antes + 1).ToString & " ", db.RetornaTabela("select acessos from registro_sistema_config").Rows(0)(0))
    End Sub

    ''' <summary>The bank remittance file (Boletos.GeraArquivo): "Valor Inteiro" writes the whole reais, "Valor Decimal" the cents.</summary>
    <Fact>
    Public Sub RemessaEscreveValorInteiroEDecimal()
        ' Account 1 gets layout VALORES with two fields: command 18 padded to "0000" and command
        ' 19 padded to "00". A boleto of 40.5 should therefore write "0040" followed by "50",
        ' giving "004050".
        modPUBLICO.Cria_Database(Sessao).ExecutaScript(
            "update contas_correntes set gera_boletos = 1, layout_boleto = 'VALORES' where id = 1;" &
            "insert into boletos_layouts (nome, comando, valor, ordem, secao, textos_maiusculo) values ('VALORES', 18, '0000', 1, 1, 0);" &
            "insert into boletos_layouts (nome, comando, valor, ordem, secao, textos_maiusculo) values ('VALORES', 19, '00', 2, 1, 0);" &
            "insert into pessoas (id, nome, classificacao_id, empresa_id, estado) values (50, 'ANA', 1, 1, 0);" &
            "insert into boletos (id, conta_corrente_id, data, valor, status) values (50, 1, current_date, 40.5, 0);" &
            "insert into contas_receber (pessoa_id, valor, vencimento, boleto_id) values (50, 40.5, current_date, 50)", "")
        Dim Arquivo As String = IO.Path.GetTempFileName()
        Assert.Equal(Boletos.RespostaGeracaoBoleto.OK, New Boletos(Sessao).GeraArquivo(1, Arquivo))
        ' Trim removes the line break that ends the record.
        Assert.Equal("004050", IO.File.ReadAllText(Arquivo).Trim())
        IO.File.Delete(Arquivo)
    End Sub

End Class
