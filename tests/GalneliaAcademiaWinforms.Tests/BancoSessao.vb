Imports Galnelia.Comum

''' <summary>A new database from the configurator's scripts and the SistemaPrincipal session of user 1, as the screens receive it.</summary>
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

    ''' <summary>The first value of a query, through the Consultas the screens use.</summary>
    Public Function Valor(ByVal Sql As String) As Object
        Return New Consultas(Sessao).RetornaTabela(Sql, 0, False).Rows(0)(0)
    End Function

    ''' <summary>Makes Sessao the program's session (modPRINCIPAL.DLLSessao), which forms read as they are created. Returns the module.</summary>
    Public Shared Function DefineSessao(ByVal Sessao As Sessao) As Type
        Dim modulo As Type = GetType(Galnelia.AcademiaWinforms.frmPRINCIPAL).Assembly.GetType("Galnelia.AcademiaWinforms.modPRINCIPAL")
        modulo.GetField("DLLSessao").SetValue(Nothing, Sessao)
        Return modulo
    End Function

    ''' <summary>
    ''' Opens a screen as the program does (modPRINCIPAL.Abre_Form: a child of the main window) with this session,
    ''' and shows the main window without its Load and Shown handlers, whose start-up checks (registration,
    ''' notices) open modal dialogs. Returns the main window.
    ''' </summary>
    Public Shared Function AbreNaJanelaPrincipal(ByVal Sessao As Sessao, ByVal Tela As Windows.Forms.Form) As Windows.Forms.Form
        DefineSessao(Sessao).GetMethod("Abre_Form").Invoke(Nothing, {Tela})
        Dim principal As Windows.Forms.Form = Tela.MdiParent
        For Each evento As String In {"Load", "Shown"}
            Dim tratador As Reflection.MethodInfo = principal.GetType().GetMethod("frmPRINCIPAL_" & evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            GetType(Windows.Forms.Form).GetEvent(evento).RemoveEventHandler(principal, [Delegate].CreateDelegate(GetType(EventHandler), principal, tratador))
        Next
        principal.Show()
        Return principal
    End Function

    ''' <summary>Clicks a screen's button through its Click handler, as a user's click runs it.</summary>
    Public Shared Sub Clica(ByVal Tela As Windows.Forms.Form, ByVal Botao As String)
        Tela.GetType().GetMethod(Botao & "_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tela, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>Runs Acao while each modal box it opens (a message, a notice) is closed, so the test ends instead of waiting on it.</summary>
    Public Shared Sub FechandoCaixas(ByVal Acao As Action)
        Using fecha As New Windows.Forms.Timer With {.Interval = 500, .Enabled = True}
            AddHandler fecha.Tick, Sub() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).LastOrDefault(Function(f) f.Modal)?.Close()
            Acao()
        End Using
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        BancoTeste.ApagaBanco(Conexao)
    End Sub
End Class
