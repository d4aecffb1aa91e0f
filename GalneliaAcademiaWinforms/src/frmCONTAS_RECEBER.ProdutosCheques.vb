' Handles product and cheque input on the receivables form. Leaving the unit price or quantity box
' normalizes its separator and recomputes the total in txtVALOR, while any edit to either box sets
' alterou_conta. The grid's selection decides whether lnkPARCELAR_CONTA is enabled. The cheque
' buttons keep stuChequePnlPagamento in step with txtCHEQUE and the cheque button's tooltip, with
' an id of -1 marking that no cheque is set.
Imports Galnelia.Comum

Partial Public Class frmCONTAS_RECEBER
    Inherits System.Windows.Forms.Form

#Region "Propriedades"

#End Region

#Region "Objetos de tela"

#End Region

#Region "Eventos TextBox"
    Private Sub txtPRODUTO_VALOR_UNITARIO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRODUTO_VALOR_UNITARIO.LostFocus
        txtPRODUTO_VALOR_UNITARIO.Text = AcertaSeparador(txtPRODUTO_VALOR_UNITARIO.Text)

        ' Total is unit price times quantity, e.g. 2.5 and 3 give 7.5. It is left unchanged while
        ' either box is empty or not numeric for the current culture.
        If IsNumeric(txtPRODUTO_VALOR_UNITARIO.Text) AndAlso IsNumeric(txtPRODUTO_QUANTIDADE.Text) Then
            txtVALOR.Text = AcertaSeparador(CDbl(txtPRODUTO_VALOR_UNITARIO.Text) * CDbl(txtPRODUTO_QUANTIDADE.Text))
        End If
    End Sub

    ''' <summary>
    ''' Also fires when a LostFocus handler rewrites the text, so reformatting a value can set the
    ''' flag too.
    ''' </summary>
    Private Sub txtPRODUTO_VALOR_UNITARIO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRODUTO_VALOR_UNITARIO.TextChanged
        alterou_conta = True
    End Sub

    ''' <summary>
    ''' Mirrors the unit-price handler, so the total is refreshed whichever of the two boxes is left
    ''' last.
    ''' </summary>
    Private Sub txtPRODUTO_QUANTIDADE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRODUTO_QUANTIDADE.LostFocus
        txtPRODUTO_QUANTIDADE.Text = AcertaSeparador(txtPRODUTO_QUANTIDADE.Text)
        If IsNumeric(txtPRODUTO_VALOR_UNITARIO.Text) AndAlso IsNumeric(txtPRODUTO_QUANTIDADE.Text) Then
            txtVALOR.Text = AcertaSeparador(CDbl(txtPRODUTO_VALOR_UNITARIO.Text) * CDbl(txtPRODUTO_QUANTIDADE.Text))
        End If
    End Sub

    Private Sub txtPRODUTO_QUANTIDADE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRODUTO_QUANTIDADE.TextChanged
        alterou_conta = True
    End Sub

#End Region

#Region "Eventos Botão"
    ''' <summary>
    ''' Goes by index because SetItemChecked takes a position; an empty list leaves the loop with
    ''' nothing to do.
    ''' </summary>
    Private Sub btnMARCAR_PRODUTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMARCAR_PRODUTO.Click
        For i As Integer = 0 To lstPRODUTOS.Items.Count - 1
            lstPRODUTOS.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnDESMARCAR_PRODUTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDESMARCAR_PRODUTOS.Click
        For i As Integer = 0 To lstPRODUTOS.Items.Count - 1
            lstPRODUTOS.SetItemChecked(i, False)
        Next
    End Sub

#End Region

#Region "Eventos DataGridView"
    ''' <summary>
    ''' tem_produto starts False, so the link is enabled when no rows are selected. It is disabled
    ''' when any selected row has a produto_id that is not DBNull, and the loop does not stop at the
    ''' first such row.
    ''' </summary>
    Private Sub dgvGRADE_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGRADE.SelectionChanged
        Dim tem_produto As Boolean
        For i As Integer = 0 To dgvGRADE.SelectedRows.Count - 1
            If dgvGRADE.SelectedRows(i).Cells("produto_id").Value IsNot DBNull.Value Then
                tem_produto = True
            End If
        Next

        lnkPARCELAR_CONTA.Enabled = Not tem_produto
    End Sub

#End Region

#Region "Eventos NumericUpDown"
    ''' <summary>
    ''' When the box holds no number (for example, after it is cleared), the SALTORECIBO setting is
    ''' restored, with "0" used if the setting is empty. Both Text and Value are set so the shown
    ''' text and the numeric value agree.
    ''' </summary>
    Private Sub nudSALTORECIBO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSALTORECIBO.LostFocus
        If Not IsNumeric(nudSALTORECIBO.Text) Then
            Dim salto_recibo As String
            salto_recibo = DLLSessao.LerConfig("SALTORECIBO")
            salto_recibo = If(salto_recibo = "", "0", salto_recibo)
            nudSALTORECIBO.Text = salto_recibo
            nudSALTORECIBO.Value = CInt(salto_recibo)
        End If
    End Sub

#End Region

#Region "Eventos ComboBox"
    Private Sub cboTIPO_PAGTO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIPO_PAGTO.SelectedIndexChanged
        AjustarPainelPagamento()
    End Sub

#End Region

#Region "Eventos Button"

    ''' <summary>
    ''' The dialog works on a copy of dtPAGAMENTOS rather than the form's table. Its confirm button
    ''' is enabled only when btnPAGAMENTO_OK is.
    ''' </summary>
    Private Sub btnINCLUI_ALTERA_CHEQUE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnINCLUI_ALTERA_CHEQUE.Click
        Dim tela_cheque As New frmCHEQUE_DADOS()
        tela_cheque.btnCONCLUIR.Enabled = btnPAGAMENTO_OK.Enabled
        tela_cheque.listaTemporaria = dtPAGAMENTOS.Copy()

        ' A stored cheque (id not -1) is handed over for editing. Otherwise only the value is
        ' prefilled, taken from the paid amount or 0 when that box is empty.
        If stuChequePnlPagamento.id <> -1 Then
            tela_cheque.dadosCheque = stuChequePnlPagamento
        Else
            If txtVALOR_PAGO.Text <> String.Empty Then
                tela_cheque.dadosCheque.valor = CDbl(txtVALOR_PAGO.Text)
            Else
                tela_cheque.dadosCheque.valor = 0.0
            End If
        End If

        tela_cheque.StartPosition = FormStartPosition.CenterScreen
        tela_cheque.ShowDialog()

        ' Only a confirmed dialog replaces the stored cheque, its label and the tooltip; a cancel
        ' keeps the previous state. The dialog is disposed either way.
        If tela_cheque.retornoOK Then
            Dim chequeEXT As New Comum.Cheques(DLLSessao)
            stuChequePnlPagamento = tela_cheque.dadosCheque
            txtCHEQUE.Text = chequeEXT.RetornaLabel(stuChequePnlPagamento)
            Me.ToolTip.SetToolTip(btnINCLUI_ALTERA_CHEQUE, DLLSessao.TraduzPalavra("Editar cheque", False, False))
        End If
        tela_cheque.Dispose()
    End Sub
    Private Sub btnLIMPA_CHEQUE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLIMPA_CHEQUE.Click
        ' A fresh stuCHEQUE with id -1 restores the "no cheque" marker that the include/edit
        ' handler checks. Nothing changes when no cheque is set.
        If stuChequePnlPagamento.id <> -1 Then
            stuChequePnlPagamento = New Comum.Cheques.stuCHEQUE
            stuChequePnlPagamento.id = -1
            txtCHEQUE.Text = String.Empty
            Me.ToolTip.SetToolTip(btnINCLUI_ALTERA_CHEQUE, DLLSessao.TraduzPalavra("Incluir cheque", False, False))
        End If
    End Sub
#End Region

End Class
