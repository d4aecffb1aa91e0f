Imports Galnelia.Comum

''' <summary>
''' Online Services: turns on the automatic updates (config HabilitaAtAuto, read by the Task
''' Manager), queries the service and schedules the update task.
''' </summary>
Public Class frmSO_AT_AUTOMATICAS

    Private Sub frmSO_AT_AUTOMATICAS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The box is checked only when the stored text is exactly "True", as Boolean.ToString writes
    ''' it in Concluir, and any other value leaves it unchecked. Only administrators can save, but
    ''' anyone can still check the service or open the schedule.
    ''' </summary>
    Private Sub frmSO_AT_AUTOMATICAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        chkHABILITAR.Checked = (DLLSessao.LerConfig(Config_Habilita_At_Auto) = "True")
        btnCONCLUIR.Enabled = DLLSessao.DadosUsuario.Administrador
    End Sub

    ''' <summary>
    ''' The CNPJ comes from the first company row by id and stays empty when there are no companies.
    ''' The running version's major, minor and build are passed to the service before the check.
    ''' Each result sets a message, and a result not listed here leaves the "consulting" text in
    ''' place.
    ''' </summary>
    Private Sub btnVERIFICAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVERIFICAR.Click
        Dim objSO As New ServicosOnline(DLLSessao)
        Dim objCon As New Consultas(DLLSessao)
        Dim Cnpj As String = ""
        Dim ServicoID As Integer
        Dim Versao As String = ""
        Dim Url As String = ""

        Cursor.Current = Cursors.WaitCursor
        lblSITUACAO.Text = DLLSessao.TraduzPalavra("Consultando o serviço...")
        ' Repaints the label now, because the blocking calls below would otherwise delay the
        ' "consulting" text until they finish.
        lblSITUACAO.Refresh()

        Using Tab As DataTable = objCon.RetornaTabela("select cnpj from empresas order by id", 1, False)
            If Tab.Rows.Count > 0 Then Cnpj = Tab.Rows(0)("cnpj").ToString
        End Using

        With My.Application.Info.Version
            objSO.InformaVersao(.Major.ToString, .Minor.ToString, .Build.ToString)
        End With

        Select Case objSO.VerificaAtualizacaoAutomatica(Cnpj, ServicoID, Versao, Url)
            Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.OK
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("Há uma nova versão disponível") & ": " & Versao
            Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.SemAtualizacaoDisponivel
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("O sistema já está atualizado")
            Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.ErroAutenticacao
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("Houve uma falha na autenticação com o servidor.")
            Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.ErroRede
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("Não foi possível consultar o estado do serviço. Verifique sua conexão com a internet.")
            Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.EmpresaNaoEncontrada
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("O sistema não conseguiu localizar o contrato do serviço para a empresa.")
            Case ServicosOnline.ResultadoVerificacaoAtualizacaoAutomatica.ValidadeExcedida
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("A validade do contrato do serviço para a empresa foi excedida.")
        End Select

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnAGENDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAGENDAR.Click
        ' The task type must be given before the schedule form opens so that it opens for
        ' automatic updates.
        frmAGENDA_TAREFAS.Informa_Tipo(AgendaTarefas.TipoTarefa.AtualizacaoAutomatica)
        Abre_Form(frmAGENDA_TAREFAS)
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' Writes "True" or "False", the exact text that Load compares against.
        DLLSessao.SalvarConfig(Config_Habilita_At_Auto, chkHABILITAR.Checked.ToString)
        Me.Close()
    End Sub

End Class
