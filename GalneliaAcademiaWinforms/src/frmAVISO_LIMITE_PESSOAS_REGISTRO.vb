' Warning form that, on load, reads the current count and limit of registered people or visitors
' (chosen by the Visitante property, which must be set before the form loads) and fills its labels
' with a limit-reached, limit-near or no-restriction message.
Imports Galnelia.Comum

Public Class frmAVISO_LIMITE_PESSOAS_REGISTRO

    ''' <summary>
    ''' Backs Visitante; false by default, so people rather than visitors are counted unless it is
    ''' set.
    ''' </summary>
    Dim _EhVisitante As Boolean

    Public Property Visitante() As Boolean
        Get
            Return _EhVisitante
        End Get
        Set(ByVal Valor As Boolean)
            _EhVisitante = Valor
        End Set
    End Property

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub frmAVISO_LIMITE_PESSOAS_REGISTRO_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AjustaTela()

        Dim ClienteSuporte As String
        Dim QDadosFinanceiro As Integer = 0
        Dim QLimiteFinanceiro As Integer = 0


        Dim Regitros As New RegistroSistema(DLLSessao)

        If _EhVisitante Then

            ClienteSuporte = DLLSessao.TraduzPalavra("visitantes cadastrados", False, False)

        Else

            ClienteSuporte = DLLSessao.TraduzPalavra("pessoas cadastradas", False, False)

        End If

        ' Both counts are filled through the call; when it returns False they stay unused and only
        ' the no-restriction sentence is shown.
        If Regitros.ConsultaLimitePessoas(QDadosFinanceiro, QLimiteFinanceiro, _EhVisitante) = True Then

            ' Equality counts as reached, so 50 of 50 gives the reached subtitle, while 49 of 50
            ' gives the near subtitle.
            If QDadosFinanceiro >= QLimiteFinanceiro Then

                lblSUBTITULO.Text = DLLSessao.TraduzPalavra("Limite de pessoas atingido", False, False)

            Else

                lblSUBTITULO.Text = DLLSessao.TraduzPalavra("Limite de pessoas próximo", False, False)

            End If

            ' ClienteSuporte supplies the noun, so with 49 and 50 the sentence reads "Atualmente
            ' há 49 pessoas cadastradas no sistema…" and ends with the limit 50.
            lblFrase.Text = DLLSessao.TraduzPalavra("Atualmente há", False, False) & " " & QDadosFinanceiro.ToString() & " " & ClienteSuporte & DLLSessao.TraduzPalavra(" no sistema. O limite de utilização do registro é ", False, False) & QLimiteFinanceiro & ". " & DLLSessao.TraduzPalavra("Consulte o suporte técnico para maiores informações.", False, False)

        Else

            lblFrase.Text = DLLSessao.TraduzPalavra("Não há restrições para limite de pessoas.", False, False)

        End If

    End Sub

    Private Sub AjustaTela()
        DLLSessao.TraduzTela(Me, Nothing, False, False)
    End Sub
End Class
