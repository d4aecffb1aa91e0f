Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' Report of a period's accesses by equipment (Relatorios.DtAcessosEquipamentos), in order of
''' date and time, optionally only the allowed ones and grouped by classification.
''' </summary>
Public Class frmACESSOEQUIP

    ''' <summary>
    ''' Run after TraduzTela, so the subtitle label is placed 5 pixels past the end of the title as
    ''' it stands after translation. The period then defaults to today for both ends, so printing
    ''' without changes covers a single day.
    ''' </summary>
    Private Sub frmACESSOEQUIP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        EncheComboEquipamentos(cboEQUIPAMENTO)
        EncheComboEmpresas(cboEMPRESA)
        EncheComboClassificacoes(cboCLASSIFICACAO)
        AjustaFiltrosRelatorio(Me, pnlFILTROS, {lblFILTRO1, lblFILTRO2, lblFILTRO3, lblFILTRO4, lblFILTRO5},
                               {cboFILTRO1, cboFILTRO2, cboFILTRO3, cboFILTRO4, cboFILTRO5})

        mskDATA_INI.Text = Date.Today.ToString("dd/MM/yyyy")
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
        Dim Subtitulo As New StringBuilder

        ' ConsistePeriodo supplies DataIni and DataFim. A rejected period exits before the button
        ' is disabled, so the form stays usable.
        If Not ConsistePeriodo(mskDATA_INI, mskDATA_FIM, DataIni, DataFim) Then Exit Sub

        ' Stays disabled while the data is fetched and the report is shown, and is enabled again
        ' only at the end.
        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' The arguments are positional, so their order must match DtAcessosEquipamentos. Each
        ' combo is passed as its value, not its text.
        Dados = cRel.DtAcessosEquipamentos(DataIni, DataFim, ValorCombo(cboEQUIPAMENTO), ValorCombo(cboEMPRESA), ValorCombo(cboCLASSIFICACAO),
                                           chkSOMENTE_LIBERADOS.Checked, chkAGRUPAR_CLASSIF.Checked,
                                           ValorCombo(cboFILTRO1), ValorCombo(cboFILTRO2), ValorCombo(cboFILTRO3), ValorCombo(cboFILTRO4), ValorCombo(cboFILTRO5))

        ' The subtitle reads "Período: start até end. ", with the translated "até" lowercased and
        ' both dates written as dd/MM/yyyy.
        Subtitulo.Append(DLLSessao.TraduzPalavra("Período")).Append(": ").Append(DataIni.ToString("dd/MM/yyyy")).Append(" ")
        Subtitulo.Append(DLLSessao.TraduzPalavra("até").ToLower).Append(" ").Append(DataFim.ToString("dd/MM/yyyy")).Append(". ")
        ' A filter whose combo value is 0 or less adds nothing to the subtitle. Otherwise the
        ' combo's shown text is written, not its id.
        If ValorCombo(cboEQUIPAMENTO) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Equipamento")).Append(": ").Append(cboEQUIPAMENTO.Text).Append(". ")
        If ValorCombo(cboEMPRESA) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Empresa")).Append(": ").Append(cboEMPRESA.Text).Append(". ")
        If ValorCombo(cboCLASSIFICACAO) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Classificação")).Append(": ").Append(cboCLASSIFICACAO.Text).Append(". ")
        Subtitulo.Append(TextoFiltrosRelatorio({lblFILTRO1, lblFILTRO2, lblFILTRO3, lblFILTRO4, lblFILTRO5},
                                               {cboFILTRO1, cboFILTRO2, cboFILTRO3, cboFILTRO4, cboFILTRO5}))
        If chkSOMENTE_LIBERADOS.Checked Then Subtitulo.Append(DLLSessao.TraduzPalavra("Somente acessos liberados")).Append(". ")

        Using report As New StiReport
            report.Load(My.Resources.rel_acessos_equipamentos)
            ' Without grouping, the rows keep the order returned by DtAcessosEquipamentos.
            If chkAGRUPAR_CLASSIF.Checked Then
                ' Grouped, the order is the classification's and, within it, date and time.
                Dados.DT.DefaultView.Sort = "nome_classif, data, hora"
                ' ToTable copies the rows in the view's sorted order. RegData receives the table
                ' itself, not its view, so without this copy the sort would be lost.
                Dados.DT = Dados.DT.DefaultView.ToTable
            End If
            report.RegData("datatable", Dados.DT)
            report.Dictionary.Variables("SubTitulo").Value = Subtitulo.ToString
            ' Passed as a Boolean object rather than text, so the report can test it directly.
            report.Dictionary.Variables("AgruparClassificacao").ValueObject = chkAGRUPAR_CLASSIF.Checked
            Cursor.Current = Cursors.Default
            ' The third argument is True when the system is not registered.
            MostraRelatorio(report, Dados.Logo, Not DLLSessao.EhSistemaRegistrado)
        End Using

        ' Runs after the Using block ends, so the report has already been disposed.
        MsgTestaSistemaRegistrado()
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
