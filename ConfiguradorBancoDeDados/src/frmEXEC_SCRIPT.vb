' Runs a database creation or update SQL script against a chosen connection, choosing the script
' file by database type and executing it on a worker thread while the form keeps pumping messages.
' InformaAcao must be called before a run to set the session, the action and the connection. A run
' starts from the Start button or from the automatic start when the form is shown. The flags
' ocorreu_erro and ocorreu_erro_criacao are shared by the Consultas message handler, the cancel
' button and FazExecucao. A create run that ends without errors switches the action to update and
' calls FazExecucao again.
Imports System.IO
Imports System.IO.File
Imports Galnelia.Comum

Public Class frmEXEC_SCRIPT
    Public Enum TAcao
        CriarBanco
        AtualizarBanco
    End Enum
    Private silencioso As Boolean = False
    Private WithEvents objConsultas As Consultas
    Private janelaResultados As New frmRESULTADOS
    Private oper As TAcao
    Private conexao As ConexaoBancoDeDados.stuCONFIG_BANCO
    Private CaminhoAPP As String
    Private mSessao As Sessao
    ''' <summary>
    ''' Set by the create step so that the chained update keeps the results already collected and
    ''' the success message is shown once, by the outer call, after the update has cleared this
    ''' flag.
    ''' </summary>
    Private primeira_acao_silenciosa As Boolean = False
    Private ocorreu_erro As Boolean = False
    ''' <summary>
    ''' Starts True so CriouBancoComSucesso reports failure until a run has reset it.
    ''' </summary>
    Private ocorreu_erro_criacao As Boolean = True
    Public IniciarExecucaoAutomatica As Boolean = False

    Public ReadOnly Property CriouBancoComSucesso As Boolean
        Get
            Return Not ocorreu_erro_criacao
        End Get
    End Property

    Public Sub InformaAcao(ByVal DLLSessao As Sessao, ByVal TipoOperacao As TAcao, ByVal DadosConexao As ConexaoBancoDeDados.stuCONFIG_BANCO)
        CaminhoAPP = Application.StartupPath & "\"
        oper = TipoOperacao
        conexao = DadosConexao
        mSessao = DLLSessao
        Select Case conexao.TipoBancoDados
            Case TiposBancoDeDados.SQLServer
                lblTipo.Text = "SQL Server"
            Case TiposBancoDeDados.ADONet
                lblTipo.Text = "ADO.Net"
            Case TiposBancoDeDados.FirebirdServer
                lblTipo.Text = "Firebird"
            Case TiposBancoDeDados.SQLServerCE
                lblTipo.Text = "SQL Server CE"
            Case Else
                lblTipo.Text = "Oracle"
        End Select
        If conexao.TipoBancoDados = TiposBancoDeDados.SQLServerCE Then
            lblServidor.Visible = False
        End If
        lblServidor.Text = conexao.NomeServidor
        lblUsuario.Text = conexao.Usuario
        lblNomeBanco.Text = conexao.NomeBanco
        If lblNomeBanco.Text.Length > 34 Then
            For w As Integer = 34 To lblNomeBanco.Text.Length - 1 Step 34
                lblNomeBanco.Text = lblNomeBanco.Text.Insert(w, vbNewLine)
            Next
        End If
        If TipoOperacao = TAcao.AtualizarBanco Then
            Me.Text = mSessao.TraduzPalavra("Atualização de Banco de Dados", False, False)
            lblTITULO.Text = mSessao.TraduzPalavra("Atualizar Banco de Dados", False, False)
        Else
            Me.Text = mSessao.TraduzPalavra("Criação de Banco de Dados", False, False)
            lblTITULO.Text = mSessao.TraduzPalavra("Criar Banco de Dados", False, False)
        End If
    End Sub
    ''' <summary>
    ''' Every message goes to the results grid. Any error blocks the chained update and the success
    ''' message.
    ''' </summary>
    Private Sub objConsultas_Mensagem(ByVal Comando As String, ByVal Descricao As String, ByVal Erro As Boolean) Handles objConsultas.Mensagem
        janelaResultados.AdicionaLinha(Comando, Descricao)
        If Erro Then
            ocorreu_erro = True
            ' An error counts as a creation failure in three cases: any error during create, an
            ' update error whose lowercased text contains the translated connection-failure
            ' phrase, or any error after Cancel has disabled its button.
            If (oper = TAcao.AtualizarBanco And Descricao.ToLower.Contains(mSessao.TraduzPalavra("falha ao conectar", False, False))) Or (oper = TAcao.CriarBanco) Or Not btnCANCELAR.Enabled Then
                ocorreu_erro_criacao = True
                btnVER_RESULTADOS.Image = My.Resources.erro
            End If
        End If
    End Sub
    Public Sub FazExecucao()
        Dim streader As StreamReader
        Dim vparam(1) As String
        Dim caminhoSQL As String = ""

        ocorreu_erro_criacao = False
        ocorreu_erro = False

        btnVER_RESULTADOS.Image = My.Resources.iJUST

        ' A new Consultas is made for each run, including the chained update. Assigning it to the
        ' WithEvents field moves the Mensagem handler to the new instance.
        objConsultas = New Consultas(mSessao)

        ' Only the outermost run clears the results, so create and update output end up in one
        ' list.
        If Not primeira_acao_silenciosa Then
            janelaResultados.LimpaDT()
        End If
        If oper = TAcao.CriarBanco Then
            Select Case conexao.TipoBancoDados
                Case TiposBancoDeDados.SQLServer, TiposBancoDeDados.SQLServerCE
                    caminhoSQL = CaminhoAPP & "scripts\SQL Server\1 - criacao SQL SERVER.sql"
                Case TiposBancoDeDados.FirebirdServer
                    caminhoSQL = CaminhoAPP & "scripts\Firebird\1 - criacao FIREBIRD.sql"
                Case Else
                    caminhoSQL = CaminhoAPP & "scripts\Oracle\1 - criacao ORACLE.sql"
            End Select
            primeira_acao_silenciosa = True
        Else
            Select Case conexao.TipoBancoDados
                Case TiposBancoDeDados.SQLServer, TiposBancoDeDados.SQLServerCE
                    caminhoSQL = CaminhoAPP & "scripts\SQL Server\2 - atualiza SQL SERVER.sql"
                Case TiposBancoDeDados.FirebirdServer
                    caminhoSQL = CaminhoAPP & "scripts\Firebird\2 - atualiza FIREBIRD.sql"
                Case Else
                    caminhoSQL = CaminhoAPP & "scripts\Oracle\2 - atualiza ORACLE.sql"
            End Select
        End If
        ' A missing script closes the form. Only for create is this recorded as a creation
        ' failure.
        If Not Exists(caminhoSQL) Then
            If Not silencioso Then MsgBox(mSessao.TraduzPalavra("Arquivo de script não encontrado", False, False), MsgBoxStyle.Critical, Nothing)
            If oper = TAcao.CriarBanco Then ocorreu_erro_criacao = True
            Me.Close()
            Exit Sub
        End If

        ' Encoding.Default reads the script with the system's ANSI code page.
        streader = New StreamReader(caminhoSQL, System.Text.Encoding.Default)
        vparam(0) = streader.ReadToEnd

        ' For the two Oracle types the user name is passed as the second script parameter. Every
        ' other type gets the database name.
        If conexao.TipoBancoDados = TiposBancoDeDados.NativeOracle10 Or conexao.TipoBancoDados = TiposBancoDeDados.OracleMS Then
            vparam(1) = lblUsuario.Text
        Else
            vparam(1) = lblNomeBanco.Text.Replace(vbLf, "").Replace(vbCr, "")
        End If
        streader.Close()

        ' The script runs on a separate thread, while this loop keeps processing UI events so
        ' Cancel can be clicked. FazExecucao does not return until the script ends.
        Dim t As New Threading.Thread(AddressOf executar_script)
        t.Start(vparam)
        While t.IsAlive
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' Recursion: a clean create run is followed by an update run on the same form.
        If oper = TAcao.CriarBanco And Not ocorreu_erro Then
            oper = TAcao.AtualizarBanco
            FazExecucao()
        End If
        If Not primeira_acao_silenciosa And Not silencioso And Not IniciarExecucaoAutomatica And Not ocorreu_erro Then
            MsgBox(mSessao.TraduzPalavra("Processo concluído com êxito", False, False), MsgBoxStyle.Information, Nothing)
        Else
            primeira_acao_silenciosa = False
        End If
    End Sub

    Private Sub executar_script(ByVal objeto As Object)
        ' The object is the two-element array built in FazExecucao: the script text, then the
        ' database or user name.
        Dim sql As String = DirectCast(objeto, String())(0)
        Dim NomeBanco As String = DirectCast(objeto, String())(1)
        objConsultas.ExecutaScripts(sql, NomeBanco)
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        ' Disabling Cancel is also the signal that cmdEXECUTA checks later to re-enable Start.
        ' Setting ocorreu_erro prevents the chained update and the success message.
        btnCANCELAR.Enabled = False
        ocorreu_erro = True
        objConsultas.CancelaExecucaoScript()
        btnVER_RESULTADOS.Image = My.Resources.erro
        Application.DoEvents()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub
    Private Sub btnVER_RESULTADOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVER_RESULTADOS.Click
        janelaResultados.ShowDialog()
    End Sub
    ''' <summary>
    ''' When called as the click handler, silent is always False. Passing True suppresses the
    ''' missing-script and success message boxes.
    ''' </summary>
    Public Sub cmdEXECUTA(ByVal sender As System.Object, ByVal e As System.EventArgs, Optional ByVal silent As Boolean = False) Handles btnINICIAR.Click
        silencioso = silent
        btnVER_RESULTADOS.Enabled = False
        btnCANCELAR.Enabled = True
        btnINICIAR.Enabled = False
        prbPROGRESSO.Style = ProgressBarStyle.Marquee
        prbPROGRESSO.MarqueeAnimationSpeed = 50
        FazExecucao()
        prbPROGRESSO.Style = ProgressBarStyle.Blocks
        prbPROGRESSO.MarqueeAnimationSpeed = 0
        ' Start becomes clickable again only after a cancelled run. A completed run leaves it
        ' disabled.
        If Not btnCANCELAR.Enabled Then btnINICIAR.Enabled = True
        btnCANCELAR.Enabled = False
        btnVER_RESULTADOS.Enabled = True
    End Sub

    ''' <summary>
    ''' PerformClick runs the whole execution synchronously. The form then waits one second and
    ''' closes itself.
    ''' </summary>
    Private Sub frmEXEC_SCRIPT_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
        Application.DoEvents()
        If IniciarExecucaoAutomatica Then
            btnINICIAR.PerformClick()
            Threading.Thread.Sleep(1000)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The results window lives as long as this form; it goes with it.
    ''' </summary>
    Private Sub frmEXEC_SCRIPT_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        janelaResultados.Dispose()
    End Sub

    ''' <summary>
    ''' Labels are translated with a separate Sessao loaded from the application's directory, not
    ''' with the session passed to InformaAcao.
    ''' </summary>
    Private Sub frmEXEC_SCRIPT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DLLSessao As New Sessao
        DLLSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"
        DLLSessao.LerArquivoIdioma()
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        lblTIPO_BANCO.Text = DLLSessao.TraduzPalavra("Tipo de Banco", False, False) & ":"
        lblSERVIDOR1.Text = DLLSessao.TraduzPalavra("Servidor", False, False) & ":"
        lblUSUARIO1.Text = DLLSessao.TraduzPalavra("Usuário", False, False) & ":"
        lblSENHA.Text = DLLSessao.TraduzPalavra("Nome do banco", False, False) & ":"
    End Sub

End Class
