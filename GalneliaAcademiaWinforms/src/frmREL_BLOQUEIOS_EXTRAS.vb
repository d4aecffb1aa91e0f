Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' Report of a period's extra blocks, by start, end or due date, by
''' classification, person or class. Relatorios.DtRelBloqueiosExtras fills the report itself.
''' </summary>
Public Class frmREL_BLOQUEIOS_EXTRAS

    Private Sub frmREL_BLOQUEIOS_EXTRAS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        ' Placed 5 pixels right of the title, after TraduzTela, so the translated title's width is
        ' used.
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        ' The position is Relatorios.TipoDataBloqueiosExtras: 0 start date, 1 end date, 2 due date.
        cboTIPO_DATA.DataSource = New String() {DLLSessao.TraduzPalavra("Data Inicial"), DLLSessao.TraduzPalavra("Data Final"), DLLSessao.TraduzPalavra("Vencimento")}
        ' Filter combos; cboTURMA's value goes as the last argument to DtRelBloqueiosExtras.
        EncheComboClassificacoes(cboCLASSIFICACAO)
        EncheComboPessoas(cboPESSOA)
        EncheComboTurmas(cboTURMA)

        ' The period defaults to the current month. From the 1st, going one month ahead and one
        ' day back gives the last day, whether that is the 28th, 29th, 30th or 31st.
        mskDATA_INI.Text = New Date(Date.Today.Year, Date.Today.Month, 1).ToString("dd/MM/yyyy")
        mskDATA_FIM.Text = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(1).AddDays(-1).ToString("dd/MM/yyyy")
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

        ' ConsistePeriodo validates both boxes and returns the dates; on failure it exits while
        ' the button is still enabled.
        If Not ConsistePeriodo(mskDATA_INI, mskDATA_FIM, DataIni, DataFim) Then Exit Sub

        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        Using report As New StiReport
            ' The layout is loaded first because DtRelBloqueiosExtras writes its data into this
            ' report object rather than returning it.
            report.Load(My.Resources.rel_bloqueios_extras)
            ' SelectedIndex is cast straight to Relatorios.TipoDataBloqueiosExtras, so the combo's
            ' order must match that enum. Each filter goes as both its display text and its
            ' ValorCombo value.
            cRel.DtRelBloqueiosExtras(CType(cboTIPO_DATA.SelectedIndex, Relatorios.TipoDataBloqueiosExtras), DataIni, DataFim,
                                      cboCLASSIFICACAO.Text, ValorCombo(cboCLASSIFICACAO), cboPESSOA.Text, ValorCombo(cboPESSOA), report, ValorCombo(cboTURMA))
            ' The column caption follows the configured name for the identifier number, in upper
            ' case.
            report.Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
            Cursor.Current = Cursors.Default
            ' The logo already comes in the LogoEmpresa variable that DtRelBloqueiosExtras filled.
            MostraRelatorio(report, Nothing, False)
        End Using

        ' Re-enabled only after MostraRelatorio returns and the report has been disposed.
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
