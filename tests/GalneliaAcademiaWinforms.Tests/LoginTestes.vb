Imports Galnelia.Comum
Imports Xunit

''' <summary>A new database from the configurator's scripts for the main program's tests.</summary>
Public Class BancoPrincipal
    Implements IDisposable

    Public ReadOnly Conexao As String = BancoTeste.CriaBanco("principal")

    ''' <summary>The session as modPRINCIPAL.Inicia_APP builds it (with -con: ModuloConsumo).</summary>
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

''' <summary>frmLOGIN's OK button: Usuarios.TentaLogin with the scripts' first user.</summary>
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

        ' The scripts' first user, SYSTEM, cannot log in.
        Assert.Equal(Usuarios.ResultadoLoginUsuario.NomeIncorreto, us.TentaLogin("system", "", outro))
    End Sub

    <Fact>
    Public Sub JanelaListaATelaAberta()
        Dim s As Sessao = banco.Sessao(TiposSistema.SistemaPrincipal)
        s.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 2, .Administrador = True}
        Dim tela As New Galnelia.AcademiaWinforms.frmGERAR_CONTAS_RECEBER
        Dim menu As Windows.Forms.MenuStrip = CType(BancoSessao.AbreNaJanelaPrincipal(s, tela).Controls("MenuStrip"), Windows.Forms.MenuStrip)
        Dim janela As Windows.Forms.ToolStripMenuItem = CType(menu.Items("mnu1JANELA"), Windows.Forms.ToolStripMenuItem)
        janela.ShowDropDown()
        Assert.Contains(janela.DropDownItems.Cast(Of Windows.Forms.ToolStripItem), Function(i) i.Text.EndsWith(tela.Text))
        janela.HideDropDown()
        tela.Close()
    End Sub

    <Fact>
    Public Sub RegistroForcadoFechaAJanelaComCancelarNoBackup()
        ' Start 41 of an unregistered copy: frmREGISTRO is dismissed, then the main window must close even though
        ' the backup question (BackupPergunta not set) would be answered Cancelar.
        Using c As New FirebirdSql.Data.FirebirdClient.FbConnection(banco.Conexao), cmd As New FirebirdSql.Data.FirebirdClient.FbCommand("update registro_sistema_config set acessos = @a", c)
            cmd.Parameters.AddWithValue("@a", "41 ")
            c.Open() : cmd.ExecuteNonQuery()
        End Using
        Dim s As Sessao = banco.Sessao(TiposSistema.SistemaPrincipal)
        s.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 2, .Administrador = True}
        BancoSessao.DefineSessao(s)
        ' Answers the modal dialogs as a user would: Fechar on the registration, Cancelar on the backup question.
        Dim responde As EventHandler = Sub()
                                           For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                               If TypeOf f Is Galnelia.AcademiaWinforms.frmREGISTRO Then f.Close()
                                               If TypeOf f Is Galnelia.AcademiaWinforms.frmP_BACKUP Then CType(f.Controls.Find("btnCANCELAR", True)(0), Windows.Forms.Button).PerformClick()
                                           Next
                                       End Sub
        AddHandler Windows.Forms.Application.Idle, responde
        Dim principal As New Galnelia.AcademiaWinforms.frmPRINCIPAL
        principal.Show()
        Windows.Forms.Application.DoEvents()
        RemoveHandler Windows.Forms.Application.Idle, responde
        Assert.True(principal.IsDisposed)
    End Sub

    <Fact>
    Public Sub ConsumoSemControleDeContaCorrenteERecusado()
        ' -con: the consumption module accepts a login only with current-account control switched on.
        Dim us As New Usuarios(banco.Sessao(TiposSistema.ModuloConsumo))
        Dim dados As Usuarios.stuUSUARIOS = Nothing

        Assert.Equal(Usuarios.ResultadoLoginUsuario.ConsumoContaCorrenteDesativado, us.TentaLogin(PrimeiroUsuario, SenhaPrimeiroUsuario, dados))
    End Sub

    <Fact>
    Public Sub MenuDeFiltrosRestritoFicaOculto()
        ' User 7 has the filters menu restricted, and a filter is configured.
        Dim s As Sessao = banco.Sessao(TiposSistema.SistemaPrincipal)
        s.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 7}
        s.SalvarConfig("Nome_Filtro1_Plural", "Setores")
        Assert.True(New Usuarios(s).IncluiRestricaoMenu(7, "mnu2FILTROS"))
        BancoSessao.DefineSessao(s)
        Using principal As New Galnelia.AcademiaWinforms.frmPRINCIPAL
            principal.VerificaMenus()
            principal.ArrumaMenusFiltros()
            Assert.False(ItemDoCadastro(principal, "mnu2FILTROS").Available)
        End Using
    End Sub

    <Fact>
    Public Sub MiniAcessoMantemOcultoOMenuDeVeiculosRestrito()
        ' User 8 has the vehicles menu restricted, with vehicle control on; the main window's Shown steps run in mini mode.
        Dim s As Sessao = banco.Sessao(TiposSistema.SistemaPrincipal)
        s.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 8}
        s.SalvarConfig("UsarControleVeiculos", "True")
        Assert.True(New Usuarios(s).IncluiRestricaoMenu(8, "mnu2VEICULOS"))
        BancoSessao.DefineSessao(s)
        modPUBLICO.UsaMiniAcesso = True
        Try
            Using principal As New Galnelia.AcademiaWinforms.frmPRINCIPAL
                principal.VerificaOpcoes()
                principal.VerificaMenus()
                principal.ArrumaMenusFiltros()
                principal.GetType().GetMethod("ArrumaOpcoesMiniAcademia", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(principal, Nothing)
                Assert.False(ItemDoCadastro(principal, "mnu2VEICULOS").Available)
            End Using
        Finally
            modPUBLICO.UsaMiniAcesso = False
        End Try
    End Sub

    ''' <summary>An item of the main window's Cadastro menu.</summary>
    Private Shared Function ItemDoCadastro(ByVal Principal As Windows.Forms.Form, ByVal Nome As String) As Windows.Forms.ToolStripItem
        Return CType(CType(Principal.Controls("MenuStrip"), Windows.Forms.MenuStrip).Items("mnu1CADASTRO"), Windows.Forms.ToolStripMenuItem).DropDownItems(Nome)
    End Function

End Class
