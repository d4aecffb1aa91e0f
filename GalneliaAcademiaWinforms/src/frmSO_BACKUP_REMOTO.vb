Imports Galnelia.Comum

''' <summary>
''' Online Services: sets up sending the backup copy to the remote server, done by the
''' Task Manager after each scheduled backup with remote backup (configs
''' HabilitaBacRemoto, BacRemotoSemEspaco and BacRemotoArquivoExiste).
''' </summary>
Public Class frmSO_BACKUP_REMOTO

    Private Sub frmSO_BACKUP_REMOTO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Each pair of options is set as complements, so exactly one of each pair is checked. A
    ''' missing or unexpected stored value selects the second option, either warning or renaming.
    ''' </summary>
    Private Sub frmSO_BACKUP_REMOTO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        chkHABILITAR.Checked = (DLLSessao.LerConfig("HabilitaBacRemoto") = "True")
        ' Only "1" selects the first option, as the task reads these configs.
        optAPAGAR_ANTIGOS.Checked = (DLLSessao.LerConfig("BacRemotoSemEspaco") = "1")
        optAVISAR_ERRO.Checked = Not optAPAGAR_ANTIGOS.Checked
        optSOBRESCREVER.Checked = (DLLSessao.LerConfig("BacRemotoArquivoExiste") = "1")
        optRENOMEAR.Checked = Not optSOBRESCREVER.Checked

        ' Only administrators can save these settings. Others can still check the service and open
        ' the schedule.
        btnCONCLUIR.Enabled = DLLSessao.DadosUsuario.Administrador
    End Sub

    ''' <summary>
    ''' Looks up the remote backup service for company 1's CNPJ, which stays empty when that row
    ''' does not exist. The FTP address, user and password are returned alongside the result, but
    ''' only the status and the available space in MB are shown.
    ''' </summary>
    Private Sub btnVERIFICAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVERIFICAR.Click
        Dim objSO As New ServicosOnline(DLLSessao)
        Dim objCon As New Consultas(DLLSessao)
        Dim Cnpj As String = ""
        Dim ServicoID, QtdMBytes As Integer
        Dim EnderecoFTP As String = ""
        Dim UsuarioFTP As String = ""
        Dim SenhaFTP As String = ""

        Cursor.Current = Cursors.WaitCursor
        lblSITUACAO.Text = DLLSessao.TraduzPalavra("Consultando o serviço...")
        ' Repaints the label before the blocking network call so the user sees that a query is
        ' running.
        lblSITUACAO.Refresh()

        ' The task uses the CNPJ of company id 1.
        Using Tab As DataTable = objCon.RetornaTabela("select cnpj from empresas where id = 1", 0, False)
            If Tab.Rows.Count > 0 Then Cnpj = Tab.Rows(0)("cnpj").ToString
        End Using

        Select Case objSO.VerificaBackupRemoto(Cnpj, ServicoID, QtdMBytes, EnderecoFTP, UsuarioFTP, SenhaFTP)
            Case ServicosOnline.ResultadoVerificacaoBackupRemoto.OK
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("Serviço disponível") & ": " & QtdMBytes.ToString & " MB"
            Case ServicosOnline.ResultadoVerificacaoBackupRemoto.FaltaConfigFTP
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("Não foi possível localizar as configurações do servidor FTP.")
            Case ServicosOnline.ResultadoVerificacaoBackupRemoto.ErroAutenticacao
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("Houve uma falha na autenticação com o servidor.")
            Case ServicosOnline.ResultadoVerificacaoBackupRemoto.ErroRede
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("Não foi possível consultar o estado do serviço. Verifique sua conexão com a internet.")
            Case ServicosOnline.ResultadoVerificacaoBackupRemoto.EmpresaNaoEncontrada
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("O sistema não conseguiu localizar o contrato do serviço para a empresa.")
            Case ServicosOnline.ResultadoVerificacaoBackupRemoto.ValidadeExcedida
                lblSITUACAO.Text = DLLSessao.TraduzPalavra("A validade do contrato do serviço para a empresa foi excedida.")
        End Select

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnAGENDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAGENDAR.Click
        ' Schedules a GerarBackup task, because the remote send happens after a scheduled backup
        ' rather than as a task of its own.
        frmAGENDA_TAREFAS.Informa_Tipo(AgendaTarefas.TipoTarefa.GerarBackup)
        Abre_Form(frmAGENDA_TAREFAS)
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' Stores the check box as "True" or "False" and each option pair as "1" or "0", the same
        ' texts Load reads back.
        DLLSessao.SalvarConfig("HabilitaBacRemoto", chkHABILITAR.Checked.ToString)
        DLLSessao.SalvarConfig("BacRemotoSemEspaco", If(optAPAGAR_ANTIGOS.Checked, "1", "0"))
        DLLSessao.SalvarConfig("BacRemotoArquivoExiste", If(optSOBRESCREVER.Checked, "1", "0"))
        Me.Close()
    End Sub

End Class
