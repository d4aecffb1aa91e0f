Imports System.Threading
Imports Galnelia.Academia

''' <summary>
''' Imports access records from a text file collected from a device, by the column layout set in
''' frmRECEBER_ARQUIVO_CONFIG (ArquivoImportacao).
''' </summary>
Public Class frmRECEBER_ARQUIVO

    ''' <summary>
    ''' WithEvents binds objARQUIVO_Processo to this instance's Processo event; btnRECEBER_Click
    ''' creates a fresh instance for each import.
    ''' </summary>
    Private WithEvents objARQUIVO As ArquivoImportacao
    ''' <summary>
    ''' True only while the import thread runs; FormClosing reads it to refuse closing.
    ''' </summary>
    Private recebendo As Boolean

    Private Sub frmRECEBER_ARQUIVO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        ' The last file read; the layout screen previews it.
        txtARQUIVO.Text = DLLSessao.LerConfig("ImpRegArquivo")
    End Sub

    Private Sub frmRECEBER_ARQUIVO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Covers closing by the title bar or Alt+F4, which disabling btnFECHAR alone does not
        ' block.
        If recebendo Then e.Cancel = True
    End Sub

    Private Sub btnPROCURAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPROCURAR.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"
            ' Cancelling the dialog keeps the previous path.
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtARQUIVO.Text = dlg.FileName
        End Using
    End Sub

    Private Sub lnkLAYOUT_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLAYOUT.LinkClicked
        ' Saved before the layout screen opens, so that screen reads the path just typed rather
        ' than the one from the last import.
        DLLSessao.SalvarConfig("ImpRegArquivo", txtARQUIVO.Text)
        Using f As New frmRECEBER_ARQUIVO_CONFIG
            f.ShowDialog()
        End Using
    End Sub

    Private Sub btnRECEBER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRECEBER.Click
        ' Only emptiness is checked here; a missing or unreadable file comes back from
        ' ImportarArquivo as its own response.
        If txtARQUIVO.Text.Trim = "" Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione o arquivo", False, False), MsgBoxStyle.Exclamation)
            txtARQUIVO.Focus()
            Exit Sub
        End If
        ' Remembered even if the import then fails, so the next opening of this screen shows it
        ' again.
        DLLSessao.SalvarConfig("ImpRegArquivo", txtARQUIVO.Text)

        ' Copied into locals so the worker thread reads no controls.
        Dim arquivo As String = txtARQUIVO.Text
        Dim naoRenomear As Boolean = chkNAO_RENOMEAR.Checked
        Dim resposta As ArquivoImportacao.stuRESPOSTA_IMPORTACAO = Nothing

        ' The buttons go off and the flag on before the thread starts, so neither a second click
        ' nor a close can happen mid-import.
        recebendo = True
        btnRECEBER.Enabled = False
        btnFECHAR.Enabled = False
        objARQUIVO = New ArquivoImportacao(DLLSessao)

        ' The lambda writes resposta, which is read only after the thread has ended.
        Dim th As New Thread(Sub() resposta = objARQUIVO.ImportarArquivo(arquivo, naoRenomear))
        th.Start()
        ' Waits for the thread while pumping messages, so the progress updates queued by
        ' objARQUIVO_Processo get painted; the 50 ms sleep keeps the wait from spinning a core.
        While th.IsAlive
            Application.DoEvents()
            Thread.Sleep(50)
        End While

        ' Back to the idle state: buttons on, label cleared and the bar at zero.
        recebendo = False
        btnRECEBER.Enabled = True
        btnFECHAR.Enabled = True
        lblPROCESSO.Text = ""
        prbPROCESSO.Value = 0

        Select Case resposta.Resposta
            Case ArquivoImportacao.TipoResposta.OK
                MsgBox(resposta.RegistrosProcessados & " " & DLLSessao.TraduzPalavra("registros recebidos", False, False), MsgBoxStyle.Information)
                ' Rejected people, if any, are listed in a separate modeless window after the
                ' count is shown.
                If resposta.Rejeitados IsNot Nothing AndAlso resposta.Rejeitados.Rows.Count > 0 Then
                    Dim rejeitados As New frmPESSOAS_REJEITADAS
                    rejeitados.RecebeDados(resposta.Rejeitados)
                    rejeitados.Show()
                End If
            Case ArquivoImportacao.TipoResposta.ArquivoNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Arquivo não encontrado", False, False), MsgBoxStyle.Exclamation)
            Case ArquivoImportacao.TipoResposta.ErroAoAbrirArquivo
                MsgBox(DLLSessao.TraduzPalavra("Erro ao abrir o arquivo", False, False), MsgBoxStyle.Critical)
            Case ArquivoImportacao.TipoResposta.LayoutIncompleto
                MsgBox(DLLSessao.TraduzPalavra("Configure o layout do arquivo", False, False), MsgBoxStyle.Exclamation)
            Case ArquivoImportacao.TipoResposta.TabelaEquipamentosVazia
                MsgBox(DLLSessao.TraduzPalavra("Não há equipamentos cadastrados", False, False), MsgBoxStyle.Exclamation)
            Case Else
                MsgBox(DLLSessao.TraduzPalavra("Erro inesperado durante a importação", False, False), MsgBoxStyle.Critical)
        End Select
    End Sub

    ''' <summary>
    ''' The event fires on the thread running ImportarArquivo, so BeginInvoke queues the update on
    ''' the UI thread. Long counts are clamped to the Integer range, and the step to the maximum,
    ''' because the bar needs Value within Maximum: a Total of 3,000,000,000 sets Maximum to
    ''' 2,147,483,647. With a Total of 0, only the message changes.
    ''' </summary>
    Private Sub objARQUIVO_Processo(ByVal Passo As Long, ByVal Total As Long, ByVal Mensagem As String) Handles objARQUIVO.Processo
        Me.BeginInvoke(Sub()
                           If Total > 0 Then
                               prbPROCESSO.Maximum = CInt(Math.Min(Total, Integer.MaxValue))
                               prbPROCESSO.Value = CInt(Math.Min(Passo, prbPROCESSO.Maximum))
                           End If
                           lblPROCESSO.Text = Mensagem
                       End Sub)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
