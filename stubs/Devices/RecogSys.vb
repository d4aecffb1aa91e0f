' Stand-in for Recognition Systems' reader access library for HandKey hand-geometry readers
' (RecogSys.RdrAccess: the CRsi* transport, network and reader classes and the RSI_* data types).
' No reader answers here: no transport connects, the reader reports itself not connected, and
' every command returns 0 (failure) with nothing read. Only the members the code calls.
Namespace RecogSys.RdrAccess

    Public Enum RSI_DATALOG_FORMAT
        Nenhum = 0
    End Enum

    Public Enum RSI_MODEL
        Nenhum = 0
    End Enum

    Public Enum RSI_MESSAGE_CODE
        Nenhum = 0
    End Enum

    Public Enum RSI_PROMPT
        Nenhum = 0
    End Enum

    Public Class CRsiComHandle
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class CRsiComSerial
        Inherits CRsiComHandle

        ''' <summary>
        ''' Serial and modem handles in this stub open no port and dial nothing, and their arguments
        ''' are dropped.
        ''' </summary>
        Public Sub New(ByVal porta As Integer)
        End Sub
    End Class

    Public Class CRsiComWinsock
        Inherits CRsiComHandle

        Public Sub SetHost(ByVal host As String)
        End Sub

        ''' <summary>
        ''' In this stub Connect returns 0 without opening a socket, and Ping also returns 0.
        ''' RdrAccess calls return nonzero on success, so callers always see a failed connection.
        ''' </summary>
        Public Function Connect() As Integer
            Return 0
        End Function

        Public Sub Disconnect()
        End Sub

        Public Function Ping() As Integer
            Return 0
        End Function

        Public Sub ResetSocket()
        End Sub
    End Class

    Public Class CRsiComModem
        Inherits CRsiComHandle

        Public Sub New(ByVal porta As Integer, ByVal telefone As String)
        End Sub

        Public Sub SetCallTimeout(ByVal milissegundos As Integer)
        End Sub

        Public Sub SetDropTimeout(ByVal milissegundos As Integer)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class CRsiNetwork
        Implements IDisposable

        Public Sub New(ByVal com As CRsiComHandle)
        End Sub

        Public Sub SetNetworkName(ByVal nome As String)
        End Sub

        Public Sub SetCom(ByVal com As CRsiComHandle)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class CRsiDataBank
        Public Function [Get]() As Byte()
            ' Get always returns an empty array in this stub, because CmdGetDataBank never fills
            ' the bank.
            Return New Byte() {}
        End Function
    End Class

    Public Class CRsiHandReader
        Implements IDisposable

        Public Sub New(ByVal rede As CRsiNetwork, ByVal endereco As Byte)
        End Sub

        ''' <summary>
        ''' IsConnected always reports 0 here. Every Cmd method below returns 0 and leaves its ByRef
        ''' argument as passed, so a caller never gets a status, datalog, template or reader info.
        ''' </summary>
        Public Function IsConnected() As Integer
            Return 0
        End Function

        Public Function CmdGetStatus(Optional ByRef status As RSI_STATUS = Nothing) As Integer
            Return 0
        End Function

        Public Function CmdGetDatalog(ByRef datalog As RSI_DATALOG) As Integer
            Return 0
        End Function

        Public Function CmdGetPreviousDatalog(ByRef datalog As RSI_DATALOG) As Integer
            Return 0
        End Function

        Public Function CmdPutTime(ByVal dataHora As RSI_TIME_DATE) As Integer
            Return 0
        End Function

        Public Function CmdPutDisplayMessage(ByVal mensagem As RSI_DISPLAY_MESSAGE) As Integer
            Return 0
        End Function

        Public Function CmdDisplaySelectedAccessMessage(ByVal codigo As RSI_MESSAGE_CODE, ByVal tempo As Integer) As Integer
            Return 0
        End Function

        Public Function CmdBeep(ByVal quantidade As Integer, ByVal duracao As Integer) As Integer
            Return 0
        End Function

        Public Function CmdGetResults(Optional ByRef resultados As RSI_RESULTS = Nothing) As Integer
            Return 0
        End Function

        Public Function CmdGetTemplate(ByRef template As RSI_LAST_TEMPLATE) As Integer
            Return 0
        End Function

        Public Function CmdGetReaderInfo(ByRef info As RSI_READER_INFO) As Integer
            Return 0
        End Function

        Public Function CmdEnterIdleMode() As Integer
            Return 0
        End Function

        Public Function CmdExitIdleMode() As Integer
            Return 0
        End Function

        Public Function CmdGetDataBank(ByVal indice As Integer, ByVal dados As CRsiDataBank) As Integer
            Return 0
        End Function

        Public Function CmdClearUserDatabase() As Integer
            Return 0
        End Function

        Public Function CmdRemoveUser(ByVal id As String) As Integer
            Return 0
        End Function

        Public Function CmdPutUserRecord(ByVal usuario As RSI_USER_RECORD) As Integer
            Return 0
        End Function

        Public Function CmdVerifyWithHostTemplate(ByVal prompt As RSI_PROMPT, ByVal template As RSI_TEMPLATE, ByRef status As RSI_STATUS) As Integer
            Return 0
        End Function

        Public Function CmdEnrollUser(ByVal prompt As RSI_PROMPT, ByRef status As RSI_STATUS) As Integer
            Return 0
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class RSI_STATUS
        Public cmd_bsy As Integer
        Public failed_cmd As Integer
        Public dlog_rdy As Integer
        Public verify_rdy As Integer
    End Class

    Public Class RSI_TIME_DATE
        Public day As Integer
        Public month As Integer
        Public year As Integer
        Public hour As Integer
        Public minute As Integer
        Public second As Integer
    End Class

    Public Class RSI_ID
        Private mID As String = ""

        Public Function GetID() As String
            Return mID
        End Function

        Public Sub SetID(ByVal id As String)
            mID = id
        End Sub
    End Class

    Public Class RSI_DATALOG
        Public pTimestamp As New RSI_TIME_DATE
        Public format As RSI_DATALOG_FORMAT
        Public pOperand As New RSI_ID
    End Class

    Public Class RSI_TEXT
        Private mTexto As String = ""

        Public Sub [Set](ByVal texto As String)
            mTexto = texto
        End Sub
    End Class

    Public Class RSI_USER_SPECIFIC
        Public halfsecs As Integer
    End Class

    Public Class RSI_DISPLAY_MESSAGE
        Public pMsg As New RSI_TEXT
        Public pUserSpecificUnion As New RSI_USER_SPECIFIC
    End Class

    Public Class RSI_READER_INFO
        Public usersEnrolled As Integer
        Public model As RSI_MODEL
    End Class

    Public Class RSI_TEMPLATE
        Private mDados As Byte() = New Byte() {}

        Public Sub [Set](ByVal dados As Byte())
            mDados = dados
        End Sub

        Public Function [Get]() As Byte()
            Return mDados
        End Function
    End Class

    Public Class RSI_LAST_TEMPLATE
        Public score As Integer
        Public pTemplateVector As New RSI_TEMPLATE
    End Class

    Public Class RSI_USER_RECORD
        Public pID As New RSI_ID
        Public ID As String
        Public authorityLevel As Byte
        Public rejectThreshold As Byte
        Public timeZone As Byte
        Public pTemplateVector As New RSI_TEMPLATE
    End Class

    Public Class RSI_RESULTS
        Public score As Integer
        Public pID As New RSI_ID
    End Class

End Namespace
