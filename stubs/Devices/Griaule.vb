' Stand-in for the Griaule Fingerprint SDK .NET library (GriauleFingerprintLibrary.dll with its
' DataTypes, Events and Exceptions namespaces). It behaves as the library with no fingerprint
' reader attached: starting and stopping work, no sensor is ever plugged in (no onStatus or
' onImage event is raised), extraction yields an empty template and no template ever matches.
' Only the members the code calls.
Namespace GriauleFingerprintLibrary

    Public Class FingerprintCore
        Public Event onImage(ByVal source As Object, ByVal ie As Events.ImageEventArgs)
        Public Event onStatus(ByVal source As Object, ByVal se As Events.StatusEventArgs)

        Public Sub Initialize()
        End Sub

        Public Sub Finalizer()
        End Sub

        Public Sub CaptureInitialize()
        End Sub

        Public Sub CaptureFinalize()
        End Sub

        Public Sub StartCapture(ByVal source As Object)
        End Sub

        Public Sub StopCapture(ByVal source As Object)
        End Sub

        Public Sub StartEnroll()
        End Sub

        Public Sub SetIdentifyParameters(ByVal identifyThreshold As Integer, ByVal identifyRotationTolerance As Integer)
        End Sub

        Public Sub SetVerifyParameters(ByVal verifyThreshold As Integer, ByVal verifyRotationTolerance As Integer)
        End Sub

        ''' <summary>Returns 1 on a match; nothing matches here, the score is 0.</summary>
        Public Function Verify(ByVal referenceTemplate As DataTypes.FingerprintTemplate, ByVal queryTemplate As DataTypes.FingerprintTemplate, ByRef verifyScore As Integer) As Integer
            verifyScore = 0
            Return 0
        End Function

        Public Function Enroll(ByVal rawImage As DataTypes.FingerprintRawImage, ByRef template As DataTypes.FingerprintTemplate, ByVal format As DataTypes.GrTemplateFormat) As DataTypes.GrEnrollState
            Return DataTypes.GrEnrollState.Falhou
        End Function

        Public Sub Extract(ByVal rawImage As DataTypes.FingerprintRawImage, ByRef template As DataTypes.FingerprintTemplate)
        End Sub
    End Class

End Namespace

Namespace GriauleFingerprintLibrary.DataTypes

    Public Class FingerprintTemplate
        Public Property Buffer As Byte()
        Public Property Size As Integer
        Public Property Quality As Integer
    End Class

    Public Class FingerprintRawImage
        Public Property Image As System.Drawing.Image
    End Class

    Public Enum GrTemplateFormat
        [Default] = 0
    End Enum

    ''' <summary>Enrolment result, read by the code only as an Integer quality.</summary>
    Public Enum GrEnrollState
        Falhou = 0
    End Enum

End Namespace

Namespace GriauleFingerprintLibrary.Events

    Public Enum StatusEventType
        SENSOR_PLUG
    End Enum

    Public Class ImageEventArgs
        Inherits EventArgs
        Public Property RawImage As DataTypes.FingerprintRawImage
    End Class

    Public Class StatusEventArgs
        Inherits EventArgs
        Public Property StatusEventType As StatusEventType
    End Class

End Namespace

Namespace GriauleFingerprintLibrary.Exceptions

    Public Class FingerprintException
        Inherits Exception
        Public ReadOnly Property ErrorCode As Integer

        Public Sub New(ByVal codigo As Integer)
            MyBase.New("Fingerprint SDK error " & codigo)
            ErrorCode = codigo
        End Sub
    End Class

End Namespace
