Imports Galnelia.Academia
Imports Galnelia.Comum

''' <summary>
''' Imports people from a fixed-column file with the layout of frmIMPORTAR_PESSOAS_CONFIG. The
''' chosen file is kept in the config ImpPesArquivo, which the scheduled import also reads.
''' </summary>
Public Class frmIMPORTAR_PESSOAS

    ''' <summary>
    ''' Whenever the path can change or is about to be used (file dialog, leaving the box,
    ''' Configurar, Agendar, Importar), the trimmed text is written to ImpPesArquivo through
    ''' SalvaArquivo. Importar checks the path and the password, then runs
    ''' ImportacaoPessoas.ImportarArquivo synchronously on the UI thread. Its Processo event drives
    ''' the progress bar and pumps messages, so Cancelar can reach the running import. objIMPORTACAO
    ''' is non-Nothing only for the length of that call, and the close and cancel handlers test it
    ''' to know an import is under way. The result code then becomes a message, and rejected rows
    ''' open in frmPESSOAS_REJEITADAS.
    ''' </summary>
    Private WithEvents objIMPORTACAO As ImportacaoPessoas

    Private Sub frmIMPORTAR_PESSOAS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmIMPORTAR_PESSOAS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The import runs on the UI thread with DoEvents; closing mid-import is refused.
        If objIMPORTACAO IsNot Nothing Then e.Cancel = True
    End Sub

    Private Sub frmIMPORTAR_PESSOAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' Starts from the path last saved in ImpPesArquivo.
        txtARQUIVO.Text = DLLSessao.LerConfig(CONFIG_ImpPesArquivo)
        ' Cancelar is enabled only from the start to the end of an import.
        btnCANCELAR.Enabled = False

        Dim Restricoes As New RestricoesCadastros(DLLSessao)
        ' A True answer to the inclusion restriction for people disables Importar; selecting,
        ' configuring and scheduling stay available.
        btnIMPORTAR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Pessoas, RestricoesCadastros.TiposAcao.Incluir)
    End Sub

    Private Sub btnSEL_ARQUIVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL_ARQUIVO.Click
        Using DI As New OpenFileDialog
            DI.Filter = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"

            If DI.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtARQUIVO.Text = DI.FileName
                ' Saved at once so the layout and scheduling screens see the new file without
                ' waiting for Leave.
                SalvaArquivo()
            End If
        End Using
    End Sub

    Private Sub txtARQUIVO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtARQUIVO.Leave
        SalvaArquivo()
    End Sub

    Private Sub SalvaArquivo()
        ' Writes only when the trimmed text differs from the stored value, so an emptied box
        ' stores an empty path.
        If txtARQUIVO.Text.Trim <> DLLSessao.LerConfig(CONFIG_ImpPesArquivo) Then
            DLLSessao.SalvarConfig(CONFIG_ImpPesArquivo, txtARQUIVO.Text.Trim)
        End If
    End Sub

    Private Sub btnCONFIGURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIGURAR.Click
        ' The layout screen previews the file named in ImpPesArquivo.
        SalvaArquivo()
        Abre_Form(frmIMPORTAR_PESSOAS_CONFIG)
    End Sub

    Private Sub btnAGENDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAGENDAR.Click
        SalvaArquivo()
        ' The task type is passed before frmAGENDA_TAREFAS is opened.
        frmAGENDA_TAREFAS.Informa_Tipo(AgendaTarefas.TipoTarefa.ImportarPessoas)
        Abre_Form(frmAGENDA_TAREFAS)
    End Sub

    Private Sub btnIMPORTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPORTAR.Click
        Dim Resposta As ImportacaoPessoas.stuRESPOSTA_IMPORTACAO

        ' A blank or whitespace-only path stops here, before the password prompt.
        If txtARQUIVO.Text.Trim = "" Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione o arquivo de importação"), MsgBoxStyle.Exclamation)
            txtARQUIVO.Focus()
            Exit Sub
        End If

        SalvaArquivo()

        ' A failed password check needs no cleanup, since no button has been disabled yet.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then Exit Sub

        btnIMPORTAR.Enabled = False
        btnFECHAR.Enabled = False
        btnCANCELAR.Enabled = True
        Cursor.Current = Cursors.WaitCursor

        ' Assigning the WithEvents field hooks Processo and marks the import as running for
        ' FormClosing and btnCANCELAR_Click.
        objIMPORTACAO = New ImportacaoPessoas(DLLSessao)
        Try
            Resposta = objIMPORTACAO.ImportarArquivo(txtARQUIVO.Text.Trim)
        Finally
            ' The Finally block runs even if ImportarArquivo throws. Clearing the field unhooks
            ' Processo and lets the form close again, and an exception still propagates past the
            ' messages below.
            objIMPORTACAO = Nothing
            btnCANCELAR.Enabled = False
            btnFECHAR.Enabled = True
            btnIMPORTAR.Enabled = True
            Cursor.Current = Cursors.Default
        End Try

        ' Result codes not listed here show no message.
        Select Case Resposta.Resposta
            Case ImportacaoPessoas.TipoResposta.ArquivoNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Arquivo de importação não encontrado"), MsgBoxStyle.Exclamation)
            Case ImportacaoPessoas.TipoResposta.ErroAoAbrirArquivo
                MsgBox(DLLSessao.TraduzPalavra("Erro ao abrir o arquivo de importação. Verifique se o usuário tem permissão de leitura ou se o arquivo está sendo usado por outro usuário."), MsgBoxStyle.Critical)
            Case ImportacaoPessoas.TipoResposta.ErroinesperadoDuranteImportacao
                MsgBox(DLLSessao.TraduzPalavra("Houve um erro inesperado durante a importação"), MsgBoxStyle.Critical)
            Case ImportacaoPessoas.TipoResposta.ImportacaoCancelada
                MsgBox(DLLSessao.TraduzPalavra("A importação foi cancelada"), MsgBoxStyle.Exclamation)
            Case ImportacaoPessoas.TipoResposta.OK
                ' Rejeitados may be Nothing; only a table with at least one row opens the rejects
                ' window, otherwise success is reported.
                If Resposta.Rejeitados IsNot Nothing AndAlso Resposta.Rejeitados.Rows.Count > 0 Then
                    MsgBox(DLLSessao.TraduzPalavra("Importação concluída. Algumas linhas não foram importadas."), MsgBoxStyle.Exclamation)
                    Dim Rejeitadas As New frmPESSOAS_REJEITADAS
                    Abre_Form(Rejeitadas)
                    Rejeitadas.RecebeDados(Resposta.Rejeitados)
                Else
                    MsgBox(DLLSessao.TraduzPalavra("Importação concluída com êxito"), MsgBoxStyle.Information)
                End If
        End Select
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        ' This click can only be handled while ImportarArquivo is still on the call stack, through
        ' the DoEvents in objIMPORTACAO_Processo, so all it does is ask the running import to
        ' stop.
        If objIMPORTACAO IsNot Nothing Then objIMPORTACAO.CancelarImportacao()
        ' Disabled at once so the request is not repeated; the Finally block in btnIMPORTAR_Click
        ' keeps it disabled afterwards.
        btnCANCELAR.Enabled = False
    End Sub

    Private Sub objIMPORTACAO_Processo(ByVal Passo As Long, ByVal Total As Long, ByVal Mensagem As String) Handles objIMPORTACAO.Processo
        ' A Total of zero or less leaves the bar as it is. Value is clamped to Total so an
        ' overshooting step stays inside the bar's range: Passo 120 with Total 100 sets Value 100,
        ' while the label still reads (120/100).
        If Total > 0 Then
            prbPROGRESSO.Maximum = CInt(Total)
            prbPROGRESSO.Value = CInt(Math.Min(Passo, Total))
        End If
        lblPROGRESSO.Text = Mensagem & " (" & Passo.ToString & "/" & Total.ToString & ")"
        ' Keeps the window painting and lets Cancelar reach CancelarImportacao.
        Application.DoEvents()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
