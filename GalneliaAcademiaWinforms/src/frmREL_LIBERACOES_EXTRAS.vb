Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' Report of the extra releases (access outside the schedule) that begin or end within a period
''' (Relatorios.DtRelLiberacoesExtras), by classification, person or class.
''' </summary>
Public Class frmREL_LIBERACOES_EXTRAS

    ''' <summary>
    ''' Translates the screen, fills the date-type, classification, person and class choices, and
    ''' sets the period to the whole current month.
    ''' </summary>
    Private Sub frmREL_LIBERACOES_EXTRAS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        ' The position is Relatorios.TipoDataLiberacoesExtras: 0 start date, 1 end date.
        cboTIPO_DATA.DataSource = New String() {DLLSessao.TraduzPalavra("Data Inicial"), DLLSessao.TraduzPalavra("Data Final")}
        EncheComboClassificacoes(cboCLASSIFICACAO)
        EncheComboPessoas(cboPESSOA)
        EncheComboTurmas(cboTURMA)

        mskDATA_INI.Text = New Date(Date.Today.Year, Date.Today.Month, 1).ToString("dd/MM/yyyy")
        ' The first day of next month minus one day is the last day of this one: in a leap-year
        ' February this gives the 29th.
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

    ''' <summary>
    ''' Only the period is checked; this report has no time range.
    ''' </summary>
    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Dim DataIni, DataFim As Date
        Dim cRel As New Relatorios(DLLSessao)
        Dim Dados As Relatorios.stuRELATORIO
        Dim Subtitulo As New StringBuilder

        If Not ConsistePeriodo(mskDATA_INI, mskDATA_FIM, DataIni, DataFim) Then Exit Sub

        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' The date-type position is cast straight to the enum, so the order of the two texts in
        ' Load must match Relatorios.TipoDataLiberacoesExtras.
        Dados = cRel.DtRelLiberacoesExtras(DataIni, DataFim, CType(cboTIPO_DATA.SelectedIndex, Relatorios.TipoDataLiberacoesExtras),
                                           ValorCombo(cboCLASSIFICACAO), ValorCombo(cboPESSOA), ValorCombo(cboTURMA))

        ' The subtitle starts with the chosen date-type text, giving "<date type> entre <start> e
        ' <end>. ", followed by each chosen filter.
        Subtitulo.Append(cboTIPO_DATA.Text).Append(" ").Append(DLLSessao.TraduzPalavra("entre").ToLower).Append(" ")
        Subtitulo.Append(DataIni.ToString("dd/MM/yyyy")).Append(" ").Append(DLLSessao.TraduzPalavra("e").ToLower).Append(" ")
        Subtitulo.Append(DataFim.ToString("dd/MM/yyyy")).Append(". ")
        If ValorCombo(cboCLASSIFICACAO) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Classificação")).Append(": ").Append(cboCLASSIFICACAO.Text).Append(". ")
        If ValorCombo(cboPESSOA) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Pessoa")).Append(": ").Append(cboPESSOA.Text).Append(". ")
        If ValorCombo(cboTURMA) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Turma")).Append(": ").Append(cboTURMA.Text).Append(". ")

        Using report As New StiReport
            report.Load(My.Resources.rel_liberacoes_extras)
            report.RegData("datatable", Dados.DT)
            report.Dictionary.Variables("SubTitulo").Value = Subtitulo.ToString
            ' The identifier column title is the configured field name, or "Nº Provisório", in
            ' upper case.
            report.Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
            Cursor.Current = Cursors.Default
            ' The last argument is always False here, and no registration message follows, unlike
            ' the other report forms.
            MostraRelatorio(report, Dados.Logo, False)
        End Using

        ' Enabled again only after the report has been shown and disposed.
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
