' WCF contract for the online communication service and the data contracts it exchanges. Equipment
' is addressed by integer ID for control commands, data transfers and fingerprint work. Transfers
' report through stuRESPOSTA_OFFLINE, person lookups through stuRESPOSTA_ONLINE and biometric
' access checks through stuRESPOSTA_ACESSO_SUPREMA. Each DataContract and DataMember carries an
' explicit Name, so wire names stay fixed when a type or field is renamed in code. Changing a
' Name, however, breaks clients built against the old one.
Imports System.ServiceModel
Imports System.Runtime.Serialization

<ServiceContract()> _
Public Interface IWCFServicoOnline

#Region " Suprema "

    <OperationContract()> _
    Function ConsultaTemplateServidor(ByVal DadosTemplate As ScannersDigitais.TemplateScanner) As String
    <OperationContract()> _
    Function PararEquipamentoServidor(ByVal IDEquipamento As Integer) As Boolean
    <OperationContract()> _
    Function ConectarOnlineEquipamentoServidor(ByVal IDEquipamento As Integer) As Boolean
    <OperationContract()> _
    Function VerificaStatusEquipamentoServidor(ByVal IDEquipamento As Integer) As Boolean
    <OperationContract()> _
    Function LiberarAcesso(ByVal IDEquipamento As Integer) As Boolean
    <OperationContract()> _
    Function LiberarAcessoContinuo(ByVal IDEquipamento As Integer) As Boolean
    <OperationContract()> _
    Function CancelarAcessoContinuo(ByVal IDEquipamento As Integer) As Boolean
    ''' <summary>
    ''' Callers that omit the ID pass 0.
    ''' </summary>
    <OperationContract()> _
    Function Finalizar(Optional ByVal IDEquipamento As Integer = 0) As Boolean
    ''' <summary>
    ''' Declared as a Sub without IsOneWay, so the call is still request-reply: the caller waits for
    ''' completion but gets no result.
    ''' </summary>
    <OperationContract()> _
    Sub EquipEspeciasAcionarRele(ByVal EquipEspecialID As Integer, ByVal TemposReles As String)

#End Region

    <OperationContract()> _
    Function ConsultaTemplateAcessoSuprema(ByVal Dados As stuACESSO_SUPREMA) As stuRESPOSTA_ACESSO_SUPREMA
    <OperationContract()> _
    Function EnviarDataHora(ByVal IDEquipamento As Integer) As stuRESPOSTA_OFFLINE
    <OperationContract()> _
    Function EnviarPessoas(ByVal IDEquipamento As Integer, ByVal SomenteSemDigital As Boolean, ByVal IgnorarBloqueados As Boolean, ByVal SomenteMasters As Boolean) As stuRESPOSTA_OFFLINE
    ''' <summary>
    ''' WCF sends ByRef parameters back to the client in the reply, so dtREJEITADOS can return
    ''' filled. It defaults to Nothing when omitted.
    ''' </summary>
    <OperationContract()> _
    Function RecebeRegistros(ByVal IDEquipamento As Integer, Optional ByRef dtREJEITADOS As DataTableRejeitados = Nothing) As stuRESPOSTA_OFFLINE
    <OperationContract()> _
    Function ApagarDigitaisTodas(ByVal IDEquipamento As Integer) As stuRESPOSTA_OFFLINE
    <OperationContract()> _
    Function ApagarDigitais(ByVal IDEquipamento As Integer, ByRef ArrayDigitais As String()) As stuRESPOSTA_OFFLINE
    ''' <summary>
    ''' Lista is ByRef, so the table as left by the service is returned to the client; the same
    ''' holds for EnviaDigitais and RecebeListaDigitais.
    ''' </summary>
    <OperationContract()> _
    Function RecebeDigitais(ByVal IDEquipamento As Integer, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
    <OperationContract()> _
    Function EnviaDigitais(ByVal IDEquipamento As Integer, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
    <OperationContract()> _
    Function EnviaMensagensEspeficicas(ByVal id_equip As Integer) As stuRESPOSTA_OFFLINE
    <OperationContract()>
    Function RecebeListaDigitais(ByVal IDEquipamento As Integer, ByRef Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE


    <OperationContract()> _
    Function ProcuraPessoaServidor(ByVal matricula As String, ByVal IDEquipamento As Integer) As stuRESPOSTA_ONLINE

    <OperationContract()> _
    Function CapturarUmaDigital(ByVal tipoScanner As ScannersDigitais.TiposBiometrias, ByVal templateComparar As Byte()) As ScannersDigitais.TemplateScanner
    ''' <summary>
    ''' AsyncPattern makes this Begin/End pair an asynchronous form of the capture.
    ''' EndCapturarUmaDigital must not carry OperationContract because WCF pairs it with the Begin
    ''' method, and its return type matches the synchronous CapturarUmaDigital.
    ''' </summary>
    <OperationContract(AsyncPattern:=True)> _
    Function BeginCapturarUmaDigital(ByVal tipoScanner As ScannersDigitais.TiposBiometrias, ByVal templateComparar As Byte(), ByVal callback As AsyncCallback, ByVal estado As Object) As IAsyncResult
    Function EndCapturarUmaDigital(ByVal resultado As IAsyncResult) As ScannersDigitais.TemplateScanner
    <OperationContract()> _
    Sub CancelaCapturarUmaDigital(ByVal tipoScanner As ScannersDigitais.TiposBiometrias)

    <OperationContract()> _
    Function ConferirDigital(ByVal tipoScanner As ScannersDigitais.TiposBiometrias, ByVal template As Byte(), ByVal digitalId As Integer) As Boolean

End Interface

''' <summary>
''' The contract name differs from the type name, and each member name is prefixed with the type
''' name, so the serialized form uses these strings rather than the field names.
''' </summary>
<System.Runtime.Serialization.DataContract(Name:="DadosDeRespostaDeComunicacaoOffline")>
Public Structure stuRESPOSTA_OFFLINE

    <System.Runtime.Serialization.DataMember(Name:="stuRESPOSTA_OFFLINE.ErroComunicacao")>
    Public ErroComunicacao As Boolean

    <System.Runtime.Serialization.DataMember(Name:="stuRESPOSTA_OFFLINE.MensagemErro")>
    Public MensagemErro As String

    <System.Runtime.Serialization.DataMember(Name:="stuRESPOSTA_OFFLINE.RegistrosProcessados")>
    Public RegistrosProcessados As Integer

End Structure

<System.Runtime.Serialization.DataContract(Name:="DadosDeRespostaOnline")>
Public Structure stuRESPOSTA_ONLINE

    <System.Runtime.Serialization.DataMember(Name:="RespostaOnline.Liberacao")>
    Public Liberacao As TiposRespostaOnline

    <System.Runtime.Serialization.DataMember(Name:="RespostaOnline.Mensagem")>
    Public Mensagem As String

    ''' <summary>
    ''' Held as a Byte, so the value is limited to 0 to 255.
    ''' </summary>
    <System.Runtime.Serialization.DataMember(Name:="RespostaOnline.TempoMensagem")>
    Public TempoMensagem As Byte

    <System.Runtime.Serialization.DataMember(Name:="RespostaOnline.EhVisitante")>
    Public EhVisitante As Boolean

    <System.Runtime.Serialization.DataMember(Name:="RespostaOnline.NaoEncontrado")>
    Public NaoEncontrado As Boolean

End Structure

<System.Runtime.Serialization.DataContract(Name:="DadosDeRespostaDeAcessoBiometrico")>
Public Structure stuRESPOSTA_ACESSO_SUPREMA

    ''' <summary>
    ''' These four members carry the outcome of ConsultaTemplateAcessoSuprema back to the caller.
    ''' </summary>
    <System.Runtime.Serialization.DataMember(Name:="stuRESPOSTA_ACESSO_SUPREMA.DataHora")>
    Public DataHora As Date

    <System.Runtime.Serialization.DataMember(Name:="stuRESPOSTA_ACESSO_SUPREMA.PessoaID")>
    Public PessoaID As Integer

    <System.Runtime.Serialization.DataMember(Name:="stuRESPOSTA_ACESSO_SUPREMA.Resposta")>
    Public Resposta As String

    <System.Runtime.Serialization.DataMember(Name:="stuRESPOSTA_ACESSO_SUPREMA.Negado")>
    Public Negado As Boolean

End Structure

<System.Runtime.Serialization.DataContract(Name:="DadosDeAcessoBiometrico")>
Public Structure stuACESSO_SUPREMA

    ''' <summary>
    ''' Raw template bytes, sent with the equipment ID and the Saida flag for a biometric access
    ''' check.
    ''' </summary>
    <System.Runtime.Serialization.DataMember(Name:="stuACESSO_SUPREMA.Template")>
    Public Template As Byte()

    <System.Runtime.Serialization.DataMember(Name:="stuACESSO_SUPREMA.EquipamentoID")>
    Public EquipamentoID As Integer

    <System.Runtime.Serialization.DataMember(Name:="stuACESSO_SUPREMA.Saida")>
    Public Saida As Boolean

End Structure
