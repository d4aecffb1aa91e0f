' A setup wizard that either opens frmCONFIG for manual setup or gathers connection details and
' creates a database through frmEXEC_SCRIPT. On load it shows the choice panel, translates the
' screen and fills the database type list. The btnINICIAR handler first switches to the
' configuration panel. A second click calls CarregaVariavelConexao, runs frmEXEC_SCRIPT and, on
' success, calls SalvaDados to write conexao_db.ini. dadosArquivo and mSessao are shared state:
' CarregaVariavelConexao must run before InformaAcao because it rebuilds both. The command-line
' switches "-forcasqlce" (unattended SQL Server CE create or update) and "-criacao" (start on the
' config panel) bypass the normal start.
Imports Galnelia
Imports Galnelia.Comum.ConexaoBancoDeDados
Imports System.IO
Imports Galnelia.ControlsNet

Public Class frmASSISTENTE
    ''' <summary>
    ''' Connection data filled from the controls by CarregaVariavelConexao and again by SalvaDados,
    ''' then handed to frmEXEC_SCRIPT or written to the settings file.
    ''' </summary>
    Dim dadosArquivo As stuCONFIG_BANCO = Nothing
    ''' <summary>
    ''' Replaced by CarregaVariavelConexao before each script run, so the session passed to
    ''' frmEXEC_SCRIPT carries the connection string built at that moment.
    ''' </summary>
    Dim mSessao As New Comum.Sessao
    ''' <summary>
    ''' Ends with a backslash so file names can be appended directly, e.g. caminhoApp &amp;
    ''' "conexao_db.ini".
    ''' </summary>
    Dim caminhoApp As String = Application.StartupPath & "\"

    Private Sub frmASSISTENTE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The wizard starts on the choice panel; the config panel stays hidden until btnINICIAR
        ' moves forward.
        pnlESCOLHA.Location = New Point(12, 12)
        pnlESCOLHA.Visible = True

        pnlCONFIG.Visible = False

        ' frmCONFIG gets the same folder, since its default database name and personalized flag
        ' are read later in this form.
        frmCONFIG.CaminhoApp = caminhoApp

        'carrega a ultimo idioma selecionado
        mSessao.CaminhoApp = caminhoApp
        ' The language must be loaded before TraduzTela and every TraduzPalavra call.
        mSessao.LerArquivoIdioma()

        'translate form
        mSessao.TraduzTela(Me, ToolTip1, False, False)

        'insere listas
        cboTIPO_DB.DataSource = New String() {"SQL Server", "Oracle", "Firebird", "SQL Server CE"}

        cboTIPO_DB.SelectedIndex = 0

        ' Set after the type selection, so the default name wins over whatever the type handler
        ' left in the field.
        txtNOME_BANCO.Text = frmCONFIG.NomeBancoPadrao

        ' Only the first argument is examined, trimmed and lowercased, so " -FORCASQLCE" also
        ' matches.
        If My.Application.CommandLineArgs.Count > 0 Then
            If My.Application.CommandLineArgs(0).ToLower.Trim = "-forcasqlce" Then
                Me.Visible = False

                ' Choosing SQL Server CE runs the type handler, which fills the .sdf file name and
                ' clears user and password without any user input.
                cboTIPO_DB.SelectedIndex = 3

                ' Must run before InformaAcao so mSessao and dadosArquivo hold the SQL Server CE
                ' connection.
                CarregaVariavelConexao()

                Dim frm As New frmEXEC_SCRIPT

                ' An existing file named after the default name plus ".sdf" in the app folder
                ' means update; otherwise the database is created.
                If File.Exists(caminhoApp & frmCONFIG.NomeBancoPadrao & ".sdf") Then
                    frm.InformaAcao(mSessao, frmEXEC_SCRIPT.TAcao.AtualizarBanco, dadosArquivo)
                Else
                    frm.InformaAcao(mSessao, frmEXEC_SCRIPT.TAcao.CriarBanco, dadosArquivo)
                End If

                frm.IniciarExecucaoAutomatica = True
                frm.ShowDialog()

                ' Settings are written only on success; the form closes either way.
                If frm.CriouBancoComSucesso Then
                    SalvaDados()
                End If

                frm.Dispose()
                frm = Nothing

                Me.Close()
            ElseIf My.Application.CommandLineArgs(0).ToLower.Trim = "-criacao" Then
                ' With the config panel hidden, the click goes to the config panel only when
                ' rdbCRIAR is checked; hiding Back keeps the user from returning to the choice.
                btnINICIAR.PerformClick()

                btnANTERIOR.Visible = False
            End If
        End If
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub cboTIPO_DB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_DB.SelectedIndexChanged
        ' Label, width, browse button and authentication are reset before the type branches, so
        ' nothing from the previously selected type carries over.
        lblNOME_BANCO.Text = mSessao.TraduzPalavra("Nome do banco", False, False)
        txtNOME_BANCO.Width = txtUSUARIO.Width
        btnPROCURAR_BANCO.Visible = False
        cboAUTENTICACAO.Enabled = True

        ' SQL Server CE has no server and its file name is set below; the authentication handler
        ' call clears and disables user and password.
        If cboTIPO_DB.SelectedIndex = 3 Then
            pnlSQLCE.Visible = True
            txtSERVIDOR.Text = ""

            cboAUTENTICACAO_SelectedIndexChanged(Nothing, Nothing)

            txtSERVIDOR.Enabled = False
            txtNOME_BANCO.ReadOnly = True
        Else
            pnlSQLCE.Visible = False

            txtSERVIDOR.Enabled = True
            txtUSUARIO.Enabled = True
            txtNOME_BANCO.ReadOnly = False
            txtSENHA.Enabled = True
        End If

        If cboTIPO_DB.SelectedIndex = 0 Then
            lblSERVIDOR.Text = mSessao.TraduzPalavra("Servidor", False, False) & "\" & mSessao.TraduzPalavra("Instância", False, False)
            lblAUTENTICACAO.Text = mSessao.TraduzPalavra("Autenticação", False, False)
            cboAUTENTICACAO.DataSource = New String() {mSessao.TraduzPalavra("Modo Windows", False, False), mSessao.TraduzPalavra("Modo SQL Server", False, False)}

            ' A name left over from a file-based type (.fdb or .sdf) or an empty name is replaced
            ' by the default.
            If txtNOME_BANCO.Text.EndsWith(".fdb", StringComparison.CurrentCultureIgnoreCase) Or _
                txtNOME_BANCO.Text.EndsWith(".sdf", StringComparison.CurrentCultureIgnoreCase) Or _
                txtNOME_BANCO.Text.Trim = "" Then
                txtNOME_BANCO.Text = frmCONFIG.NomeBancoPadrao
            End If

            txtNOME_BANCO.Enabled = True
            btnLISTA_DB.Enabled = True
        ElseIf cboTIPO_DB.SelectedIndex = 1 Then
            lblSERVIDOR.Text = mSessao.TraduzPalavra("Servidor", False, False) & "\" & mSessao.TraduzPalavra("Nome", False, False)
            lblAUTENTICACAO.Text = mSessao.TraduzPalavra("Provedor", False, False)
            cboAUTENTICACAO.DataSource = New String() {"Microsoft", "Oracle XE Client"}

            If txtNOME_BANCO.Text.EndsWith(".fdb", StringComparison.CurrentCultureIgnoreCase) Or _
                txtNOME_BANCO.Text.EndsWith(".sdf", StringComparison.CurrentCultureIgnoreCase) Or _
                txtNOME_BANCO.Text.Trim = "" Then
                txtNOME_BANCO.Text = frmCONFIG.NomeBancoPadrao
            End If

            ' For Oracle the name field is disabled and emptied; the server entry holds
            ' server\name as the label says.
            txtNOME_BANCO.Enabled = False
            txtNOME_BANCO.Text = ""
            btnLISTA_DB.Enabled = False
        ElseIf cboTIPO_DB.SelectedIndex = 2 Or cboTIPO_DB.SelectedIndex = 3 Then
            ' Firebird and SQL Server CE both take a file path instead of a database name.
            lblNOME_BANCO.Text = mSessao.TraduzPalavra("Caminho do banco", False, False)
            lblSERVIDOR.Text = mSessao.TraduzPalavra("Servidor", False, False) & "\" & mSessao.TraduzPalavra("Nome", False, False)

            cboAUTENTICACAO.DataSource = Nothing
            cboAUTENTICACAO.Enabled = False

            ' Only Firebird lets the user edit or browse the path; SQL Server CE keeps it
            ' read-only.
            If cboTIPO_DB.SelectedIndex = 2 Then
                txtNOME_BANCO.Enabled = True
                btnPROCURAR_BANCO.Visible = True
                txtNOME_BANCO.Width = txtSERVIDOR.Width
            End If

            ' The file name depends on which executable exists in the app folder and on
            ' frmCONFIG.EhSistemaPersonalizado; SQL Server CE gets a bare file name, Firebird a
            ' full path under caminhoApp.
            If File.Exists(System.Windows.Forms.Application.StartupPath & "\ClubeNet.exe") Then
                'verifica se é o sistema personalizado

                If frmCONFIG.EhSistemaPersonalizado Then
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "SistemaDeClube.sdf"
                    Else
                        txtNOME_BANCO.Text = caminhoApp & "SistemaDeClube.fdb"
                    End If
                Else
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "GalneliaClubeNet.sdf"
                    Else
                        txtNOME_BANCO.Text = caminhoApp & "GalneliaClubeNet.fdb"
                    End If
                End If
            ElseIf File.Exists(caminhoApp & "\AcademiaNet.exe") Then
                If frmCONFIG.EhSistemaPersonalizado Then
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "SistemaDeAcademia.sdf"
                    Else
                        txtNOME_BANCO.Text = caminhoApp & "SistemaDeAcademia.fdb"
                    End If
                Else
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "GalneliaAcademiaNet.sdf"
                    Else
                        txtNOME_BANCO.Text = caminhoApp & "GalneliaAcademiaNet.fdb"
                    End If
                End If
            Else
                If frmCONFIG.EhSistemaPersonalizado Then
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "SistemaDeAcesso.sdf"
                    Else
                        txtNOME_BANCO.Text = caminhoApp & "SistemaDeAcesso.fdb"
                    End If
                Else
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "GalneliaAcessoNet.sdf"
                    Else
                        txtNOME_BANCO.Text = caminhoApp & "GalneliaAcessoNet.fdb"
                    End If
                End If
            End If

            ' Server listing applies only to SQL Server.
            btnLISTA_DB.Enabled = False
        End If

        If cboTIPO_DB.SelectedIndex = 2 Then
            ' Firebird credentials get defaults only when the fields are empty, so typed values
            ' are kept.
            If txtUSUARIO.Text = "" Then
                txtUSUARIO.Text = "sysdba"
            End If
            If txtSENHA.Text = "" Then
                txtSENHA.Text = "masterkey"
            End If
        ElseIf cboTIPO_DB.SelectedIndex = 0 Then
            ' SQL Server starts on Windows mode, which makes the authentication handler disable
            ' user and password.
            cboAUTENTICACAO.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboAUTENTICACAO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAUTENTICACAO.SelectedIndexChanged
        Dim Desabilitar As Boolean = False

        ' Disabled for SQL Server in Windows mode and for SQL Server CE; e.g. Oracle with either
        ' provider keeps both fields enabled.
        If ((cboAUTENTICACAO.SelectedIndex = 0 And cboTIPO_DB.SelectedIndex = 0) Or cboTIPO_DB.SelectedIndex = 3) Then
            Desabilitar = True
        End If

        If Desabilitar = True Then
            txtSENHA.Enabled = False
            ' Clearing the text keeps stale credentials out of the saved settings.
            txtSENHA.Text = ""
            txtUSUARIO.Enabled = False
            txtUSUARIO.Text = ""
        Else
            txtSENHA.Enabled = True
            txtUSUARIO.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Called only after a successful script run; copies the controls into dadosArquivo and writes
    ''' conexao_db.ini in the app folder.
    ''' </summary>
    Private Sub SalvaDados()
        Dim conexao As New Comum.ConexaoBancoDeDados(mSessao)

        dadosArquivo.NomeBanco = txtNOME_BANCO.Text
        dadosArquivo.NomeServidor = txtSERVIDOR.Text
        dadosArquivo.Senha = txtSENHA.Text
        dadosArquivo.Usuario = txtUSUARIO.Text

        If cboTIPO_DB.SelectedIndex = 0 Then 'SQLServer
            dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.SQLServer
            dadosArquivo.SQLServerAutenticacaoWindows = (cboAUTENTICACAO.SelectedIndex = 0)
        ElseIf cboTIPO_DB.SelectedIndex = 1 Then
            ' Oracle never uses Windows authentication; the provider index picks the database
            ' type.
            dadosArquivo.SQLServerAutenticacaoWindows = False
            'Oracle
            If cboAUTENTICACAO.SelectedIndex = 0 Then 'com provider da microsoft
                dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.OracleMS
            Else        'provider para clientes XE
                dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.NativeOracle10
            End If
        ElseIf cboTIPO_DB.SelectedIndex = 2 Then
            'Firebird
            dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.FirebirdServer
        ElseIf cboTIPO_DB.SelectedIndex = 3 Then
            ' SQL Server CE stores the file name as the server name, as CarregaVariavelConexao
            ' does.
            dadosArquivo.NomeServidor = dadosArquivo.NomeBanco
            dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.SQLServerCE
        End If

        conexao.SalvaArquivo(dadosArquivo, caminhoApp & "conexao_db.ini")
    End Sub

    ''' <summary>
    ''' SemBancoDefinido is passed on to RetornaStringConexao; both callers use its default of True.
    ''' </summary>
    Private Sub CarregaVariavelConexao(Optional ByVal SemBancoDefinido As Boolean = True)
        ' Reset first so only SQL Server with the first authentication option ends up True.
        dadosArquivo.SQLServerAutenticacaoWindows = False
        dadosArquivo.NomeServidor = txtSERVIDOR.Text
        dadosArquivo.NomeBanco = txtNOME_BANCO.Text
        dadosArquivo.Usuario = txtUSUARIO.Text
        dadosArquivo.Senha = txtSENHA.Text

        If cboTIPO_DB.SelectedIndex = 0 Then 'SQLServer
            dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.SQLServer

            If cboAUTENTICACAO.SelectedIndex = 0 Then
                dadosArquivo.SQLServerAutenticacaoWindows = True
            End If

        ElseIf cboTIPO_DB.SelectedIndex = 1 Then
            'Oracle
            If cboAUTENTICACAO.SelectedIndex = 0 Then 'com provider da microsoft
                dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.OracleMS
            Else        'provider para clientes XE
                dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.NativeOracle10
            End If
        ElseIf cboTIPO_DB.SelectedIndex = 2 Then
            'Firebird
            dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.FirebirdServer
        ElseIf cboTIPO_DB.SelectedIndex = 3 Then
            dadosArquivo.NomeServidor = txtNOME_BANCO.Text
            dadosArquivo.TipoBancoDados = Comum.TiposBancoDeDados.SQLServerCE
        End If


        'reinicia a sessao para tratar a cada nova conta cadastrada
        mSessao = New Comum.Sessao
        ' The new session has no path yet, so it is set before translating or building the
        ' connection string.
        mSessao.CaminhoApp = caminhoApp
        mSessao.NomeSistema = mSessao.TraduzPalavra("Configurador do Banco de Dados", False, False)

        ' The type is set on the session before ConexaoBancoDeDados is constructed with it.
        mSessao.TipoBancoDeDados = dadosArquivo.TipoBancoDados
        mSessao.ConexaoBancoDeDados = (New Comum.ConexaoBancoDeDados(mSessao)).RetornaStringConexao(dadosArquivo, SemBancoDefinido)
    End Sub

    ''' <summary>
    ''' One handler, three outcomes: with the config panel visible it creates the database; with
    ''' rdbCRIAR checked it shows the config panel; otherwise it opens frmCONFIG and closes.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINICIAR.Click
        If pnlCONFIG.Visible Then
            CarregaVariavelConexao()

            Dim frm As New frmEXEC_SCRIPT
            frm.InformaAcao(mSessao, frmEXEC_SCRIPT.TAcao.CriarBanco, dadosArquivo)
            frm.IniciarExecucaoAutomatica = True
            frm.ShowDialog()

            ' On failure the wizard stays open on the config panel so the user can correct the
            ' data and retry.
            If frm.CriouBancoComSucesso Then
                frm.Close()

                SalvaDados()

                Me.Close()
            Else
                frm.Close()
            End If

            frm.Dispose()
            frm = Nothing

        ElseIf rdbCRIAR.Checked = True Then
            pnlESCOLHA.Visible = False

            pnlCONFIG.Visible = True
            pnlCONFIG.Location = New Point(12, 12)

            btnANTERIOR.Visible = True
            btnINICIAR.Visible = True
            btnINICIAR.Text = mSessao.TraduzPalavra("Iniciar", False, False)
        Else
            Call frmCONFIG.Show()

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns to the choice panel; the button text goes back to Next because only the create path
    ''' reaches the config panel.
    ''' </summary>
    Private Sub btnANTERIOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnANTERIOR.Click
        pnlESCOLHA.Location = New Point(12, 12)
        pnlESCOLHA.Visible = True

        pnlCONFIG.Visible = False

        btnANTERIOR.Visible = False

        btnINICIAR.Text = mSessao.TraduzPalavra("Próximo", False, False)
    End Sub

    Private Sub rdbCRIAR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbCRIAR.CheckedChanged
        If rdbCRIAR.Checked Then
            ' The button text announces the action a click will take.
            btnINICIAR.Text = mSessao.TraduzPalavra("Próximo", False, False)
        Else
            btnINICIAR.Text = mSessao.TraduzPalavra("Configurar", False, False)
        End If
    End Sub

    Private Sub frmASSISTENTE_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The size is fixed on Shown, then the form is centered using that size.
        Me.Size = New Size(585, 318)

        Me.CenterToScreen()
    End Sub

    Private Sub btnLISTA_DB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLISTA_DB.Click
        Dim frm As New frmLISTA_DB

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A server with a named instance is written as server\instance; otherwise only the
            ' server name.
            If frm.NomeInstancia.Length Then
                txtSERVIDOR.Text = frm.NomeServidor & "\" & frm.NomeInstancia
            Else
                txtSERVIDOR.Text = frm.NomeServidor
            End If
        End If

        frm.Dispose()
    End Sub
End Class
