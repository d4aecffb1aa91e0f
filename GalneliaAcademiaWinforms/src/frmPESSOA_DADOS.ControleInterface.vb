' Handles the person form's interface events: filtering and normalising the registration field,
' routing one shared calendar's chosen date into whichever date box its Tag names, showing the
' photo options panel, clearing the current photo slot and closing the form.
Imports Galnelia.Comum

Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

#Region "Controle interface"

    Private Sub txtMATRICULA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMATRICULA.KeyPress
        ' Unless PermiteLetrasNIdentificador is set, a key that is neither a digit nor accepted by
        ' CharsPermitidos is discarded by marking it handled.
        If (Not PermiteLetrasNIdentificador) Then
            If Not Char.IsDigit(e.KeyChar) And Not CharsPermitidos(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtMATRICULA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMATRICULA.LostFocus
        txtMATRICULA.Text = TiraZerosEsquerda(txtMATRICULA.Text)
    End Sub

    Private Sub mc_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' The Tag picks the target box; an unmatched Tag writes no box but still hides the
        ' calendar.
        Select Case mc.Tag.ToString
            Case "ini"
                ' Written as day/month/four-digit year.
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "nasc"
                mskNASCIMENTO.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "exp"
                mskEXPEDICAO.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "prov_ini"
                mskPROVISORIO_INICIO.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "prov_fim"
                mskPROVISORIO_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select
        mc.Visible = False
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        pnlOPT_FOTO.Location = New Point(462, 104)
        pnlOPT_FOTO.Visible = True
    End Sub

    Private Sub btnLIMPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLIMPAR.Click
        imgFOTO.Image = Nothing
        ' The same combo index selects both the photo slot and its change flag, so they stay
        ' paired.
        arrFOTOS(cboFOTOS.SelectedIndex) = Nothing
        ' Flags this slot as changed, so the cleared photo counts as a change and is not mistaken
        ' for an untouched slot.
        mudouFoto(cboFOTOS.SelectedIndex) = True
        GC.Collect()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Close()
    End Sub

#End Region

End Class
