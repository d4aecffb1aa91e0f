Imports Galnelia.Comum

''' <summary>
''' Generates the current month's receivables for every person's periodic services through
''' ContasReceber.GerarContas, with a progress bar and a cancel button.
''' </summary>
Public Class frmGERAR_CONTAS_RECEBER

    ''' <summary>
    ''' Holds the generator only while GerarContas runs in btnGERAR_Click and is reset to Nothing
    ''' afterwards, so btnCANCELAR_Click can tell whether a generation is in progress. WithEvents
    ''' lets its Progresso event drive the progress bar.
    ''' </summary>
    Private WithEvents objCONTAS As Galnelia.Comum.ContasReceber
    ''' <summary>
    ''' Reset at the start of each run and set by btnCANCELAR_Click. After GerarContas returns, it
    ''' picks the cancelled message over the success message.
    ''' </summary>
    Private cancelou As Boolean = False

    Private Sub frmGERAR_CONTAS_RECEBER_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmGERAR_CONTAS_RECEBER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me)
        Me.Location = New Point(10, 10)
        CentralizaObjeto(pnlPROCESSANDO, Me)
        MostraUltimaGeracao()
    End Sub

    ''' <summary>
    ''' Shows the date ContasReceber saved after the last complete generation, or "-" when none.
    ''' </summary>
    Private Sub MostraUltimaGeracao()
        ' Called at load and again after every generation attempt, whether it succeeded, was
        ' cancelled or failed.
        Dim ultima As String = DLLSessao.LerConfig("Data_Ult_Geracao_Contas_Receber")
        If String.IsNullOrEmpty(ultima) Then
            lblULTIMA_GERACAO.Text = "-"
        Else
            lblULTIMA_GERACAO.Text = ultima
        End If
    End Sub

    Private Sub btnGERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGERAR.Click
        If MsgBox(DLLSessao.TraduzPalavra("Deseja gerar as contas a receber do mês atual?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Generate and Close are disabled so a second run cannot start from these buttons. Cancel
        ' is the only action left enabled.
        btnGERAR.Enabled = False
        btnFECHAR.Enabled = False
        btnCANCELAR.Enabled = True
        cancelou = False
        lblPROC_AVISO.Text = ""
        prbPROC.Value = 0
        pnlPROCESSANDO.BringToFront()
        pnlPROCESSANDO.Visible = True
        ' Refresh and DoEvents paint the panel before GerarContas keeps the UI thread busy.
        pnlPROCESSANDO.Refresh()
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        Try
            objCONTAS = New Galnelia.Comum.ContasReceber(DLLSessao)
            ' Runs on the UI thread and returns only when generation ends or is cancelled. The
            ' screen updates only through the Progresso handler.
            objCONTAS.GerarContas()

            Cursor.Current = Cursors.Default
            If cancelou Then
                MsgBox(DLLSessao.TraduzPalavra("Geração cancelada pelo usuário"), MsgBoxStyle.Exclamation)
            Else
                MsgBox(DLLSessao.TraduzPalavra("Contas geradas com êxito"), MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            GravaErro(ex)
            MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao gerar as contas") & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            objCONTAS = Nothing
            pnlPROCESSANDO.Visible = False
            btnGERAR.Enabled = True
            btnFECHAR.Enabled = True
        End Try

        MostraUltimaGeracao()
    End Sub

    Private Sub objCONTAS_Progresso(ByVal Total As Integer, ByVal Passo As Integer) Handles objCONTAS.Progresso
        lblPROC_AVISO.Text = DLLSessao.TraduzPalavra("Gerando contas") & Chr(13) & Chr(10) & Passo.ToString & " / " & Total.ToString
        ' Maximum is set before Value because a Value above Maximum throws. With the old Maximum
        ' at 100, Total 200 and Passo 150 would fail if Value were set first.
        prbPROC.Maximum = Total
        prbPROC.Value = Passo
        pnlPROCESSANDO.Refresh()
        ' Lets a click on Cancelar be handled while the generation runs.
        Application.DoEvents()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        If objCONTAS IsNot Nothing Then
            ' Set before CancelaGeracaoContas so the flag is already true when GerarContas
            ' returns.
            cancelou = True
            objCONTAS.CancelaGeracaoContas()
        End If
        ' Disabled after one click, so the cancel request goes out only once per run.
        btnCANCELAR.Enabled = False
    End Sub

    Private Sub frmGERAR_CONTAS_RECEBER_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing while generating asks the generation to stop after the current person.
        If pnlPROCESSANDO.Visible Then btnCANCELAR_Click(Nothing, Nothing)
    End Sub

    Private Sub btnAGENDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAGENDAR.Click
        ' The task type is passed before the form opens.
        frmAGENDA_TAREFAS.Informa_Tipo(AgendaTarefas.TipoTarefa.GerarContasReceber)
        Abre_Form(frmAGENDA_TAREFAS)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
