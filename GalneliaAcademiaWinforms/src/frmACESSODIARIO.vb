Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' Report of one day's accesses: the listing (portrait or landscape) from Relatorios.DtAcessosDiario, or the
''' attendance sheet (entries and exits in pairs, with each person's time) from DtAcessosDiarioRelPresenca.
''' </summary>
Public Class frmACESSODIARIO

    ''' <summary>
    ''' Order matters here: translation runs first, then the subtitle is placed using the title's
    ''' width, the combos are filled, and AjustaModelo runs last so that the enabled state of
    ''' cboTIPO and cboSENTIDO matches the selected report model.
    ''' </summary>
    Private Sub frmACESSODIARIO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        ' Places the subtitle 5 pixels after the title's right edge. It is measured after
        ' TraduzTela has run.
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        EncheCombos()
        AjustaFiltrosRelatorio(Me, pnlFILTROS, {lblFILTRO1, lblFILTRO2, lblFILTRO3, lblFILTRO4, lblFILTRO5},
                               {cboFILTRO1, cboFILTRO2, cboFILTRO3, cboFILTRO4, cboFILTRO5})

        ' Starts on today's date in the same dd/MM/yyyy pattern that the print subtitle uses.
        ' ConsisteData checks the text again before printing.
        mskDATA.Text = Date.Today.ToString("dd/MM/yyyy")
        AjustaModelo()
    End Sub

    Private Sub EncheCombos()
        EncheComboPessoas(cboPESSOA)
        EncheComboEmpresas(cboEMPRESA)
        EncheComboClassificacoes(cboCLASSIFICACAO)
        EncheListaEquipamentos(lstEQUIPAMENTOS)

        ' Each item's position is the value DtAcessosDiario receives: tipo 1 denied, 2 allowed;
        ' sentido 1 entry, 2 exit, 3 tickets.
        cboTIPO.DataSource = New String() {DLLSessao.TraduzPalavra("Todos"), DLLSessao.TraduzPalavra("Bloqueados"), DLLSessao.TraduzPalavra("Liberados")}
        cboSENTIDO.DataSource = New String() {DLLSessao.TraduzPalavra("Todos"), DLLSessao.TraduzPalavra("Entradas"), DLLSessao.TraduzPalavra("Saídas"), DLLSessao.TraduzPalavra("Registros")}

        Dim dtPERIFERICOS As New DataTable
        dtPERIFERICOS.Columns.Add("id", GetType(Byte))
        dtPERIFERICOS.Columns.Add("descricao", GetType(String))
        dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Todos), DLLSessao.TraduzPalavra("Todos"))
        dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.NaoInformado), "(" & DLLSessao.TraduzPalavra("Não informado") & ")")
        dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Teclado), DLLSessao.TraduzPalavra("Teclado"))
        dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Barras), DLLSessao.TraduzPalavra("Barras"))
        dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Proximidade), DLLSessao.TraduzPalavra("Proximidade"))
        dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Mifare), DLLSessao.TraduzPalavra("Mifare"))
        dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Biometria), DLLSessao.TraduzPalavra("Biometria"))
        dtPERIFERICOS.Rows.Add(CByte(TiposPerifericos.Outros), DLLSessao.TraduzPalavra("Outros"))
        With cboPERIFERICO
            .DataSource = dtPERIFERICOS
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>Landscape applies only to the listing; totals and incomplete ones, only to the attendance sheet.</summary>
    Private Sub AjustaModelo()
        ' The presence sheet ignores landscape, and the listing ignores both presence options.
        ' Each control is enabled only under the model that reads it.
        chkPAISAGEM.Enabled = optLISTAGEM.Checked
        chkSOMENTE_TOTAIS.Enabled = optPRESENCA.Checked
        chkSOMENTE_INCOMPLETOS.Enabled = optPRESENCA.Checked
        ' The attendance sheet counts only the allowed accesses, in every direction.
        cboTIPO.Enabled = optLISTAGEM.Checked
        cboSENTIDO.Enabled = optLISTAGEM.Checked
        ' Disabled boxes are also unchecked. Otherwise a check left over from the other model
        ' would show up in the print path or subtitle the next time that model is chosen.
        If Not chkPAISAGEM.Enabled Then chkPAISAGEM.Checked = False
        If Not chkSOMENTE_TOTAIS.Enabled Then chkSOMENTE_TOTAIS.Checked = False
        If Not chkSOMENTE_INCOMPLETOS.Enabled Then chkSOMENTE_INCOMPLETOS.Checked = False
    End Sub

    ''' <summary>
    ''' Both radio buttons raise this event when the choice switches, so AjustaModelo may run twice.
    ''' Running it again gives the same result.
    ''' </summary>
    Private Sub optLISTAGEM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optLISTAGEM.CheckedChanged, optPRESENCA.CheckedChanged
        AjustaModelo()
    End Sub

    ''' <summary>
    ''' Checking totals clears incomplete. The cleared box raises its own event, but that handler
    ''' only acts when its box is checked, so the two never loop.
    ''' </summary>
    Private Sub chkSOMENTE_TOTAIS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSOMENTE_TOTAIS.CheckedChanged
        If chkSOMENTE_TOTAIS.Checked Then chkSOMENTE_INCOMPLETOS.Checked = False
    End Sub

    Private Sub chkSOMENTE_INCOMPLETOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSOMENTE_INCOMPLETOS.CheckedChanged
        If chkSOMENTE_INCOMPLETOS.Checked Then chkSOMENTE_TOTAIS.Checked = False
    End Sub

    Private Sub btnDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA.Click
        AbreCalendario(mc, mskDATA)
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        DataEscolhida(mc)
    End Sub

    ''' <summary>
    ''' Validates the date and time, builds a subtitle from the active filters, fetches the data for
    ''' the chosen model, and shows the report. The button stays disabled while this runs.
    ''' </summary>
    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Dim Data As Date
        Dim HoraIni As String = "", HoraFim As String = ""
        Dim cRel As New Relatorios(DLLSessao)
        Dim Dados As Relatorios.stuRELATORIO
        Dim Subtitulo As New StringBuilder
        Dim Equipamentos As String

        If Not ConsisteData(mskDATA, "Data", Data) Then Exit Sub
        ' ConsisteHorario fills HoraIni and HoraFim. DtAcessosDiario filters by time only when
        ' both values parse as dates, so an empty pair covers the whole day.
        If Not ConsisteHorario(mskHORA_INI, mskHORA_FIM, HoraIni, HoraFim) Then Exit Sub

        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' The checked device IDs are joined with commas. An empty result means no device filter,
        ' and DtAcessosDiario ignores any entry that is not an integer.
        Equipamentos = String.Join(",", ItensMarcados(lstEQUIPAMENTOS))

        'Subtitle with the filters used
        Subtitulo.Append(DLLSessao.TraduzPalavra("Data")).Append(": ").Append(Data.ToString("dd/MM/yyyy")).Append(". ")
        If HoraIni <> "" Then
            Subtitulo.Append(DLLSessao.TraduzPalavra("Horário")).Append(": ").Append(HoraIni).Append(" ").Append(DLLSessao.TraduzPalavra("até").ToLower).Append(" ").Append(HoraFim).Append(". ")
        End If
        ' ValorCombo returning 0 means no selection, which the report methods treat as no filter.
        ' Only values above 0 are named in the subtitle.
        If ValorCombo(cboPESSOA) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Pessoa")).Append(": ").Append(cboPESSOA.Text).Append(". ")
        If ValorCombo(cboEMPRESA) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Empresa")).Append(": ").Append(cboEMPRESA.Text).Append(". ")
        If ValorCombo(cboCLASSIFICACAO) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Classificação")).Append(": ").Append(cboCLASSIFICACAO.Text).Append(". ")
        Subtitulo.Append(TextoFiltrosRelatorio({lblFILTRO1, lblFILTRO2, lblFILTRO3, lblFILTRO4, lblFILTRO5},
                                               {cboFILTRO1, cboFILTRO2, cboFILTRO3, cboFILTRO4, cboFILTRO5}))
        If optLISTAGEM.Checked AndAlso cboTIPO.SelectedIndex > 0 Then Subtitulo.Append(cboTIPO.Text).Append(". ")
        If optLISTAGEM.Checked AndAlso cboSENTIDO.SelectedIndex > 0 Then Subtitulo.Append(cboSENTIDO.Text).Append(". ")

        Using report As New StiReport
            If optLISTAGEM.Checked Then
                ' SelectedIndex is passed as FiltroTipoAcesso and FiltroSentido, so for example
                ' Saídas at index 2 becomes FiltroSentido 2, an exit.
                Dados = cRel.DtAcessosDiario(Data, ValorCombo(cboEMPRESA), ValorCombo(cboCLASSIFICACAO), HoraIni, HoraFim, ValorCombo(cboPESSOA),
                                             cboTIPO.SelectedIndex, cboSENTIDO.SelectedIndex, Equipamentos,
                                             ValorCombo(cboFILTRO1), ValorCombo(cboFILTRO2), ValorCombo(cboFILTRO3), ValorCombo(cboFILTRO4), ValorCombo(cboFILTRO5),
                                             CType(cboPERIFERICO.SelectedValue, TiposPerifericos))
                If chkPAISAGEM.Checked Then
                    report.Load(My.Resources.rel_acessos_diario_listagem_paisagem)
                Else
                    report.Load(My.Resources.rel_acessos_diario_listagem)
                End If
            Else
                ' The presence overload always requests permitted events in every direction, so it
                ' takes no type or direction arguments.
                Dados = cRel.DtAcessosDiarioRelPresenca(Data, ValorCombo(cboEMPRESA), ValorCombo(cboCLASSIFICACAO), HoraIni, HoraFim, ValorCombo(cboPESSOA),
                                                        Equipamentos, chkSOMENTE_TOTAIS.Checked, chkSOMENTE_INCOMPLETOS.Checked,
                                                        ValorCombo(cboFILTRO1), ValorCombo(cboFILTRO2), ValorCombo(cboFILTRO3), ValorCombo(cboFILTRO4), ValorCombo(cboFILTRO5),
                                                        CType(cboPERIFERICO.SelectedValue, TiposPerifericos))
                report.Load(My.Resources.rel_acessos_diario_presencas)
                If chkSOMENTE_INCOMPLETOS.Checked Then Subtitulo.Append(DLLSessao.TraduzPalavra("Somente incompletos")).Append(". ")
            End If

            ' The data and variables are set after report.Load, so they apply to the template just
            ' loaded.
            report.RegData("datatable", Dados.DT)
            report.Dictionary.Variables("SubTitulo").Value = Subtitulo.ToString
            ' The header for n_identificador uses the configured field name, falling back to Nº
            ' Provisório, in upper case.
            report.Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
            Cursor.Current = Cursors.Default
            ' The cursor is reset before the viewer opens. The last argument is True when the
            ' system is not registered.
            MostraRelatorio(report, Dados.Logo, Not DLLSessao.EhSistemaRegistrado)
        End Using

        MsgTestaSistemaRegistrado()
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
