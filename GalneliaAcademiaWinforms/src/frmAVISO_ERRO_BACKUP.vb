''' <summary>
''' Dialog that translates its controls and centres itself over frmPRINCIPAL when loaded, and offers
''' a link that opens frmBACKUP through Abre_Form. The close button only closes it.
''' </summary>
Public Class frmAVISO_ERRO_BACKUP

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub frmAVISO_ERRO_BACKUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AjustaTela()

    End Sub

    Private Sub AjustaTela()

        Dim objUsuarios As New Galnelia.Comum.Usuarios(DLLSessao)

        DLLSessao.TraduzTela(Me, Nothing, False, False)
        CentralizaObjeto(Me, frmPRINCIPAL)

        ' The manual link is hidden if VerificaMenuRestrito reports a restriction for the current
        ' user on any of these three main-form menu items, matched by control name. Or does not
        ' short-circuit, so all three checks always run. With no restriction, the link keeps its
        ' designer visibility.
        If objUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, frmPRINCIPAL.mnu1MANUTENCAO.Name) Or _
           objUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, frmPRINCIPAL.ToolStripMenuItem1.Name) Or _
           objUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, frmPRINCIPAL.CópiaDeSegurançaToolStripMenuItem.Name) Then

            Me.lnkGERAR_MANUALMENTE.Visible = False

        End If

    End Sub

    Private Sub lnkGERAR_MANUALMENTE_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGERAR_MANUALMENTE.LinkClicked
        Abre_Form(frmBACKUP)
    End Sub

End Class
