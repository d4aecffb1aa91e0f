''' <summary>
''' Shows a translated notice counting upcoming scheduled events and lets the user open the agenda
''' or close. The caller fills the message with InformaAgendas. On load, the title and buttons are
''' translated through DLLSessao, and the agenda button is disabled for users restricted from either
''' agenda menu.
''' </summary>
Public Class frmAVISO_AGENDA_ATRASO

    Private quant_dias As Integer

    Public Sub InformaAgendas(ByVal QuantidadeAgendas As Integer, ByVal QuantidadeDias As Integer)
        ' Plural words are chosen only when a count exceeds 1, so 0 reads as singular. IIf
        ' evaluates both branches, so both word forms are translated each time. For example,
        ' agendas 2 and days 3 gives "Existem 2 eventos agendados para os próximos 3 dias."
        Me.lblFrase.Text = String.Concat(IIf(QuantidadeAgendas > 1, DLLSessao.TraduzPalavra("Existem", False, False), DLLSessao.TraduzPalavra("Existe", False, False)).ToString, " ", QuantidadeAgendas.ToString, " ", IIf(QuantidadeAgendas > 1, DLLSessao.TraduzPalavra("eventos agendados", False, False), DLLSessao.TraduzPalavra("evento agendado", False, False)).ToString, " ", IIf(QuantidadeDias > 1, DLLSessao.TraduzPalavra("para os próximos", False, False) & " " & QuantidadeDias.ToString, DLLSessao.TraduzPalavra("para o próximo", False, False)).ToString, " ", IIf(QuantidadeDias > 1, DLLSessao.TraduzPalavra("dias", False, False), DLLSessao.TraduzPalavra("dia", False, False)).ToString, ".")
        Me.quant_dias = QuantidadeDias
    End Sub

    Private Sub frmAVISO_AGENDA_ATRASO_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.GC.Collect()
    End Sub


    Private Sub frmAVISO_AGENDA_ATRASO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.AjustaTela()
    End Sub

    Private Sub AjustaTela()
        Me.Text = DLLSessao.TraduzPalavra(Me.Text, False, False)
        ' Label1 copies the title only after it has been translated.
        Me.Label1.Text = Me.Text

        Me.btnAGENDA.Text = DLLSessao.TraduzPalavra(Me.btnAGENDA.Text, False, False)
        Me.btnFECHAR.Text = DLLSessao.TraduzPalavra(Me.btnFECHAR.Text, False, False)

        Dim user As New Galnelia.Comum.Usuarios(DLLSessao)
        ' Or does not short-circuit, so both restriction checks always run.
        If user.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1MOVIMENTACOES") Or user.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2MOV_AGENDA") Then
            Me.btnAGENDA.Enabled = False
        End If

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnAGENDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAGENDA.Click
        Dim form_agenda As New frmAGENDA
        form_agenda.ListarAtrasados = True
        Abre_Form(form_agenda)
    End Sub

End Class
