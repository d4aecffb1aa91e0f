' Handles an online registration from an objIR device. The identifier is judged by
' ProcessaAcessoOnline as an entry, with function 255 and no master flag, and the reply goes to
' each objIR entry whose EquipamentoID matches.
Imports Galnelia.Comum
Imports Galnelia.Comum.Equipamentos

Partial Public Class ComunicacaoOnline
    Private Sub objIR_RegistroOn(NIdentificador As String, EquipID As Integer)

        Dim r As stuRESPOSTA_ONLINE
        Dim cb As Integer

        ' Zero-padded to fixed widths, so equipment 12 logs as 00012.
        log_comu.SalvarLinha(TipoPacoteRegistro.Evento, NIdentificador.ToString.PadLeft(20, "0"c) & " - " & EquipID.ToString.PadLeft(5, "0"c))

        'processa acesso e envia resposta
        '----------------------------------------------------------------------
        r = ProcessaAcessoOnline(NIdentificador, EquipID, False, 255, False, Nothing, Nothing, False)

        ' If no entry matches, the response is still computed, but it is neither sent nor logged
        ' as sent.
        For cb = 0 To objIR.Count - 1
            If objIR(cb).EquipamentoID = EquipID Then
                log_comu.SalvarLinha(TipoPacoteRegistro.Enviados, r.Mensagem & " - " & CInt(r.Liberacao).ToString)
                objIR(cb).ResponderOnline(r)
            End If
        Next
        '----------------------------------------------------------------------

    End Sub
End Class
