' Stand-in for Henry's MiFare reader/writer COM library (HMiFare.dll through its interop assembly:
' HMiFareImp/HMiFareImpClass). No reader is attached here: detecting the reader fails, no card
' answers, nothing is read or written and the last error is non-zero. Only the members the code
' calls.
Namespace HMiFare

    Public Interface HMiFareImp
        Function detectRWD() As Boolean
        Function request() As Boolean
        Function read() As String
        Function write(ByVal dados As String) As Boolean
        Function halt() As Boolean
        Function getLastError() As Integer
    End Interface

    Public Class HMiFareImpClass
        Implements HMiFareImp
        Public Function detectRWD() As Boolean Implements HMiFareImp.detectRWD
            Return False
        End Function
        Public Function request() As Boolean Implements HMiFareImp.request
            Return False
        End Function
        Public Function read() As String Implements HMiFareImp.read
            Return ""
        End Function
        Public Function write(ByVal dados As String) As Boolean Implements HMiFareImp.write
            Return False
        End Function
        Public Function halt() As Boolean Implements HMiFareImp.halt
            Return False
        End Function
        Public Function getLastError() As Integer Implements HMiFareImp.getLastError
            Return 1
        End Function
    End Class

End Namespace
