' Puts keyboard focus on mskDATA_INI whenever this form becomes the active window.
Imports Galnelia.ControlsNet
Imports Galnelia.Academia.Entidades
Imports Galnelia.Academia.Enumeradores
Imports Galnelia.Academia.Permissoes
Imports Galnelia.Comum.Comum

Partial Public Class frmCONTAS_PAGAR
    Inherits System.Windows.Forms.Form

    Private Sub frmCONTAS_PAGAR_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires on every return to the form, not only the first showing, so focus resets
        ' each time.
        mskDATA_INI.Focus()
    End Sub

End Class
