' Runs the password panel on the permissions tab. Six link handlers pass an index from 0 to 5 to
' AlterarSenhaContas, which clears the three password boxes, saves the index in
' pnlALTERAR_SENHA.Tag and ticks chkSOLICITAR_SENHA when xDADOS already holds a password for that
' operation. Unticking chkSOLICITAR_SENHA reads that Tag back to find the same stored password,
' asks for it through frmSENHA_USUARIO, and only then disables and clears the boxes. The other
' handlers show or hide the restrictions panel and the administrator panel, and let a label click
' toggle the checking-account checkbox.
Imports Galnelia.Comum.Usuarios
Imports Galnelia.Academia.Tabelas

Partial Public Class frmUSUARIOS_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index 0 to 2 means include, alter and delete accounts, and 3 to 5 means the same for
    ''' payments. This mapping must match the Select in chkSOLICITAR_SENHA_CheckedChanged. Any other
    ''' index leaves gerar_senha False.
    ''' </summary>
    Private Sub AlterarSenhaContas(ByVal index As Integer)
        Dim gerar_senha = False
        txtALT_SENHA_ATUAL.Clear()
        txtALT_SENHA_NOVA.Clear()
        txtALT_SENHA_CONFIRMAR.Clear()
        pnlALTERAR_SENHA.Tag = index

        Select Case index
            Case 0
                If xDADOS.SenhaIncluirContas <> String.Empty Then
                    gerar_senha = True
                End If
            Case 1
                If xDADOS.SenhaAlterarContas <> String.Empty Then
                    gerar_senha = True
                End If
            Case 2
                If xDADOS.SenhaExcluirContas <> String.Empty Then
                    gerar_senha = True
                End If
            Case 3
                If xDADOS.SenhaIncluirPagtos <> String.Empty Then
                    gerar_senha = True
                End If
            Case 4
                If xDADOS.SenhaAlterarPagtos <> String.Empty Then
                    gerar_senha = True
                End If
            Case 5
                If xDADOS.SenhaExcluirPagtos <> String.Empty Then
                    gerar_senha = True
                End If
        End Select

        ' Checked raises CheckedChanged only when its value changes. If it goes from True to False
        ' here, the handler sees the new index, which has no stored password, so it disables and
        ' clears the boxes without asking for a password.
        chkSOLICITAR_SENHA.Checked = gerar_senha

        pnlALTERAR_SENHA.Visible = True
        pnlALTERAR_SENHA.BringToFront()
        txtALT_SENHA_ATUAL.Focus()
    End Sub

    Private Sub lnkSENHA_INCLUIR_CONTA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSENHA_INCLUIR_CONTA.LinkClicked
        AlterarSenhaContas(0)
    End Sub

    Private Sub lnkSENHA_ALTERAR_CONTA_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSENHA_ALTERAR_CONTA.LinkClicked
        AlterarSenhaContas(1)
    End Sub

    Private Sub lnkSENHA_EXCLUIR_CONTA_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSENHA_EXCLUIR_CONTA.LinkClicked
        AlterarSenhaContas(2)
    End Sub

    Private Sub lnkSENHA_INCLUIR_PAGTO_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSENHA_INCLUIR_PAGTO.LinkClicked
        AlterarSenhaContas(3)
    End Sub

    Private Sub lnkSENHA_ALTERAR_PAGTO_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSENHA_ALTERAR_PAGTO.LinkClicked
        AlterarSenhaContas(4)
    End Sub

    Private Sub lnkSENHA_EXCLUIR_PAGTO_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSENHA_EXCLUIR_PAGTO.LinkClicked
        AlterarSenhaContas(5)
    End Sub

    Private Sub lnkRESTRI_CONTA_RECEBER_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRESTRI_CONTA_RECEBER.LinkClicked
        ' Shows the restrictions panel on top of the other controls until btnRESTRI_CONTA_FECHAR
        ' hides it.
        pnlRESTRI_CONTAS.Visible = True
        pnlRESTRI_CONTAS.BringToFront()
    End Sub


    Private Sub btnRESTRI_CONTA_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRESTRI_CONTA_FECHAR.Click
        pnlRESTRI_CONTAS.Visible = False
    End Sub

#Region "ABA PERMISSOES -> ADMINISTRADOR"

    Private Sub MostraPanelAdminTudoPode(ByVal Mostrar As Boolean)
        If Mostrar Then
            ' Places pnlADMIN at the position of chkINCLUIR_CONTA each time it is shown.
            Me.pnlADMIN.Location = chkINCLUIR_CONTA.Location
            Me.pnlADMIN.Visible = True
        Else
            Me.pnlADMIN.Visible = False
        End If
    End Sub

    Private Sub chkADMIN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkADMIN.CheckedChanged
        MostraPanelAdminTudoPode(chkADMIN.Checked)
    End Sub

#End Region

    Private Sub chkSOLICITAR_SENHA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSOLICITAR_SENHA.CheckedChanged

        If chkSOLICITAR_SENHA.Checked Then
            ' Liberou senha apenas
            txtALT_SENHA_ATUAL.Enabled = True
            txtALT_SENHA_NOVA.Enabled = True
            txtALT_SENHA_CONFIRMAR.Enabled = True
        Else
            ' Quer alterar para não solicitar senha. Precisa digitar a senha antiga.
            Dim senha_antiga = String.Empty
            ' The value comes from AlterarSenhaContas. If Tag is Nothing, CInt gives 0, so the
            ' include-accounts password is used.
            Dim index = CInt(pnlALTERAR_SENHA.Tag)

            Dim pode_liberar = False

            Select Case index
                Case 0
                    senha_antiga = xDADOS.SenhaIncluirContas
                Case 1
                    senha_antiga = xDADOS.SenhaAlterarContas
                Case 2
                    senha_antiga = xDADOS.SenhaExcluirContas
                Case 3
                    senha_antiga = xDADOS.SenhaIncluirPagtos
                Case 4
                    senha_antiga = xDADOS.SenhaAlterarPagtos
                Case 5
                    senha_antiga = xDADOS.SenhaExcluirPagtos
            End Select

            ' This is also the path for an index outside 0 to 5, since senha_antiga then stays
            ' empty.
            If String.IsNullOrEmpty(senha_antiga) Then
                ' Não tinha nehuma senha. Não é preciso digitar nada.
                pode_liberar = True
            Else
                ' Verifica se consegue digitar a senha
                Using dlg = New frmSENHA_USUARIO
                    dlg.InformaSenhaAntiga(senha_antiga)
                    ' The dialog is modal. Closing it without LoginSucceeded leaves pode_liberar
                    ' False.
                    dlg.ShowDialog()
                    If dlg.LoginSucceeded Then
                        pode_liberar = True
                    End If
                End Using
            End If

            If Not pode_liberar Then
                ' Ticking the box again runs this handler from inside itself with Checked True,
                ' which enables the three boxes again. In effect the user's uncheck is undone.
                chkSOLICITAR_SENHA.Checked = True
            Else
                ' The boxes are cleared as well as disabled, so no partly typed password is left
                ' behind.
                txtALT_SENHA_ATUAL.Enabled = False
                txtALT_SENHA_ATUAL.Clear()
                txtALT_SENHA_NOVA.Enabled = False
                txtALT_SENHA_NOVA.Clear()
                txtALT_SENHA_CONFIRMAR.Enabled = False
                txtALT_SENHA_CONFIRMAR.Clear()
            End If
        End If
    End Sub

#Region "ABA PERMISSÕES -> AVISOS"

    Private Sub chkCONTA_CORRENTE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCONTA_CORRENTE.CheckedChanged
        ' Only an administrator session links the combo's Enabled state to the checkbox. For other
        ' users the combo is left as it is.
        If DLLSessao.DadosUsuario.Administrador Then
            cboCONTA_CORRENTE.Enabled = chkCONTA_CORRENTE.Checked
        End If
    End Sub

    Private Sub lblCONTA_CORRENTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCONTA_CORRENTE.Click
        ' The label acts as a clickable caption. Clicks are ignored while the checkbox is
        ' disabled, and a toggle raises chkCONTA_CORRENTE_CheckedChanged.
        If chkCONTA_CORRENTE.Enabled Then
            chkCONTA_CORRENTE.Checked = Not chkCONTA_CORRENTE.Checked
        End If
    End Sub

#End Region

End Class
