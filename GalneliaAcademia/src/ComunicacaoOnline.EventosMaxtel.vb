' Handles an online registration from an objMAXTEL device. The card and the Saida direction are
' judged by ProcessaAcessoOnline, with function 255 and no master flag, and the reply goes to each
' objMAXTEL entry whose EquipamentoID matches.
Imports Galnelia.Comum

Partial Public Class ComunicacaoOnline

    Private Sub objMAXTEL_RegistroOn(Cartao As String, EquipamentoID As Integer, Saida As Boolean)

        Dim r As stuRESPOSTA_ONLINE
        Dim cb As Integer

        ' The card is zero-padded to 20 characters and the ID to 5, and the direction is logged as
        ' True or False.
        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, Cartao.ToString.PadLeft(20, "0"c) & " - " & EquipamentoID.ToString.PadLeft(5, "0"c) & " - " & Saida.ToString)

        'processa acesso e envia resposta
        '----------------------------------------------------------------------
        r = ProcessaAcessoOnline(Cartao, EquipamentoID, Saida, 255, False, Nothing, Nothing, False)

        ' If no entry matches, the response is computed but never sent.
        For cb = 0 To objMAXTEL.Count - 1
            If objMAXTEL(cb).EquipamentoID = EquipamentoID Then
                log_comu.SalvarLinha(TipoPacoteRegistro.Enviados, r.Mensagem & " - " & CInt(r.Liberacao).ToString)
                objMAXTEL(cb).ResponderOnline(r)
            End If
        Next
        '----------------------------------------------------------------------

    End Sub
End Class
