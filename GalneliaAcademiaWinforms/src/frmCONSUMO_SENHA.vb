''' <summary>
''' Asks the customer for the consumption password before a sale is closed. DialogResult is OK
''' only when the typed text equals the password given to InformarSenha.
''' </summary>
Public Class frmCONSUMO_SENHA

    Dim senha As String = String.Empty

    ''' <summary>
    ''' Call before showing the form, with the customer's (decrypted) consumption password.
    ''' </summary>
    Public Sub InformarSenha(ByVal SenhaConsumo As String)
        senha = SenhaConsumo
    End Sub

    Private Sub frmCONSUMO_SENHA_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONSUMO_SENHA_Load(sender As Object, e As EventArgs) Handles Me.Load
        DLLSessao.TraduzTela(Me)
        txtSENHA.Text = ""
    End Sub

    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCELAR.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If txtSENHA.Text <> senha Then
            MsgBox(DLLSessao.TraduzPalavra("Senha incorreta"), vbExclamation + vbOKOnly)
            txtSENHA.Text = ""
            txtSENHA.Focus()
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
