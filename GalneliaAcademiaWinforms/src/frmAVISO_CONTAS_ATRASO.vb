''' <summary>
''' Warns about overdue receivable accounts and lets the user print a report of them. The caller
''' passes the account and day counts to InformaContas, which fills the label and keeps the day
''' count for the print handler's filter and subtitle. On load the screen is translated, and
''' printing is disabled for users with report restrictions.
''' </summary>
Public Class frmAVISO_CONTAS_ATRASO
    ''' <summary>
    ''' Day threshold kept for the report; it stays 0 if InformaContas is never called.
    ''' </summary>
    Private quant_dias As Int32

    Public Sub InformaContas(ByVal QuantidadeContas As Int32, ByVal QuantidadeDias As Int32)
        ' The label text is a format template: {0} takes the account count and {1} the day count.
        Me.lblFrase.Text = String.Format(Me.lblFrase.Text, QuantidadeContas.ToString, QuantidadeDias.ToString)
        quant_dias = QuantidadeDias
    End Sub

    Private Sub frmAVISO_CONTAS_ATRASO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmAVISO_CONTAS_ATRASO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Dim myUsuarios As New Comum.Usuarios(DLLSessao)
        ' Or evaluates all three checks; any single True disables printing.
        If myUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1RELATORIO") Or _
           myUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2REL_FINANCEIRO") Or _
           myUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2REL_CONTAS_RECEBER_ATRASO") Then
            btnIMPRIMIR.Enabled = False
        End If
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Dim myRel As New Academia.Relatorios(DLLSessao)
        Dim Filtro As New Academia.Relatorios.stuFILTRO_CONTA_RECEBER_ATRASO
        Filtro.DiasAtraso = quant_dias
        Filtro.TipoOperador = Academia.Relatorios.TOperadorContasReceber.Maior
        ' Kept disabled while the report is built and shown, then re-enabled below.
        btnIMPRIMIR.Enabled = False

        Using report As New Stimulsoft.Report.StiReport
            report.Load(My.Resources.rel_contas_receber_atraso)
            report.RegData("datatable", myRel.DtContasReceberEmAtraso(Filtro))
            report.Dictionary.Synchronize()
            ' Synchronize rebuilds data sources from the registered data, so the first one is
            ' renamed afterwards to match "datatable".
            report.Dictionary.DataSources.Item(0).Name = "datatable"
            report.Dictionary.DataSources.Item(0).Alias = "datatable"
            report.Dictionary.Variables.Item("ntitulo").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório").ToUpper
            report.Dictionary.Variables.Item("subtitulo").Value = String.Format(DLLSessao.TraduzPalavra("Atraso maior que {0} dias", False, False), quant_dias)

            Comum.modPUBLICO.ConfiguraRelatorio(report, New Academia.Empresas(DLLSessao, False, False).RetornaLogo(1), DLLSessao.CaminhoApp, NomePrograma, False)
            report.Show(True)
        End Using

        btnIMPRIMIR.Enabled = True
    End Sub
End Class
