Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' History of the classifications each person went through, with the period of each one
''' (Relatorios.DtRelHistoricoClassificacao).
''' </summary>
Public Class frmREL_HISTORICO_CLASSIF

    Private Sub frmREL_HISTORICO_CLASSIF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        ' Position 0 filters by the date the classification began; 1, by the date it ended.
        cboTIPO_DATA.DataSource = New String() {DLLSessao.TraduzPalavra("Data Inicial"), DLLSessao.TraduzPalavra("Data Final")}
        EncheComboPessoas(cboPESSOA)
        EncheComboClassificacoes(cboCLASSIFICACAO)

        mskDATA_INI.Text = New Date(Date.Today.Year, Date.Today.Month, 1).ToString("dd/MM/yyyy")
        ' The end defaults to today, not to the month's last day as in the period reports.
        mskDATA_FIM.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub

    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        AbreCalendario(mc, mskDATA_INI)
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        AbreCalendario(mc, mskDATA_FIM)
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        DataEscolhida(mc)
    End Sub

    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Dim DataIni, DataFim As Date
        Dim cRel As New Relatorios(DLLSessao)
        Dim Dados As Relatorios.stuRELATORIO
        ' Stays Nothing unless a person is chosen, so the method gets Nothing rather than zero or
        ' a negative id for "no person"; the classification, by contrast, goes as its raw
        ' ValorCombo value.
        Dim Pessoa As Object = Nothing

        ' Validated before the button is disabled, so a bad period leaves the screen usable.
        If Not ConsistePeriodo(mskDATA_INI, mskDATA_FIM, DataIni, DataFim) Then Exit Sub

        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        If ValorCombo(cboPESSOA) > 0 Then Pessoa = ValorCombo(cboPESSOA)
        ' SelectedIndex is 0 or 1 and fits CByte; each combo's text goes along with its value.
        Dados = cRel.DtRelHistoricoClassificacao(CByte(cboTIPO_DATA.SelectedIndex), DataIni, DataFim, Pessoa, cboPESSOA.Text,
                                                 ValorCombo(cboCLASSIFICACAO), cboCLASSIFICACAO.Text)

        ' The data is fetched before the report exists; RegData is what binds it to the layout.
        Using report As New StiReport
            report.Load(My.Resources.rel_historico_classificacoes)
            report.RegData("datatable", Dados.DT)
            report.Dictionary.Variables("SubTitulo").Value = Dados.Subtitulo
            Cursor.Current = Cursors.Default
            MostraRelatorio(report, Dados.Logo, False)
        End Using

        ' Re-enabled once the viewer has returned and the report has been disposed.
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
