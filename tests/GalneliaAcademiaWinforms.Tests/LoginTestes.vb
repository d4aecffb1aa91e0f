Imports Galnelia.Comum
Imports Xunit

''' <summary>Um banco novo dos scripts do configurador para os testes do programa principal.</summary>
Public Class BancoPrincipal
    Implements IDisposable

    Public ReadOnly Conexao As String = BancoTeste.CriaBanco("principal")

    ''' <summary>A sessão como modPRINCIPAL.Inicia_APP a monta (com -con: ModuloConsumo).</summary>
    Public Function Sessao(ByVal Tipo As TiposSistema) As Sessao
        Dim s As New Sessao()
        s.TipoSistema = Tipo
        s.CaminhoApp = AppDomain.CurrentDomain.BaseDirectory
        s.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
        s.ConexaoBancoDeDados = Conexao
        Return s
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        BancoTeste.ApagaBanco(Conexao)
    End Sub
End Class

''' <summary>O botão OK do frmLOGIN: Usuarios.TentaLogin com o primeiro usuário dos scripts.</summary>
Public Class LoginTestes
    Implements IClassFixture(Of BancoPrincipal)

    Private Const PrimeiroUsuario As String = "ADMIN"
    Private Const SenhaPrimeiroUsuario As String = "admin"

    Private ReadOnly banco As BancoPrincipal

    Public Sub New(ByVal b As BancoPrincipal)
        banco = b
    End Sub

    <Fact>
    Public Sub SenhaCertaEntraESenhaErradaERecusada()
        Dim us As New Usuarios(banco.Sessao(TiposSistema.SistemaPrincipal))
        Dim dados As Usuarios.stuUSUARIOS = Nothing

        Assert.Equal(Usuarios.ResultadoLoginUsuario.OK, us.TentaLogin(PrimeiroUsuario, SenhaPrimeiroUsuario, dados))
        Assert.True(dados.ID > 0)

        Dim outro As Usuarios.stuUSUARIOS = Nothing
        Assert.Equal(Usuarios.ResultadoLoginUsuario.SenhaIncorreta, us.TentaLogin(PrimeiroUsuario, SenhaPrimeiroUsuario & "x", outro))
        Assert.Equal(0, outro.ID)

        ' O primeiro usuário dos scripts, SYSTEM, não entra.
        Assert.Equal(Usuarios.ResultadoLoginUsuario.NomeIncorreto, us.TentaLogin("system", "", outro))
    End Sub

    <Fact>
    Public Sub ConsumoSemControleDeContaCorrenteERecusado()
        ' -con: o módulo consumo só aceita login com o controle de contas correntes ligado.
        Dim us As New Usuarios(banco.Sessao(TiposSistema.ModuloConsumo))
        Dim dados As Usuarios.stuUSUARIOS = Nothing

        Assert.Equal(Usuarios.ResultadoLoginUsuario.ConsumoContaCorrenteDesativado, us.TentaLogin(PrimeiroUsuario, SenhaPrimeiroUsuario, dados))
    End Sub

End Class
