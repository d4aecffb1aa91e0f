Imports Galnelia.Comum
Imports Xunit

''' <summary>Sessao on a Firebird database made from the configurator's scripts.</summary>
Public Class SessaoTestes
    Implements IClassFixture(Of SessaoTestes.Banco)

    Public Class Banco
        Implements IDisposable
        Public ReadOnly Conexao As String = BancoTeste.CriaBanco("comum_teste")
        Public Sub Dispose() Implements IDisposable.Dispose
            BancoTeste.ApagaBanco(Conexao)
        End Sub
    End Class

    Private ReadOnly Sessao As New Sessao

    Public Sub New(ByVal b As Banco)
        Sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
        Sessao.ConexaoBancoDeDados = b.Conexao
        Sessao.CaminhoApp = IO.Path.GetTempPath()
    End Sub

    Private Function Linhas(ByVal Nome As String) As Integer
        Return modPUBLICO.Cria_Database(Sessao).RetornaTabela("select valor from configs where nome = '" & Nome & "'").Rows.Count
    End Function

    <Fact>
    Public Sub SalvarConfigIncluiDepoisAlteraELerConfigIgnoraCaixa()
        Assert.Equal("", Sessao.LerConfig("Teste_Config"))

        Sessao.SalvarConfig("Teste_Config", "primeiro")
        Assert.Equal("primeiro", Sessao.LerConfig("TESTE_CONFIG"))

        Sessao.SalvarConfig("Teste_Config", "segundo")
        Assert.Equal("segundo", Sessao.LerConfig("teste_config"))
        Assert.Equal(1, Linhas("Teste_Config"))
    End Sub

    <Fact>
    Public Sub AntiSQLInRecusaNomeEValor()
        Sessao.SalvarConfig("Teste_Injecao", "x'; delete from configs --")
        Assert.Equal(0, Linhas("Teste_Injecao"))

        Sessao.SalvarConfig("Teste_Injecao", "ok")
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
        Assert.Equal((Antes + 1).ToString & " ", db.RetornaTabela("select acessos from registro_sistema_config").Rows(0)(0))
    End Sub

End Class
