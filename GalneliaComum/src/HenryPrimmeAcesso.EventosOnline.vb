Partial Public Class HenryPrimmeAcesso

    ''' <summary>
    ''' An event read by the online loop. The loop hands it to a new thread, so the handlers of
    ''' RegistroOnline and EventoOnline run off the loop, and the answer an access handler gives
    ''' through RespostaOnline is sent by the loop on its next turn.
    ''' </summary>
    Partial Public Structure sAcessoOnline
        ''' <summary>The device instance that read the event.</summary>
        Friend Leitor As HenryPrimmeAcesso
        ''' <summary>The event's text as the device sent it, fields separated by "]".</summary>
        Friend Evento As String

        ''' <summary>An access request: raises RegistroOnline with this record.</summary>
        Public Sub Executar()
            Leitor.DisparaRegistroOnline(Me)
        End Sub

        ''' <summary>Any other event: raises EventoOnline with the event's text.</summary>
        Public Sub ConfirmaRegistro()
            Leitor.DisparaEventoOnline(Evento)
        End Sub
    End Structure

    Private Sub DisparaRegistroOnline(ByVal registro As sAcessoOnline)
        RaiseEvent RegistroOnline(registro)
    End Sub

    Private Sub DisparaEventoOnline(ByVal dados As String)
        RaiseEvent EventoOnline(_online_equip.ID, dados)
    End Sub

    ''' <summary>
    ''' Runs on its own thread after a (re)connection of the online device: sets the device clock
    ''' to the computer's date and time.
    ''' </summary>
    Private Sub DefinirDataEHoraEmLote()
        EnviaDataHora(_online_equip)
    End Sub

    ''' <summary>
    ''' Captures one finger on the Suprema desktop scanner, as Henry7x does for every Henry model.
    ''' </summary>
    Public Function CapturaScannerSuprema(ByVal TemplateComparar() As Byte) As ScannersDigitais.TemplateScanner
        Return New Henry7x(_sessao).CapturaScannerSuprema(TemplateComparar)
    End Function

End Class
