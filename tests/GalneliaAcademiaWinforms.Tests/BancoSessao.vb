Imports Galnelia.Comum

''' <summary>Um banco novo dos scripts do configurador e a sessão do SistemaPrincipal com o usuário 1, como as telas a recebem.</summary>
Public MustInherit Class BancoSessao
    Implements IDisposable

    Public ReadOnly Conexao As String
    Public ReadOnly Sessao As New Sessao()

    Protected Sub New(ByVal Nome As String)
        Conexao = BancoTeste.CriaBanco(Nome)
        Sessao.TipoSistema = TiposSistema.SistemaPrincipal
        Sessao.CaminhoApp = IO.Path.GetTempPath()
        Sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
        Sessao.ConexaoBancoDeDados = Conexao
        Sessao.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 1, .Administrador = True}
    End Sub

    ''' <summary>O primeiro valor de uma consulta, pela Consultas que as telas usam.</summary>
    Public Function Valor(ByVal Sql As String) As Object
        Return New Consultas(Sessao).RetornaTabela(Sql, 0, False).Rows(0)(0)
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        BancoTeste.ApagaBanco(Conexao)
    End Sub
End Class
