' WCF contract that fetches one camera image as bytes and tests that camera's connection, both
' addressed by IP, port, credentials and camera number.
Imports System.ServiceModel

<ServiceContract()> _
Public Interface IWCFAlfaDigi

    <OperationContract()> _
   Function CapturaImagemAlphaDigi(ByVal Ip As String, ByVal Porta As Integer, ByVal Usuario As String, ByVal Senha As String, ByVal Camera As Integer) As Byte()

    <OperationContract()> _
   Function TestaConexao(ByVal Ip As String, ByVal Porta As Integer, ByVal Usuario As String, ByVal Senha As String, ByVal Camera As Integer) As Boolean

End Interface
