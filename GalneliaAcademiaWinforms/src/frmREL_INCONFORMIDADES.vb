Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Stimulsoft.Report

''' <summary>
''' Report of the unconfirmed passages (Relatorios.DtRelInconformidades), by equipment, over a
''' period and, if filled in, within a time range.
''' </summary>
Public Class frmREL_INCONFORMIDADES

    ''' <summary>
    ''' Translates the screen, fills the person combo and the equipment list, and starts the period
    ''' from the first day of the current month to today.
    ''' </summary>
    Private Sub frmREL_INCONFORMIDADES_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        lblSUBTITULO.Left = lblTITULO.Left + lblTITULO.Width + 5
        Location = New Point(10, 10)

        EncheComboPessoas(cboPESSOA)
        EncheListaEquipamentos(lstEQUIPAMENTOS)

        ' The start is day 1 of today's month and year, so on the 1st both dates are the same day.
        mskDATA_INI.Text = New Date(Date.Today.Year, Date.Today.Month, 1).ToString("dd/MM/yyyy")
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

    ''' <summary>
    ''' Checks period and time, then takes the rows, subtitle and logo together from
    ''' DtRelInconformidades and shows them.
    ''' </summary>
    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        Dim DataIni, DataFim As Date
        Dim HoraIni As String = "", HoraFim As String = ""
        Dim cRel As New Relatorios(DLLSessao)
        Dim Dados As Relatorios.stuRELATORIO
        Dim Pessoa As Object = Nothing

        If Not ConsistePeriodo(mskDATA_INI, mskDATA_FIM, DataIni, DataFim) Then Exit Sub
        If Not ConsisteHorario(mskHORA_INI, mskHORA_FIM, HoraIni, HoraFim) Then Exit Sub

        btnIMPRIMIR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' Nothing as the person lists everyone, within the user's restrictions.
        If ValorCombo(cboPESSOA) > 0 Then Pessoa = ValorCombo(cboPESSOA)
        ' The person's text goes along even when no person is chosen, and ItensMarcados gives the
        ' ticked equipment.
        Dados = cRel.DtRelInconformidades(DataIni, DataFim, Pessoa, cboPESSOA.Text, ItensMarcados(lstEQUIPAMENTOS), HoraIni, HoraFim)

        Using report As New StiReport
            report.Load(My.Resources.rel_inconformidades)
            report.RegData("datatable", Dados.DT)
            report.Dictionary.Variables("SubTitulo").Value = Dados.Subtitulo
            Cursor.Current = Cursors.Default
            ' Unlike the other report forms, the subtitle and logo both come from the Relatorios
            ' result rather than being built here.
            MostraRelatorio(report, Dados.Logo, Not DLLSessao.EhSistemaRegistrado)
        End Using

        ' The registration message comes after the report is closed, before the button is enabled
        ' again.
        MsgTestaSistemaRegistrado()
        btnIMPRIMIR.Enabled = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
