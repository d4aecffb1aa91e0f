' Stand-in for Anviz's terminal communication SDK (the CKT_* functions of tc-b_new_sdk.dll, with
' its person, clocking-record and device-information records), here as a managed module. No
' Anviz terminal or USB fingerprint reader answers here: registering a terminal fails
' (CKT_RESULT_OK is never returned), every command on it fails and every read returns nothing.
' Only the members the code calls.
Namespace AnvizSDK

    Public Class PersonInfo
        Public PersonID As Long
        Public Name As String
        Public Password As String
        Public CardNo As String
    End Class

    Public Class ClockingRecord
        Public PersonID As Long
        Public Time As Date
        ''' <summary>0 entry, 1 exit.</summary>
        Public Stat As Integer
    End Class

    Public Class DeviceInfo
        Public Firmware As String
        Public PersonCount As Integer
        Public FPCount As Integer
        Public RecordCount As Integer
    End Class

    Public Module CKT_DLL
        Public Const CKT_RESULT_OK As Integer = 1
        Public Const CKT_ERROR_NOTCONNECTED As Integer = 0

        Public Function CKT_RegisterNet(ByVal Sno As Integer, ByVal Addr As String) As Integer
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Sub CKT_UnregisterSnoNet(ByVal Sno As Integer)
        End Sub

        Public Function CKT_SetDeviceClock(ByVal Sno As Integer, ByVal DataHora As Date) As Integer
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Function CKT_GetDeviceInfo(ByVal Sno As Integer, ByRef Info As DeviceInfo) As Integer
            Info = Nothing
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Function CKT_GetClockingRecords(ByVal Sno As Integer, ByRef Registros As List(Of ClockingRecord)) As Integer
            Registros = New List(Of ClockingRecord)
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Function CKT_ListPersonInfo(ByVal Sno As Integer, ByRef Pessoas As List(Of PersonInfo)) As Integer
            Pessoas = New List(Of PersonInfo)
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Function CKT_ModifyPersonInfo(ByVal Sno As Integer, ByVal Pessoa As PersonInfo) As Integer
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Function CKT_DeletePersonInfo(ByVal Sno As Integer, ByVal PersonID As Long) As Integer
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Function CKT_GetFPTemplate(ByVal Sno As Integer, ByVal PersonID As Long, ByVal FPID As Integer, ByRef Template As Byte()) As Integer
            Template = Nothing
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Function CKT_PutFPTemplate(ByVal Sno As Integer, ByVal PersonID As Long, ByVal FPID As Integer, ByVal Template As Byte()) As Integer
            Return CKT_ERROR_NOTCONNECTED
        End Function

        Public Function CKT_DeleteFPTemplate(ByVal Sno As Integer, ByVal PersonID As Long, ByVal FPID As Integer) As Integer
            Return CKT_ERROR_NOTCONNECTED
        End Function

        ''' <summary>Captures one finger on the USB enrolment reader.</summary>
        Public Function CKT_CaptureFP(ByRef Template As Byte(), ByRef Qualidade As Integer) As Integer
            Template = Nothing
            Qualidade = 0
            Return CKT_ERROR_NOTCONNECTED
        End Function
        ''' <summary>Compares two templates: 1 when they match.</summary>
        Public Function CKT_VerifyFP(ByVal Template1 As Byte(), ByVal Template2 As Byte()) As Integer
            Return CKT_ERROR_NOTCONNECTED
        End Function
    End Module

End Namespace
