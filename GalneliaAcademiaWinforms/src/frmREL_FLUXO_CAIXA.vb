Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' Cash flow of a checking account over a period, forecast or realised: analytic (each account),
''' simple (per day) or balance chart (Relatorios.DtRelFluxoCaixaAnalitico / Simples / Grafico).
''' </summary>
Public Class frmREL_FLUXO_CAIXA

    Private Sub frmREL_FLUXO_CAIXA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        ' The positions are the values passed to Relatorios: period type 0 forecast, 1 realised;
        ' movements 0 all, 1 receivables only, 2 payables only.
        cboTIPO_PERIODO.DataSource = New String() {DLLSessao.TraduzPalavra("Previsto"), DLLSessao.TraduzPalavra("Realizado")}
        cboMOVIMENTACAO.DataSource = New String() {DLLSessao.TraduzPalavra("Todas"),
                                                   DLLSessao.TraduzPalavra("Somente Contas a Receber"),
                                                   DLLSessao.TraduzPalavra("Somente Contas a Pagar")}
        ' The position picks the Relatorios method in btnIMPRIMIR_Click: 0 analytic, 1 simple,
        ' anything else chart.
        cboMODELO.DataSource = New String() {DLLSessao.TraduzPalavra("Analítico"), DLLSessao.TraduzPalavra("Simples"), DLLSessao.TraduzPalavra("Gráfico")}

        Dim cConsulta As New Consultas(DLLSessao)
        With cboCONTA_CORRENTE
            ' Accounts are listed alphabetically; SelectedValue is the account id, converted with
            ' CInt when printing.
            .DataSource = cConsulta.RetornaTabela("select id, descricao from contas_correntes order by descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With

        ' The same current-month default as the other period reports: the first to the last day.
        mskDATA_INI.Text = New Date(Date.Today.Year, Date.Today.Month, 1).ToString("dd/MM/yyyy")
        mskDATA_FIM.Text = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(1).AddDays(-1).ToString("dd/MM/yyyy")
        ' Defaults to realised; the change raises cboTIPO_PERIODO_SelectedIndexChanged, which
        ' enables chkBOM_PARA.
        cboTIPO_PERIODO.SelectedIndex = 1
    End Sub

    Private Sub cboTIPO_PERIODO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIPO_PERIODO.SelectedIndexChanged
        ' The cheques' "Bom Para" only changes the date of realised receipts.
        chkBOM_PARA.Enabled = (cboTIPO_PERIODO.SelectedIndex = 1)
        ' Unchecked when disabled, so a forecast run never sends True for it.
        If Not chkBOM_PARA.Enabled Then chkBOM_PARA.Checked = False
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
        Dim UltimoSaldo As Double
        Dim cRel As New Relatorios(DLLSessao)
        Dim Dados As Relatorios.stuRELATORIO

        ' The account is checked before the period, so a missing account is reported first.
        If cboCONTA_CORRENTE.SelectedValue Is Nothing Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione a conta corrente"), MsgBoxStyle.Exclamation)
            cboCONTA_CORRENTE.Focus()
            Exit Sub
        End If
        If Not ConsistePeriodo(mskDATA_INI, mskDATA_FIM, DataIni, DataFim) Then Exit Sub

        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        Using report As New StiReport
            ' The analytic and simple calls receive UltimoSaldo, whose value later goes into
            ' SaldoFinal. The chart call takes no balance, and its layout gets no SaldoFinal
            ' variable.
            Select Case cboMODELO.SelectedIndex
                Case 0
                    Dados = cRel.DtRelFluxoCaixaAnalitico(cboTIPO_PERIODO.SelectedIndex, DataIni, DataFim, CInt(cboCONTA_CORRENTE.SelectedValue),
                                                          cboMOVIMENTACAO.SelectedIndex, UltimoSaldo, chkBOM_PARA.Checked)
                    report.Load(My.Resources.rel_fluxo_caixa_analitico)
                Case 1
                    Dados = cRel.DtRelFluxoCaixaSimples(cboTIPO_PERIODO.SelectedIndex, DataIni, DataFim, CInt(cboCONTA_CORRENTE.SelectedValue),
                                                        cboMOVIMENTACAO.SelectedIndex, UltimoSaldo, chkBOM_PARA.Checked)
                    report.Load(My.Resources.rel_fluxo_caixa_simples)
                Case Else
                    Dados = cRel.DtRelFluxoCaixaGrafico(cboTIPO_PERIODO.SelectedIndex, DataIni, DataFim, CInt(cboCONTA_CORRENTE.SelectedValue),
                                                        cboMOVIMENTACAO.SelectedIndex, chkBOM_PARA.Checked)
                    report.Load(My.Resources.rel_fluxo_caixa_grafico)
            End Select

            ' "datatable" is the data source name that each of the three layouts is bound to.
            report.RegData("datatable", Dados.DT)
            report.Dictionary.Variables("SubTitulo").Value = Dados.Subtitulo
            If cboMODELO.SelectedIndex <> 2 Then report.Dictionary.Variables("SaldoFinal").ValueObject = UltimoSaldo
            Cursor.Current = Cursors.Default
            ' The third argument is True only on an unregistered system.
            MostraRelatorio(report, Dados.Logo, Not DLLSessao.EhSistemaRegistrado)
        End Using

        ' Runs after the viewer, on every print.
        MsgTestaSistemaRegistrado()
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
