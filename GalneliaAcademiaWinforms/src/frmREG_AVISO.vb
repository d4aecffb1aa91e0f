''' <summary>
''' Shows how many of the allowed accesses have been used, as text and as a progress bar filled by
''' InformaAcessos, and offers a link that opens the registration form modally. On load, the
''' registration label and link are hidden for users who are not administrators.
''' </summary>
Public Class frmREG_AVISO

#Region "Implementação INFORMAÇÕES SOBRE O PROGRAMA"

    Public Sub InformaAcessos(ByVal Acessos As Integer, ByVal Total As Integer)

        'Numero de Acessos ao Programa
        lblACESSO.Text = Acessos.ToString + " de " + Total.ToString + " acessos"
        ' A ProgressBar only accepts a Value within its current Minimum to Maximum range, so this
        ' order matters when Total differs from the bar's existing Maximum.
        prgACESSOS.Value = Acessos
        prgACESSOS.Maximum = Total

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub lblREGISTRAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblREGISTRAR.LinkClicked
        Dim f As New frmREGISTRO
        ' ShowDialog blocks this notice until the registration form is closed.
        f.ShowDialog()
    End Sub

#End Region

    Private Sub frmREG_AVISO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'caso não seja administrador do sistema, não aparece as mensagens referentes à registro
        If DLLSessao.DadosUsuario.Administrador = False Then
            Label3.Visible = False
            lblREGISTRAR.Visible = False
        End If
    End Sub
End Class
