' Stand-in for NITGEN's eNBSP .NET library (NITGEN.SDK.NBioBSP.dll): NBioAPI with its nested
' Type, Export and Error parts. No NITGEN reader is attached here: OpenDevice fails with the
' SDK's "device open fail" code, and every later call reports the same failure and returns no
' data. Only the members the code calls.
Namespace NITGEN.SDK.NBioBSP

    Public Class NBioAPI

        Public Function OpenDevice(ByVal DeviceID As Short) As UInt32
            Return [Error].DEVICE_OPEN_FAIL
        End Function

        Public Function CloseDevice(ByVal DeviceID As Short) As UInt32
            Return [Error].DEVICE_OPEN_FAIL
        End Function

        Public Function Capture(ByVal Purpose As Byte, ByRef CapturedFIR As [Type].HFIR, ByVal Timeout As Integer, ByRef AuditData As [Type].HFIR, ByVal WindowOption As [Type].WINDOW_OPTION) As UInt32
            Return [Error].DEVICE_OPEN_FAIL
        End Function

        Public Function VerifyMatch(ByVal CapturedFIR As [Type].HFIR, ByVal StoredFIR As [Type].HFIR, ByRef Result As Boolean, ByVal Payload As Object) As UInt32
            Result = False
            Return [Error].DEVICE_OPEN_FAIL
        End Function

        Public Function GetHeaderFromHandle(ByVal FIR As [Type].HFIR, ByRef Header As [Type].FIR_HEADER) As UInt32
            Return [Error].DEVICE_OPEN_FAIL
        End Function

        Public Class [Type]
            Public Class DEVICE_ID
                Public Const AUTO As Short = &HFF
            End Class

            Public Class FIR_PURPOSE
                Public Const VERIFY As Byte = 1
            End Class

            Public Class WINDOW_STYLE
                Public Const INVISIBLE As UInt32 = 1
            End Class

            Public Enum MINCONV_DATA_TYPE
                MINCONV_TYPE_FIM01_HV = 2
            End Enum

            Public Class HFIR
            End Class

            Public Class FIR_HEADER
                Public Quality As UInt16
            End Class

            Public Class WINDOW_OPTION_2
            End Class

            Public Class WINDOW_OPTION
                Public WindowStyle As UInt32
                Public Option2 As WINDOW_OPTION_2
            End Class
        End Class

        Public Class [Error]
            Public Const DEVICE_OPEN_FAIL As UInt32 = &H101

            ''' <summary>
            ''' Only the device-open code gets a description here; any other code comes back as
            ''' "Error" plus its decimal value, unlike the SDK, which describes each of its codes.
            ''' </summary>
            Public Shared Function GetErrorDescription(ByVal ErrorCode As UInt32) As String
                If ErrorCode = DEVICE_OPEN_FAIL Then Return "Device open fail"
                Return "Error " & ErrorCode.ToString()
            End Function
        End Class

        Public Class Export
            ''' <summary>
            ''' The NBioAPI instance passed in is ignored here, whereas the SDK's Export works
            ''' through that instance; every conversion below fails with the device-open code
            ''' instead.
            ''' </summary>
            Public Sub New(ByVal NBioBSP As NBioAPI)
            End Sub

            Public Function FDxToNBioBSP(ByVal FDxData As Byte(), ByVal DataType As [Type].MINCONV_DATA_TYPE, ByVal Purpose As Byte, ByRef ProcessedFIR As [Type].HFIR) As UInt32
                Return [Error].DEVICE_OPEN_FAIL
            End Function

            Public Function NBioBSPToFDx(ByVal FIR As [Type].HFIR, ByRef ExportData As EXPORT_DATA, ByVal DataType As [Type].MINCONV_DATA_TYPE) As UInt32
                Return [Error].DEVICE_OPEN_FAIL
            End Function

            Public Function NBioBSPToImage(ByVal AuditData As [Type].HFIR, ByRef ExportAuditData As EXPORT_AUDIT_DATA) As UInt32
                Return [Error].DEVICE_OPEN_FAIL
            End Function

            Public Class TEMPLATE_DATA
                Public Data As Byte()
            End Class

            Public Class FINGER_DATA
                Public Template As TEMPLATE_DATA()
            End Class

            Public Class EXPORT_DATA
                Public FingerData As FINGER_DATA()
            End Class

            Public Class IMAGE_DATA
                Public Data As Byte()
            End Class

            Public Class AUDIT_DATA
                Public Image As IMAGE_DATA()
            End Class

            Public Class EXPORT_AUDIT_DATA
                Public AuditData As AUDIT_DATA()
                Public ImageWidth As UInt32
                Public ImageHeight As UInt32
            End Class
        End Class

    End Class

End Namespace
