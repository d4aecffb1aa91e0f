Public Interface IntegracaoDVR

#Region " Propriedade "
    Property IP As String
    Property Porta As Integer
    Property Usuario As String
    Property Senha As String
    ''' <summary>
    ''' Camera is a String here, while IWCFAlfaDigi takes an Integer camera.
    ''' </summary>
    Property Camera As String
    Property TimeOut As Integer
#End Region

#Region " Eventos "
    ''' <summary>
    ''' The event carries the camera name, so one handler can serve several cameras.
    ''' </summary>
    Event RecebeuImagem(ByVal Camera As String, ByVal Imagem As System.Drawing.Image)
#End Region

#Region " Métodos "
    ''' <summary>
    ''' Usa o nome da camera como parametro para login
    ''' </summary>
    Function RetornaUnicaImagem() As Drawing.Image
    ''' <summary>
    ''' Usa o nome da camera como parametro para login
    ''' </summary>        
    Sub IniciaMonitoramento()
    Sub CancelarMonitoramento()
#End Region

End Interface
