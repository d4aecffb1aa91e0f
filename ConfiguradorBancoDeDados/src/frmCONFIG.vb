' Edits the connection settings in a settings file in the startup folder and uses them to create,
' update, test and query the database. CarregaArquivo copies the file into the controls, and
' SalvaDados writes the controls back. Before any database work, CarregaVariavelConexao rebuilds
' dadosArquivo and a fresh mSessao with a connection string from the controls. A second panel,
' opened after a technical password, runs typed SQL on a worker thread and shows messages and
' result tables through Invoke. When started with "-s", the form updates the database without
' showing itself and then ends the process.
Imports Galnelia.Comum

Public Class frmCONFIG

    ''' <summary>
    ''' Startup folder with a trailing backslash, set in the Load handler. Every file check appends
    ''' a bare file name to it, so the separator must stay.
    ''' </summary>
    Public CaminhoApp As String
    ''' <summary>
    ''' Resolved against CaminhoApp in both CarregaArquivo and SalvaDados, so reading and writing
    ''' always use the same file.
    ''' </summary>
    Const ARQUIVO_CONFIG = "conexao_db.ini"
    Const USUARIO_FIREBIRD As String = "sysdba"
    ''' <summary>
    ''' Connection settings shared by SalvaDados and CarregaVariavelConexao, which both fill it from
    ''' the controls. It is also handed to frmEXEC_SCRIPT for creating and updating.
    ''' </summary>
    Dim dadosArquivo As New ConexaoBancoDeDados.stuCONFIG_BANCO
    ''' <summary>
    ''' WithEvents lets the Mensagem and RecebeTabela handlers below attach whenever
    ''' ExecutaScriptPersonalizado assigns a new instance.
    ''' </summary>
    Dim WithEvents objConsulta As Consultas
    ''' <summary>
    ''' Until CarregaVariavelConexao replaces it, this first instance only loads the language file
    ''' and translates texts.
    ''' </summary>
    Private mSessao As New Sessao

    ''' <summary>
    ''' Kept for the form's lifetime, so the technical password is asked at most once until it is
    ''' entered correctly.
    ''' </summary>
    Private acertou_senha_tecnica As Boolean = False

    ''' <summary>
    ''' True if either of the two executables is present in CaminhoApp. NomeBancoPadrao and the type
    ''' handler use this to pick the alternate set of default database names.
    ''' </summary>
    Public Function EhSistemaPersonalizado() As Boolean
        If System.IO.File.Exists(CaminhoApp & "Person.exe") Then
            Return True
        End If

        If System.IO.File.Exists(CaminhoApp & "Persona.exe") Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Tests three executables in a fixed order, and the first one found decides the name. If two
    ''' are present, the one tested earlier wins. If none is found, the last pair of names is used,
    ''' chosen by EhSistemaPersonalizado.
    ''' </summary>
    Public Function NomeBancoPadrao() As String

        If System.IO.File.Exists(CaminhoApp & "MiniFolhaNet.exe") Then
            If EhSistemaPersonalizado() Then
                Return "SistemaDeFolha"
            Else
                Return "GalneliaMiniFolhaNet"
            End If
        End If

        If System.IO.File.Exists(CaminhoApp & "ClubeNet.exe") Then
            If EhSistemaPersonalizado() Then
                Return "SistemaDeClube"
            Else
                Return "GalneliaClubeNet"
            End If
        End If

        If System.IO.File.Exists(CaminhoApp & "AcademiaNet.exe") Then
            If EhSistemaPersonalizado() Then
                Return "SistemaDeAcademia"
            Else
                Return "GalneliaAcademiaNet"
            End If
        End If

        If EhSistemaPersonalizado() Then
            Return "SistemaDeAcesso"
        Else
            Return "GalneliaAcessoNet"
        End If

    End Function

    Private Sub frmCONFIG_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F opens the grid search, but only while the query panel is showing.
        If e.Control = True And e.KeyCode = Keys.F = True And pnlCONSULTAS.Visible = True Then
            btnPESQUISAR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmCONFIG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Both panels share one position and take turns being visible. The configuration panel
        ' shows first.
        pnlCONFIG.Location = New System.Drawing.Point(195, 12)
        pnlCONSULTAS.Location = New System.Drawing.Point(195, 12)
        pnlCONFIG.Visible = True


        ' Must be set before the translation and file loading below, since both build paths from
        ' it.
        CaminhoApp = Application.StartupPath + "\"

        mSessao.CaminhoApp = CaminhoApp
        mSessao.LerArquivoIdioma()

        ' The language file has to be read first, or the screen would be translated with no word
        ' list.
        Call mSessao.TraduzTela(Me, ToolTip1, False, False)

        'TIPO_BANCO
        cboTIPO_DB.DataSource = New String() {"SQL Server", "Oracle", "Firebird", "SQL Server CE"}
        ' The type list must hold its items before CarregaArquivo sets SelectedIndex. The type
        ' handler also fills cboAUTENTICACAO, which CarregaArquivo then indexes.
        cboTIPO_DB.SelectedIndex = 0

        CarregaArquivo()

        ' Silent mode: only the first argument is checked, case-insensitively. Any other argument
        ' leaves the form working normally.
        If My.Application.CommandLineArgs.Count > 0 Then
            If My.Application.CommandLineArgs(0).ToLower = "-s" Then
                ' Uses False, as the interactive update does, rather than the default True used by
                ' CarregaArquivo.
                CarregaVariavelConexao(False)
                Using oAguarde As New frmAGUARDE
                    oAguarde.Show()
                    Using EXEC_SCRIPT As New frmEXEC_SCRIPT
                        Call EXEC_SCRIPT.InformaAcao(mSessao, frmEXEC_SCRIPT.TAcao.AtualizarBanco, dadosArquivo)
                        ' The third argument is True only in this silent path. The interactive
                        ' update opens the same form with ShowDialog instead.
                        Call EXEC_SCRIPT.cmdEXECUTA(Nothing, Nothing, True)
                    End Using
                    oAguarde.Close()
                End Using
                ' Application.Exit followed by End stops the process before the form is ever
                ' shown.
                Application.Exit()
                End
            End If
        End If

    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        SalvaDados()
        MsgBox(mSessao.TraduzPalavra("Dados foram salvos com êxito", False, False), MsgBoxStyle.Information)
    End Sub

    Private Sub SalvaDados()

        SalvaDados(False)

    End Sub

    ''' <summary>
    ''' Copies the controls into dadosArquivo with the same type mapping as CarregaVariavelConexao,
    ''' writes the file and, if asked, tests the connection. CarregaArquivo holds the reverse
    ''' mapping, so a change to one of the three must be matched in the other two.
    ''' </summary>
    Private Sub SalvaDados(ByVal TestarConexao As Boolean)

        Dim ConexaoOk As Boolean
        Dim oConex As New Galnelia.Comum.ConexaoBancoDeDados(mSessao)

        dadosArquivo.NomeBanco = txtNOME_BANCO.Text
        dadosArquivo.NomeServidor = txtSERVIDOR.Text
        dadosArquivo.Senha = txtSENHA.Text
        dadosArquivo.Usuario = txtUSUARIO.Text

        ' Indexes 0 to 3 follow the order of the type list set in the Load handler.
        If cboTIPO_DB.SelectedIndex = 0 Then
            dadosArquivo.TipoBancoDados = TiposBancoDeDados.SQLServer
            'autenticação
            dadosArquivo.SQLServerAutenticacaoWindows = (cboAUTENTICACAO.SelectedIndex = 0)
        ElseIf cboTIPO_DB.SelectedIndex = 1 Then
            dadosArquivo.SQLServerAutenticacaoWindows = False
            ' For Oracle the second combo holds the provider, not the authentication. Index 0 maps
            ' to OracleMS, and any other index maps to NativeOracle10.
            If cboAUTENTICACAO.SelectedIndex = 0 Then
                dadosArquivo.TipoBancoDados = TiposBancoDeDados.OracleMS
            Else
                dadosArquivo.TipoBancoDados = TiposBancoDeDados.NativeOracle10
            End If
        ElseIf cboTIPO_DB.SelectedIndex = 2 Then
            dadosArquivo.TipoBancoDados = TiposBancoDeDados.FirebirdServer
        ElseIf cboTIPO_DB.SelectedIndex = 3 Then
            ' For SQL Server CE the file name is stored in NomeServidor. CarregaArquivo reverses
            ' this, so saving and loading must keep the same mapping.
            dadosArquivo.NomeServidor = dadosArquivo.NomeBanco
            dadosArquivo.TipoBancoDados = TiposBancoDeDados.SQLServerCE
        End If

        ' The file is written before any test, so a failed test still leaves the new settings
        ' saved.
        oConex.SalvaArquivo(dadosArquivo, CaminhoApp & ARQUIVO_CONFIG)

        Dim DB As Galnelia.DBA.IDBConnection = Nothing

        'Verifica se a conexão é valida para o sistema
        If TestarConexao Then
            ' The session is rebuilt from the controls, so Cria_Database connects with exactly
            ' what was just saved.
            CarregaVariavelConexao(False)
            Try
                DB = Galnelia.Comum.modPUBLICO.Cria_Database(mSessao)

                ' Success needs the configs table to be readable, not just the server to be
                ' reachable, so an empty or foreign database fails this test.
                DB.RetornaTabela("select valor from configs", 1)

                MsgBox(mSessao.TraduzPalavra("Teste de conexão realizado com êxito", False, False), MsgBoxStyle.Information)
                ConexaoOk = True
            Catch ex As Exception
                MsgBox(mSessao.TraduzPalavra("Falha ao conectar com o banco de dados", False, False), MsgBoxStyle.Critical)
            End Try
        End If

        ' Only the OracleMS provider gets this check. Requiring ConexaoOk also ensures DB was
        ' created above.
        If ConexaoOk And dadosArquivo.TipoBancoDados = Galnelia.Comum.TiposBancoDeDados.OracleMS Then
            ConexaoOk = False
            'Verifica o tipo de dados do banco de dados
            Try
                ' The photo column must come back as Byte(). A different type, or any exception
                ' such as a missing table, leaves ConexaoOk False and shows the warning.
                Dim dt As DataTable = DB.RetornaTabela("select dados from arquivo_fotos", 0)
                If dt.Columns(0).DataType Is GetType(Byte()) Then
                    ConexaoOk = True
                End If
            Catch ex As Exception
                'Não faz nada
            End Try
            If ConexaoOk = False Then
                MsgBox(mSessao.TraduzPalavra("O provedor escolhido para o banco de dados pode não funcionar corretamente para armazenamento de fotos no sistema. Crie o banco de dados com os scripts atualizados", False, False), MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub

    Private Sub CarregaArquivo()

        ' Sets the path from the startup folder directly, because CarregaArquivo may run before
        ' the session has been given CaminhoApp.
        mSessao.CaminhoApp = System.Windows.Forms.Application.StartupPath & "\"
        Dim oConex As New Galnelia.Comum.ConexaoBancoDeDados(mSessao)

        Dim dados As ConexaoBancoDeDados.stuCONFIG_BANCO
        dados = oConex.CarregaArquivo(CaminhoApp & ARQUIVO_CONFIG)
        ' Reverse of the SalvaDados mapping. A type not listed here leaves the combo on the index
        ' set in the Load handler.
        If dados.TipoBancoDados = TiposBancoDeDados.SQLServer Then
            cboTIPO_DB.SelectedIndex = 0
            If dados.SQLServerAutenticacaoWindows Then
                cboAUTENTICACAO.SelectedIndex = 0
            Else
                cboAUTENTICACAO.SelectedIndex = 1
            End If
        ElseIf dados.TipoBancoDados = TiposBancoDeDados.NativeOracle10 Then
            cboTIPO_DB.SelectedIndex = 1
            cboAUTENTICACAO.SelectedIndex = 1
        ElseIf dados.TipoBancoDados = TiposBancoDeDados.OracleMS Then
            cboTIPO_DB.SelectedIndex = 1
            cboAUTENTICACAO.SelectedIndex = 0
        ElseIf dados.TipoBancoDados = TiposBancoDeDados.FirebirdServer Then
            cboTIPO_DB.SelectedIndex = 2
        ElseIf dados.TipoBancoDados = TiposBancoDeDados.SQLServerCE Then
            cboTIPO_DB.SelectedIndex = 3
        End If
        'o nome do banco pode mudar a ordem
        If dados.TipoBancoDados = TiposBancoDeDados.SQLServerCE Then
            txtSERVIDOR.Text = ""
            ' For example, a saved SQL Server CE entry whose NomeServidor is "data.sdf" appears in
            ' the name box, and the server box stays empty.
            txtNOME_BANCO.Text = dados.NomeServidor
        Else
            txtSERVIDOR.Text = dados.NomeServidor
            txtNOME_BANCO.Text = dados.NomeBanco
        End If
        txtUSUARIO.Text = dados.Usuario
        txtSENHA.Text = dados.Senha

        ' An empty name, such as when the settings file is new, gets the default name for
        ' whichever executables are present.
        If txtNOME_BANCO.Text = "" Then
            'Coloca o nome do banco padrão
            txtNOME_BANCO.Text = NomeBancoPadrao()
        End If

        ' Uses the default True, so the session gets a connection string right after loading.
        CarregaVariavelConexao()


    End Sub

    Private Sub CarregaVariavelConexao(Optional ByVal SemBancoDefinido As Boolean = True)

        ' Reset on every call, so only SQL Server with index 0 sets it True. This keeps a stale
        ' True from carrying over to another type.
        dadosArquivo.SQLServerAutenticacaoWindows = False
        dadosArquivo.NomeServidor = txtSERVIDOR.Text
        dadosArquivo.NomeBanco = txtNOME_BANCO.Text
        dadosArquivo.Usuario = txtUSUARIO.Text
        dadosArquivo.Senha = txtSENHA.Text

        If cboTIPO_DB.SelectedIndex = 0 Then
            dadosArquivo.TipoBancoDados = TiposBancoDeDados.SQLServer
            'autenticação
            If cboAUTENTICACAO.SelectedIndex = 0 Then
                dadosArquivo.SQLServerAutenticacaoWindows = True
            End If
        ElseIf cboTIPO_DB.SelectedIndex = 1 Then
            If cboAUTENTICACAO.SelectedIndex = 0 Then
                dadosArquivo.TipoBancoDados = TiposBancoDeDados.OracleMS
            Else
                dadosArquivo.TipoBancoDados = TiposBancoDeDados.NativeOracle10
            End If
        ElseIf cboTIPO_DB.SelectedIndex = 2 Then
            dadosArquivo.TipoBancoDados = TiposBancoDeDados.FirebirdServer
        ElseIf cboTIPO_DB.SelectedIndex = 3 Then
            ' Same SQL Server CE mapping as in SalvaDados: the file name goes into NomeServidor.
            dadosArquivo.NomeServidor = txtNOME_BANCO.Text
            dadosArquivo.TipoBancoDados = TiposBancoDeDados.SQLServerCE
        End If


        ' A new Sessao is created on every call, and only the path, system name, database type and
        ' connection string are set on it. Any form that receives mSessao must get it after this
        ' call.
        mSessao = New Galnelia.Comum.Sessao
        mSessao.CaminhoApp = CaminhoApp
        mSessao.NomeSistema = mSessao.TraduzPalavra("Configurador do Banco de Dados", False, False)
        mSessao.TipoBancoDeDados = dadosArquivo.TipoBancoDados

        Dim oC As New Galnelia.Comum.ConexaoBancoDeDados(mSessao)
        ' Creating a database and CarregaArquivo use the default True. Testing,
        ' updating, silent updating and running scripts pass False.
        mSessao.ConexaoBancoDeDados = oC.RetornaStringConexao(dadosArquivo, SemBancoDefinido)

    End Sub

    ''' <summary>
    ''' Windows authentication on SQL Server, and any SQL Server CE selection, disable and clear the
    ''' user and password. Every other case only re-enables them and keeps their text.
    ''' </summary>
    Private Sub cboAUTENTICACAO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAUTENTICACAO.SelectedIndexChanged

        Dim Desabilitar As Boolean = False

        If (cboAUTENTICACAO.SelectedIndex = 0 And cboTIPO_DB.SelectedIndex = 0) Or _
                cboTIPO_DB.SelectedIndex = 3 Then
            Desabilitar = True
        End If

        If Desabilitar = True Then
            txtSENHA.Enabled = False
            txtSENHA.Text = ""
            txtUSUARIO.Enabled = False
            txtUSUARIO.Text = ""
        Else
            txtSENHA.Enabled = True
            txtUSUARIO.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds "server\instance" from the list dialog. For example, server "SRV" with instance
    ''' "SQLEXPRESS" gives "SRV\SQLEXPRESS", and an empty instance gives just "SRV". Cancelling
    ''' leaves the box unchanged.
    ''' </summary>
    Private Sub btnLISTA_DB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLISTA_DB.Click
        Dim F As New frmLISTA_DB
        If F.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If F.NomeInstancia.Length <> 0 Then
                txtSERVIDOR.Text = F.NomeServidor & "\" & F.NomeInstancia
            Else
                txtSERVIDOR.Text = F.NomeServidor
            End If
        End If
        F.Dispose()
    End Sub

    Private Sub cboTIPO_DB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_DB.SelectedIndexChanged

        ' Label, width, browse button and combo state are reset first, so each branch below starts
        ' from the same state.
        lblNOME_BANCO.Text = mSessao.TraduzPalavra("Nome do banco", False, False)

        txtNOME_BANCO.Width = txtUSUARIO.Width
        btnPROCURAR_BANCO.Visible = False
        cboAUTENTICACAO.Enabled = True
        If cboTIPO_DB.SelectedIndex = 3 Then
            pnlSQLCE.Visible = True
            txtSERVIDOR.Text = ""
            ' The authentication combo does not change here, so its handler is called directly to
            ' disable and clear the credentials for SQL Server CE.
            Call cboAUTENTICACAO_SelectedIndexChanged(Nothing, Nothing)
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
            'SQL
            lblSERVIDOR.Text = mSessao.TraduzPalavra("Servidor", False, False) & "\" & mSessao.TraduzPalavra("Instância", False, False)
            lblAUTENTICACAO.Text = mSessao.TraduzPalavra("Autenticação", False, False)
            cboAUTENTICACAO.DataSource = New String() {mSessao.TraduzPalavra("Modo Windows", False, False), mSessao.TraduzPalavra("Modo SQL Server", False, False)}

            ' A file name left over from Firebird or SQL Server CE, or a blank name, is replaced
            ' by the default server-side database name.
            If txtNOME_BANCO.Text.EndsWith(".fdb", StringComparison.CurrentCultureIgnoreCase) Or _
                    txtNOME_BANCO.Text.EndsWith(".sdf", StringComparison.CurrentCultureIgnoreCase) Or txtNOME_BANCO.Text.Trim = "" Then
                txtNOME_BANCO.Text = NomeBancoPadrao()
            End If

            txtNOME_BANCO.Enabled = True

            btnLISTA_DB.Enabled = True
        ElseIf cboTIPO_DB.SelectedIndex = 1 Then
            'Oracle
            lblSERVIDOR.Text = mSessao.TraduzPalavra("Servidor", False, False) & "\" & mSessao.TraduzPalavra("Nome", False, False)
            lblAUTENTICACAO.Text = mSessao.TraduzPalavra("Provedor", False, False)
            cboAUTENTICACAO.DataSource = New String() {"Microsoft", "Oracle XE Client"}

            If txtNOME_BANCO.Text.EndsWith(".fdb", StringComparison.CurrentCultureIgnoreCase) Or _
                    txtNOME_BANCO.Text.EndsWith(".sdf", StringComparison.CurrentCultureIgnoreCase) Or txtNOME_BANCO.Text.Trim = "" Then
                txtNOME_BANCO.Text = NomeBancoPadrao()
            End If

            txtNOME_BANCO.Enabled = False
            txtNOME_BANCO.Text = ""

            btnLISTA_DB.Enabled = False
        ElseIf cboTIPO_DB.SelectedIndex = 2 Or cboTIPO_DB.SelectedIndex = 3 Then
            'Firebird
            lblNOME_BANCO.Text = mSessao.TraduzPalavra("Caminho do banco", False, False)
            lblSERVIDOR.Text = mSessao.TraduzPalavra("Servidor", False, False) & "\" & mSessao.TraduzPalavra("Nome", False, False)

            ' Clearing the data source empties the list, so Firebird and SQL Server CE have no
            ' authentication or provider choice.
            cboAUTENTICACAO.DataSource = Nothing
            cboAUTENTICACAO.Enabled = False
            ' Only Firebird gets an editable, widened name box and the browse button. For SQL
            ' Server CE the name box stays read-only, as set above.
            If cboTIPO_DB.SelectedIndex = 2 Then
                txtNOME_BANCO.Enabled = True
                btnPROCURAR_BANCO.Visible = True
                txtNOME_BANCO.Width = txtSERVIDOR.Width
            End If

            'Coloca o nome do banco padrão
            If System.IO.File.Exists(Application.StartupPath & "\ClubeNet.exe") Then
                If EhSistemaPersonalizado() Then
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "SistemaDeClube.sdf"
                    Else
                        txtNOME_BANCO.Text = CaminhoApp & "SistemaDeClube.fdb"
                    End If
                Else
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "GalneliaClubeNet.sdf"
                    Else
                        txtNOME_BANCO.Text = CaminhoApp & "GalneliaClubeNet.fdb"
                    End If
                End If
            ElseIf System.IO.File.Exists(Application.StartupPath & "\AcademiaNet.exe") Then
                If EhSistemaPersonalizado() Then
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "SistemaDeAcademia.sdf"
                    Else
                        txtNOME_BANCO.Text = CaminhoApp & "SistemaDeAcademia.fdb"
                    End If
                Else
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "GalneliaAcademiaNet.sdf"
                    Else
                        txtNOME_BANCO.Text = CaminhoApp & "GalneliaAcademiaNet.fdb"
                    End If
                End If
            Else
                If EhSistemaPersonalizado() Then
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "SistemaDeAcesso.sdf"
                    Else
                        txtNOME_BANCO.Text = CaminhoApp & "SistemaDeAcesso.fdb"
                    End If
                Else
                    If cboTIPO_DB.SelectedIndex = 3 Then
                        txtNOME_BANCO.Text = "GalneliaAcessoNet.sdf"
                    Else
                        txtNOME_BANCO.Text = CaminhoApp & "GalneliaAcessoNet.fdb"
                    End If
                End If
            End If

            btnLISTA_DB.Enabled = False
        End If

    End Sub

    Private Sub btnPROCURAR_BANCO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURAR_BANCO.Click

        Dim OFD As New OpenFileDialog
        If cboTIPO_DB.SelectedIndex = 3 Then
            OFD.Filter = mSessao.TraduzPalavra("Banco de dados SQL Server CE", False, False) & "|*.sdf" & "|" & mSessao.TraduzPalavra("Todos os arquivos", False, False) & "|*.*"
        Else
            OFD.Filter = mSessao.TraduzPalavra("Banco de dados Firebird", False, False) & "|*.fdb" & "|" & mSessao.TraduzPalavra("Todos os arquivos", False, False) & "|*.*"
        End If
        ' A file that does not exist yet can be chosen, so a path can be named before the database
        ' is created.
        OFD.CheckFileExists = False
        If OFD.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtNOME_BANCO.Text = OFD.FileName
        End If

    End Sub

    Private Sub lnkTESTAR_CONEXAO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTESTAR_CONEXAO.LinkClicked
        ' The link is disabled during the test, and DoEvents repaints it before the blocking save
        ' and connect.
        lnkTESTAR_CONEXAO.Enabled = False
        Application.DoEvents()
        SalvaDados(True)
        lnkTESTAR_CONEXAO.Enabled = True
    End Sub

    Private Sub btnABRIR_SCRIPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR_SCRIPT.Click

        Using OD As New OpenFileDialog

            OD.Filter = "Scripts SQL|*.sql" & "|" & mSessao.TraduzPalavra("Todos os arquivos", False, False) & "|*.*"
            If OD.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Try
                    ' Encoding.Default is the system ANSI code page, the same encoding used when
                    ' saving a script.
                    Using sr As New System.IO.StreamReader(OD.FileName, System.Text.Encoding.Default)
                        txtSCRIPT.Text = sr.ReadToEnd()
                        sr.Close()
                    End Using
                Catch ex As Exception
                    MsgBox(mSessao.TraduzPalavra("Falha ao carregar arquivo", False, False), MsgBoxStyle.Critical)
                End Try
            End If

        End Using

    End Sub

    Private Sub btnSALVAR_SCRIPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSALVAR_SCRIPT.Click

        Using OD As New SaveFileDialog
            OD.Filter = "Scripts SQL|*.sql" & "|" & mSessao.TraduzPalavra("Todos os arquivos", False, False) & "|*.*"
            If OD.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Try
                    Using sr As New System.IO.StreamWriter(OD.FileName, False, System.Text.Encoding.Default)
                        sr.Write(txtSCRIPT.Text.Replace(vbLf, vbCrLf))
                        sr.Close()
                    End Using
                Catch ex As Exception
                    MsgBox(mSessao.TraduzPalavra("Falha ao salvar arquivo", False, False), MsgBoxStyle.Critical)
                End Try
            End If
        End Using

    End Sub

    Private Sub lnkCRIAR_BANCO_DE_DADOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCRIAR_BANCO_DE_DADOS.LinkClicked
        ' Uses the default True. The settings are saved only when frmEXEC_SCRIPT reports that the
        ' database was created.
        CarregaVariavelConexao()

        Dim fExec As New frmEXEC_SCRIPT
        Call fExec.InformaAcao(mSessao, frmEXEC_SCRIPT.TAcao.CriarBanco, dadosArquivo)
        Call fExec.ShowDialog()
        If fExec.CriouBancoComSucesso Then
            Call SalvaDados()
        End If
        fExec.Dispose()
        fExec = Nothing

    End Sub

    Private Sub lnkATUALIZAR_BANCO_DE_DADOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkATUALIZAR_BANCO_DE_DADOS.LinkClicked
        Dim fExec As New frmEXEC_SCRIPT
        ' Nothing is saved after an update. Only the settings in the controls are passed to
        ' frmEXEC_SCRIPT.
        CarregaVariavelConexao(False)
        Call fExec.InformaAcao(mSessao, frmEXEC_SCRIPT.TAcao.AtualizarBanco, dadosArquivo)
        Call fExec.ShowDialog()
        fExec.Dispose()
        fExec = Nothing
    End Sub

    Private Sub btnSALVAR_RESULTADO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSALVAR_RESULTADO.Click

        Dim OD As New SaveFileDialog

        ' The grid is hidden at the start of each run and shown only when a table arrives. So a
        ' visible grid means the result is saved as XML, and otherwise the message log is saved as
        ' RTF.
        If dgvRESULTADO.Visible Then
            'XML
            OD.Filter = mSessao.TraduzPalavra("Arquivo XML", False, False) & "|*.xml" & "|" & mSessao.TraduzPalavra("Todos os arquivos", False, False) & "|*.*"
            Dim dt As DataTable = dgvRESULTADO.DataSource
            If OD.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Try
                    ' DataTable.WriteXml needs a table name, which a query result may not have.
                    dt.TableName = "ConfiguradorBancoDeDados"
                    dt.WriteXml(OD.FileName, XmlWriteMode.IgnoreSchema)
                Catch ex As Exception
                    MsgBox(mSessao.TraduzPalavra("Erro ao salvar arquivo", False, False) & " XML", MsgBoxStyle.Critical)
                End Try
            End If
        Else
            'RTF
            OD.Filter = mSessao.TraduzPalavra("Arquivo RTF", False, False) & "|*.rtf" & "|" & mSessao.TraduzPalavra("Todos os arquivos", False, False) & "|*.*"
            If OD.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Try
                    txtRESULTADO.SaveFile(OD.FileName, RichTextBoxStreamType.RichText)
                Catch ex As Exception
                    MsgBox(mSessao.TraduzPalavra("Erro ao salvar arquivo", False, False) & " RTF", MsgBoxStyle.Critical)
                End Try
            End If
        End If

    End Sub

    Private Sub btnEXECUTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXECUTAR.Click

        ' The buttons stay disabled while the worker thread runs, so a second run cannot start on
        ' top of the first.
        btnPESQUISAR.Enabled = False
        btnSALVAR_RESULTADO.Enabled = False
        lblPROC.Visible = True
        imgPROC.Visible = True
        btnCANCELAR.Enabled = True
        dgvRESULTADO.Visible = False
        btnEXECUTAR.Enabled = False
        CarregaVariavelConexao(False)
        txtRESULTADO.Text = ""

        ' Thread.Start takes one object, so the script and the database name travel together in a
        ' two-element array. Selected text, if any, runs instead of the whole script.
        Dim param(1) As String
        If txtSCRIPT.SelectedText <> "" Then
            param(0) = txtSCRIPT.SelectedText
        Else
            param(0) = txtSCRIPT.Text
        End If

        param(1) = txtNOME_BANCO.Text

        Dim th As New System.Threading.Thread(AddressOf ExecutaScriptPersonalizado)
        th.Start(param)
        ' The UI thread keeps pumping messages every 50 ms until the worker ends. Without this,
        ' the Invoke calls from the event handlers would wait forever, and Cancel could not be
        ' clicked.
        While th.IsAlive
            Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While

        btnEXECUTAR.Enabled = True
        lblPROC.Visible = False
        imgPROC.Visible = False
        btnCANCELAR.Enabled = False

    End Sub

    Private Sub ExecutaScriptPersonalizado(ByVal objeto As Object)
        ' Runs on the worker thread. Each run creates a new Consultas, and through WithEvents its
        ' handlers are rebound to the new instance.
        objConsulta = New Consultas(mSessao)
        objConsulta.ExecutaScripts(CType(objeto, String())(0), CType(objeto, String())(1))
    End Sub

    Private Sub objConsulta_Mensagem(ByVal Comando As System.String, ByVal Descricao As System.String, ByVal Erro As Boolean) Handles objConsulta.Mensagem
        Dim args(2) As Object
        args(0) = Comando
        args(1) = Descricao
        args(2) = Erro

        ' Invoke runs EscreveMensagem on the UI thread and blocks the caller until it finishes, so
        ' the controls are only touched from the thread that owns them.
        Call Me.Invoke(New dlgEscreveMensagem(AddressOf EscreveMensagem), args)
    End Sub

    Private Delegate Sub dlgEscreveMensagem(ByVal comando As System.String, ByVal descricao As System.String, ByVal erro As Boolean)
    Private Delegate Sub dlgMostraTabela(ByVal xDT As System.Data.DataTable)

    Private Sub objConsulta_RecebeTabela(ByVal xDT As System.Data.DataTable) Handles objConsulta.RecebeTabela
        Dim args(0) As Object
        args(0) = xDT
        Call Me.Invoke(New dlgMostraTabela(AddressOf MostraTabela), args)
    End Sub

    ''' <summary>
    ''' Turns each binary column into hex text the grid can show. For a column "dados", the original
    ''' is renamed "dados_", a string column named "dados" is added and filled, and then "dados_" is
    ''' removed. The text column ends up last, so column order can change.
    ''' </summary>
    Private Sub MostraTabela(ByVal xDT As System.Data.DataTable)

        ' Columns are sized to their cells once while binding, then auto-sizing is turned off so
        ' it does not run on every later change.
        dgvRESULTADO.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        Dim lCOLS As New List(Of String)
        For Each DC As DataColumn In xDT.Columns
            If DC.DataType.Name = "Byte[]" Then
                lCOLS.Add(DC.ColumnName)
            End If
        Next

        Dim i, j, k As Integer
        Dim bArr As Byte()
        Dim dr As DataRow
        Dim ResBinary As String

        If lCOLS.Count > 0 Then
            For i = 0 To lCOLS.Count - 1
                xDT.Columns(lCOLS(i)).ColumnName = lCOLS(i) & "_"
                xDT.Columns.Add(lCOLS(i), GetType(String))
            Next

            For Each dr In xDT.Rows
                For i = 0 To lCOLS.Count - 1
                    ' Only the first 100 bytes are written after "0x". A 5,000-byte value is shown
                    ' as "0x" followed by the hex of bytes 0 to 99, two digits a byte. A null value
                    ' leaves the text copy null.
                    If IsDBNull(dr(lCOLS(i) & "_")) Then Continue For
                    bArr = CType(dr(lCOLS(i) & "_"), Byte())
                    ResBinary = "0x"
                    For j = 0 To bArr.Length - 1
                        If j >= 100 Then
                            Exit For
                        End If
                        ResBinary += Hex(bArr(j)).PadLeft(2, "0"c)
                    Next
                    dr(lCOLS(i)) = ResBinary
                Next
            Next

            For k = 0 To lCOLS.Count - 1
                xDT.Columns.Remove(lCOLS(k) & "_")
            Next

        End If

        dgvRESULTADO.DataSource = xDT

        dgvRESULTADO.Visible = True
        btnPESQUISAR.Enabled = True
        btnSALVAR_RESULTADO.Enabled = True

        dgvRESULTADO.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None


    End Sub

    ''' <summary>
    ''' Appends each message on its own line. Errors are also colored red.
    ''' </summary>
    Private Sub EscreveMensagem(ByVal comando As System.String, ByVal descricao As System.String, ByVal erro As Boolean)
        txtRESULTADO.Text += descricao & vbCrLf

        btnPESQUISAR.Enabled = False
        btnSALVAR_RESULTADO.Enabled = True

        If erro = True Then
            ' Searches backwards, so the latest copy of the text is selected. If it is not found,
            ' the red color applies to the current selection or caret instead.
            If txtRESULTADO.Find(descricao.Trim, RichTextBoxFinds.Reverse) > -1 Then
                txtRESULTADO.SelectionStart = txtRESULTADO.Find(descricao.Trim, RichTextBoxFinds.Reverse)
                txtRESULTADO.SelectionLength = descricao.Length
            End If
            txtRESULTADO.SelectionColor = Color.Red
        End If

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        btnCANCELAR.Enabled = True
        ' The button is only enabled during a run, which is when objConsulta has been assigned.
        objConsulta.CancelaExecucaoScript()
    End Sub

    Private Sub txtSCRIPT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSCRIPT.KeyDown
        ' F5 works only while the Execute button is enabled, so it cannot start a run during
        ' another one.
        If e.KeyCode = Keys.F5 And btnEXECUTAR.Enabled Then
            btnEXECUTAR_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnPESQUISAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPESQUISAR.Click
        ' Search opens only when the grid shows a result table. A run that only produced messages
        ' does nothing here.
        If dgvRESULTADO.DataSource IsNot Nothing AndAlso dgvRESULTADO.Visible Then
            Using F As New frmPROCURA(dgvRESULTADO)
                F.ShowDialog()
            End Using
        End If

    End Sub

    Private Sub btnVER_RESULTADOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVER_RESULTADOS.Click
        ' Switches back to the configuration panel. The query panel keeps its script and results.
        pnlCONSULTAS.Visible = False
        pnlCONFIG.Visible = True
    End Sub

    Private Sub SecFLATBOTAO1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO1.Click
        ' The password dialog appears only until it succeeds once. After that, the button opens
        ' the query panel directly.
        If Not acertou_senha_tecnica Then
            Using w As New frmSENHA_TECNICA
                w.ShowDialog()
                If w.LoginSucceeded Then
                    acertou_senha_tecnica = True
                End If
            End Using
        End If

        If acertou_senha_tecnica Then
            pnlCONFIG.Visible = False
            pnlCONSULTAS.Visible = True
            txtSCRIPT.Focus()
        End If

    End Sub

    Private Sub SecFLATBOTAO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO2.Click
        ' Closes the form without saving. Settings are only written by the Save button, the
        ' connection test and a successful database creation.
        Me.Close()
    End Sub
End Class
