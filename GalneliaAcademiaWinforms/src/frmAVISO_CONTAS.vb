''' <summary>
''' A small notice window whose screen text is translated through the session on load; the close
''' button dismisses it and the link opens the receivables-generation form through Abre_Form.
''' </summary>
Public Class frmAVISO_CONTAS

    Private Sub frmAVISO_CONTAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub lnkGERAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGERAR.LinkClicked
        Abre_Form(frmGERAR_CONTAS_RECEBER)
    End Sub

End Class
