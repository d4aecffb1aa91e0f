' Stand-in for Suprema's BioMini .NET wrapper (Suprema.UFScanner.dll / Suprema.UFMatcher.dll over
' the native UFScanner and UFMatcher libraries): UFScannerManager, UFScanner, UFMatcher and their
' status enums. No scanner library is present here: the manager fails to initialise and lists no
' scanner, and the matcher reports an error and never matches. Only the members the code calls.
Namespace Suprema

    Public Enum UFS_STATUS
        OK = 0
        [ERROR] = -1
    End Enum

    Public Enum UFM_STATUS
        OK = 0
        [ERROR] = -1
    End Enum

    Public Class UFScanner
        Public Property Timeout As Integer

        Public Function CaptureSingleImage() As UFS_STATUS
            Return UFS_STATUS.ERROR
        End Function

        Public Function Extract(ByVal Template As Byte(), ByRef TemplateSize As Integer, ByRef EnrollQuality As Integer) As UFS_STATUS
            TemplateSize = 0
            EnrollQuality = 0
            Return UFS_STATUS.ERROR
        End Function

        Public Function AbortCapturing() As UFS_STATUS
            Return UFS_STATUS.ERROR
        End Function
    End Class

    Public Class UFScannerManager
        Private ReadOnly mScanners As New List(Of UFScanner)

        Public Sub New(ByVal Sincronizador As System.ComponentModel.ISynchronizeInvoke)
        End Sub

        Public Function Init() As UFS_STATUS
            Return UFS_STATUS.ERROR
        End Function

        Public Function Uninit() As UFS_STATUS
            Return UFS_STATUS.OK
        End Function

        Public ReadOnly Property Scanners As List(Of UFScanner)
            Get
                Return mScanners
            End Get
        End Property
    End Class

    Public Class UFMatcher
        Public Property SecurityLevel As Integer

        Public Function Verify(ByVal Template1 As Byte(), ByVal Template1Size As Integer, ByVal Template2 As Byte(), ByVal Template2Size As Integer, ByRef VerifySucceed As Boolean) As UFM_STATUS
            VerifySucceed = False
            Return UFM_STATUS.ERROR
        End Function

        Public Function Identify(ByVal Template As Byte(), ByVal TemplateSize As Integer, ByVal DBTemplate As Byte()(), ByVal DBTemplateSize As Integer(), ByVal DBTemplateNum As Integer, ByVal Timeout As Integer, ByRef MatchTemplateNum As Integer) As UFM_STATUS
            MatchTemplateNum = -1
            Return UFM_STATUS.ERROR
        End Function
    End Class

End Namespace
