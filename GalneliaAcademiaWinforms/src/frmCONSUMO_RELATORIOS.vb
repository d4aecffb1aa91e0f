' A Windows form that collects a date range and an optional time range, validates them, and then
' shows a consumption report. The two date buttons share one calendar control: each one moves it,
' preloads it with the field's current date and tags it "ini" or "fim". The DateSelected handler
' reads that tag to know which masked box to fill, then hides the calendar. The OK handler
' validates first, then gets the report data from the Relatorios object and binds it to a
' Stimulsoft report loaded from embedded resources.
Imports Galnelia.Academia
Imports Galnelia.Academia.Relatorios
Imports Galnelia.Comum

Public Class frmCONSUMO_RELATORIOS

    Private Sub frmCONSUMO_RELATORIOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONSUMO_RELATORIOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()

    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()

    End Sub

#Region "Ajuste de tela"

    ' Funções responsáveis pelo ajuste na janela

    Private Sub AjustaTela()

        modPRINCIPAL.DLLSessao.TraduzTela(Me, Nothing, False, False)

    End Sub

#End Region

    Private Sub btnDATA_INI_Click(sender As Object, e As EventArgs) Handles btnDATA_INI.Click
        mc.Location = New System.Drawing.Point(182, 80)
        ' If the field holds no valid date, the calendar keeps whatever selection it had from its
        ' last use.
        If IsDate(mskDATA_INI.Text) Then mc.SetDate(CDate(mskDATA_INI.Text))
        mc.BringToFront()
        ' mc_DateSelected reads this tag to decide which field receives the picked date.
        mc.Tag = "ini"
        mc.Visible = True

    End Sub

    Private Sub btnDATA_FIM_Click(sender As Object, e As EventArgs) Handles btnDATA_FIM.Click
        mc.Location = New System.Drawing.Point(162, 80)
        If IsDate(mskDATA_FIM.Text) Then mc.SetDate(CDate(mskDATA_FIM.Text))
        mc.BringToFront()
        mc.Tag = "fim"
        mc.Visible = True

    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' Relies on one of the date buttons having set Tag before the calendar was shown.
        Select Case mc.Tag.ToString
            ' Written as dd/MM/yyyy so the masked box shows the date in the layout its mask
            ' expects.
            Case "ini" : mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim" : mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    Private Function ConsisteDados() As Boolean
        If Not IsDate(mskDATA_INI.Text) Then
            MsgBox(modPRINCIPAL.DLLSessao.TraduzPalavra("Preencha a data inicial corretamente", False, False), MsgBoxStyle.Exclamation)
            mskDATA_INI.Focus()
            Return False
        End If
        If Not IsDate(mskDATA_FIM.Text) Then
            MsgBox(modPRINCIPAL.DLLSessao.TraduzPalavra("Preencha a data final corretamente", False, False), MsgBoxStyle.Exclamation)
            mskDATA_FIM.Focus()
            Return False
        End If
        ' Equal dates pass, and only an end date before the start date is rejected; for example,
        ' 10/05/2024 to 10/05/2024 is accepted.
        If CDate(mskDATA_FIM.Text) < CDate(mskDATA_INI.Text) Then
            MsgBox(modPRINCIPAL.DLLSessao.TraduzPalavra("A data inicial deve ser menor que a data final", False, False), MsgBoxStyle.Exclamation)
            mskDATA_INI.Focus()
            Return False
        End If
        ' "__:__:__" is the untouched mask, so the times are optional. Once either time is typed,
        ' both must be valid. For example, 08:00:00 with a blank end time stops at the Hora Final
        ' check.
        If mskHORA_INI.Text <> "__:__:__" Or mskHORA_FIM.Text <> "__:__:__" Then
            If Not IsDate(mskHORA_INI.Text) Then
                MsgBox(modPRINCIPAL.DLLSessao.TraduzPalavra("Preencha a Hora Inicial corretamente", False, False), MsgBoxStyle.Exclamation)
                mskHORA_INI.Focus()
                Return False
            End If
            If Not IsDate(mskHORA_FIM.Text) Then
                MsgBox(modPRINCIPAL.DLLSessao.TraduzPalavra("Preencha a Hora Final corretamente", False, False), MsgBoxStyle.Exclamation)
                mskHORA_FIM.Focus()
                Return False
            End If
            ' Times parsed without a date share the same day, so this compares only time of day,
            ' and equal times pass.
            If CDate(mskHORA_INI.Text) > CDate(mskHORA_FIM.Text) Then
                MsgBox(modPRINCIPAL.DLLSessao.TraduzPalavra("A Hora Inicial deve ser menor que a Hora Final", False, False), MsgBoxStyle.Exclamation)
                mskHORA_FIM.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not ConsisteDados() Then Exit Sub

        Dim objRelatorios As New Galnelia.Academia.Relatorios(modPRINCIPAL.DLLSessao)
        Dim stuRel As stuRELATORIO

        ' Disabled while the report is built so repeated clicks cannot start it twice. The Finally
        ' block re-enables it even if fetching the data or loading the report throws.
        btnOK.Enabled = False
        Try
        Using report As New Stimulsoft.Report.StiReport()
            ' The times are passed as the raw mask text, so blank times arrive as "__:__:__".
            stuRel = objRelatorios.DtRelConsumoRelacaoConsumo(CDate(mskDATA_INI.Text), CDate(mskDATA_FIM.Text), mskHORA_INI.Text, mskHORA_FIM.Text, modPRINCIPAL.DLLSessao.DadosUsuario.ID)

            report.Load(My.Resources.Resources.rel_consumo_relacao_consumo)
            report.RegData("datatable", stuRel.DT)
            ' Synchronized after RegData so the dictionary reflects the registered table before
            ' variables are set and the report is configured.
            report.Dictionary.Synchronize()
            report.Dictionary.Variables("SubTitulo").Value = stuRel.Subtitulo
            ConfiguraRelatorio(report, stuRel.Logo, modPRINCIPAL.DLLSessao.CaminhoApp, modPRINCIPAL.NomePrograma, False)
            TraduzRelatorio(report, modPRINCIPAL.DLLSessao)
            report.Show(True)
        End Using
        Finally
            btnOK.Enabled = True
        End Try
    End Sub
End Class
