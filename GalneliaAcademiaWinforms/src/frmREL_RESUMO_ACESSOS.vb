Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' Summary of each person's accesses over a period (Relatorios.DtRelResumoDeAcessos): number of accesses and
''' total time, with the limits that leave out whoever does not exceed them, and the people without access.
''' </summary>
Public Class frmREL_RESUMO_ACESSOS

    ''' <summary>
    ''' Translates the screen, fills the company, classification and display choices, and starts the
    ''' period from the first of the current month to today.
    ''' </summary>
    Private Sub frmREL_RESUMO_ACESSOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        EncheComboEmpresas(cboEMPRESA)
        EncheComboClassificacoes(cboCLASSIFICACAO)

        ' The position is the value of Mostrar: 0 every person, 1 only those with accesses, 2 only those without.
        cboMOSTRAR.DataSource = New String() {DLLSessao.TraduzPalavra("Todas as pessoas"),
                                              DLLSessao.TraduzPalavra("Somente pessoas com acessos"),
                                              DLLSessao.TraduzPalavra("Somente pessoas sem acessos")}
        ' Moving from the default position 0 to 1 raises SelectedIndexChanged, so the limit
        ' controls start enabled.
        cboMOSTRAR.SelectedIndex = 1

        mskDATA_INI.Text = New Date(Date.Today.Year, Date.Today.Month, 1).ToString("dd/MM/yyyy")
        mskDATA_FIM.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Runs on every change of the display choice, including the one Load makes.
    ''' </summary>
    Private Sub cboMOSTRAR_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMOSTRAR.SelectedIndexChanged
        ' Without accesses there is no number or time to limit.
        txtLIMITE_ACESSOS.Enabled = (cboMOSTRAR.SelectedIndex <> 2)
        txtLIMITE_TEMPO.Enabled = (cboMOSTRAR.SelectedIndex <> 2)
        chkBATIDAS_IMPARES.Enabled = (cboMOSTRAR.SelectedIndex <> 2)
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace reach the two limit boxes, which keeps the
    ''' CInt in btnIMPRIMIR_Click on digit text.
    ''' </summary>
    Private Sub txtLIMITE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLIMITE_ACESSOS.KeyPress, txtLIMITE_TEMPO.KeyPress
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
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
    ''' Reads period and limits, gets the summary from DtRelResumoDeAcessos, builds the subtitle,
    ''' and shows the portrait or landscape report.
    ''' </summary>
    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Dim DataIni, DataFim As Date
        Dim LimiteAcessos, LimiteTempo As Integer
        ' TempoGeral goes to DtRelResumoDeAcessos and is then shown through HoraSegundos as the
        ' report's TempoGeral variable.
        Dim TempoGeral As Integer = 0
        Dim cRel As New Relatorios(DLLSessao)
        Dim Dados As Relatorios.stuRELATORIO
        Dim Subtitulo As New StringBuilder

        If Not ConsistePeriodo(mskDATA_INI, mskDATA_FIM, DataIni, DataFim) Then Exit Sub
        ' An empty limit is 0, which does not limit.
        If txtLIMITE_ACESSOS.Enabled AndAlso txtLIMITE_ACESSOS.Text.Trim <> "" Then LimiteAcessos = CInt(txtLIMITE_ACESSOS.Text)
        ' A disabled box is not read, so the "without accesses" choice always sends limits of 0
        ' even if text remains in the boxes.
        If txtLIMITE_TEMPO.Enabled AndAlso txtLIMITE_TEMPO.Text.Trim <> "" Then LimiteTempo = CInt(txtLIMITE_TEMPO.Text)

        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' The display position goes as the Mostrar value (0, 1 or 2), along with the odd-punches
        ' checkbox.
        Dados = cRel.DtRelResumoDeAcessos(DataIni, DataFim, ValorCombo(cboCLASSIFICACAO), ValorCombo(cboEMPRESA), LimiteAcessos, LimiteTempo,
                                          TempoGeral, cboMOSTRAR.SelectedIndex, chkBATIDAS_IMPARES.Checked)

        Subtitulo.Append(DLLSessao.TraduzPalavra("Período")).Append(": ").Append(DataIni.ToString("dd/MM/yyyy")).Append(" ")
        Subtitulo.Append(DLLSessao.TraduzPalavra("até").ToLower).Append(" ").Append(DataFim.ToString("dd/MM/yyyy")).Append(". ")
        If ValorCombo(cboEMPRESA) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Empresa")).Append(": ").Append(cboEMPRESA.Text).Append(". ")
        If ValorCombo(cboCLASSIFICACAO) > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Classificação")).Append(": ").Append(cboCLASSIFICACAO.Text).Append(". ")
        ' The display choice text is always in the subtitle, and each limit is added only when
        ' above 0.
        Subtitulo.Append(cboMOSTRAR.Text).Append(". ")
        ' A limit of 5 adds "Mais de 5 acessos. ", and a time limit of 30 adds "Mais de 30
        ' minutos. ".
        If LimiteAcessos > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Mais de")).Append(" ").Append(LimiteAcessos).Append(" ").Append(DLLSessao.TraduzPalavra("acessos")).Append(". ")
        If LimiteTempo > 0 Then Subtitulo.Append(DLLSessao.TraduzPalavra("Mais de")).Append(" ").Append(LimiteTempo).Append(" ").Append(DLLSessao.TraduzPalavra("minutos")).Append(". ")

        Using report As New StiReport
            ' Both layouts receive the same data and variables; only the loaded resource differs.
            If chkPAISAGEM.Checked Then
                report.Load(My.Resources.rel_resumo_acessos_paisagem)
            Else
                report.Load(My.Resources.rel_resumo_acessos)
            End If
            report.RegData("datatable", Dados.DT)
            report.Dictionary.Variables("SubTitulo").Value = Subtitulo.ToString
            ' The report receives the total as the text HoraSegundos makes of TempoGeral.
            report.Dictionary.Variables("TempoGeral").Value = HoraSegundos(TempoGeral)
            report.Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
            Cursor.Current = Cursors.Default
            ' The last argument is True only when the system is not registered.
            MostraRelatorio(report, Dados.Logo, Not DLLSessao.EhSistemaRegistrado)
        End Using

        ' The registration message comes after the report is closed, and the button is enabled
        ' only after it.
        MsgTestaSistemaRegistrado()
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
