''' <summary>
''' Modal dialog that asks for a payment form: the caller may pass a default through InformaPadrao,
''' which preselects an option at load, then reads FormaDePagamento only when the dialog returns OK.
''' </summary>
Public Class frmCONSUMO_PERGUNTA_FORMA_PAGTO

    Dim padrao As Academia.ConfigConsumo.TFormaPagamento = 0
    Public FormaDePagamento As Academia.ConfigConsumo.TFormaPagamento

    ''' <summary>
    ''' Takes effect only if called before the form loads, since Load reads padrao once.
    ''' </summary>
    Public Sub InformaPadrao(p As Academia.ConfigConsumo.TFormaPagamento)
        padrao = p
    End Sub

    Private Sub frmCONSUMO_PERGUNTA_FORMA_PAGTO_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONSUMO_PERGUNTA_FORMA_PAGTO_Load(sender As Object, e As EventArgs) Handles Me.Load
        DLLSessao.TraduzTela(Me)
        ' Zero preselects optVISTA; any other value preselects optPRAZO.
        If padrao = 0 Then
            optVISTA.Checked = True
        Else
            optPRAZO.Checked = True
        End If
    End Sub

    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCELAR.Click
        ' FormaDePagamento is left unchanged on cancel.
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If optVISTA.Checked Then
            Me.FormaDePagamento = Academia.ConfigConsumo.TFormaPagamento.AVista
        Else
            Me.FormaDePagamento = Academia.ConfigConsumo.TFormaPagamento.APrazo
        End If
        ' Under ShowDialog this closes the form and signals the caller that FormaDePagamento was
        ' set.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
