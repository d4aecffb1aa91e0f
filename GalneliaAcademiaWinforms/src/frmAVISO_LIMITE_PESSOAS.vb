' Notice form whose message depends on UltrapassaLimitePessoasSQLCE. When that returns True, the
' label shows the DadosPessoas count placed between two translated phrases; otherwise it shows a
' translated no-restriction sentence.
Imports Galnelia.Comum

Public Class frmAVISO_LIMITE_PESSOAS

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub frmAVISO_LIMITE_PESSOAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Screen translation runs before lblFrase is set, so the message built below is the
        ' label's final text.
        AjustaTela()

        Dim DadosPessoas As Integer

        If UltrapassaLimitePessoasSQLCE(DLLSessao, DadosPessoas) = True Then
            lblFrase.Text = DLLSessao.TraduzPalavra("Atualmente há", False, False) & " " & DadosPessoas.ToString & " " & DLLSessao.TraduzPalavra("pessoas cadastradas no sistema. O limite de utilização do banco de dados está próximo. Consulte o suporte técnico para maiores informações.", False, False)
        Else
            lblFrase.Text = DLLSessao.TraduzPalavra("Não há restrições para limite de pessoas.", False, False)
        End If

    End Sub

    Private Sub AjustaTela()


        DLLSessao.TraduzTela(Me, Nothing, False, False)

    End Sub

End Class
