' Shows an alert message for one piece of equipment, looks up that equipment's description and
' camera number, and offers a link that opens a capture form on that camera only when the number
' is nonzero.
Imports Galnelia.Comum

Public Class frmPLANTA_BAIXA_AVISO

    Private N_Camera As Integer

    Public Sub ExibirAviso(ByVal IDEquipamento As Integer, ByVal Mensagem As String)
        Me.txtAVISO.Text = Mensagem
        Dim consultaEquipamento As New Consultas(DLLSessao)
        Dim tabela As DataTable = consultaEquipamento.RetornaTabela("select descricao, DVR_n_camera from equipamentos where id = " & IDEquipamento.ToString, 0, False)
        If tabela.Rows.Count <> 0 Then
            ' A null camera column leaves N_Camera unchanged, which is zero on a fresh form, so
            ' the link stays hidden.
            If Not IsDBNull(tabela.Rows(0)("DVR_n_camera")) Then Me.N_Camera = CInt(tabela.Rows(0)("DVR_n_camera"))
            Me.lblORIGEM.Text = "Equipamento: " & tabela.Rows(0)("descricao").ToString
        End If
        Me.lnkVER_CAMERA.Visible = Me.N_Camera <> 0
        tabela.Dispose()
    End Sub

    Private Sub cmdFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFECHAR.Click
        Me.Close()
    End Sub

    Private Sub lnkVER_CAMERA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVER_CAMERA.LinkClicked
        Dim frmDVR_CAPTURAR As New frmDVR_CAPTURAR
        frmDVR_CAPTURAR.Show()
        ' CByte throws an OverflowException for camera numbers outside 0 to 255.
        frmDVR_CAPTURAR.AbrirCamera(CByte(Me.N_Camera), False, True, False)
    End Sub

End Class
