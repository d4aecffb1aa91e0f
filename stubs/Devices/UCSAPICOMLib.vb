' Stand-in for Virdi's UCSAPI COM library (UCSAPICOM.dll through its interop assembly
' UCSAPICOMLib: UCSAPI/UCSAPIClass and the ITerminalUserData, IServerUserData, IAccessLogData,
' IAccessControlData and IServerAuthentication data objects). No UCS server can run here:
' ServerStart fails, no terminal ever connects, every terminal command leaves an "invalid terminal"
' error code, no event is raised and every read returns nothing. Only the members the code calls.
Namespace UCSAPICOMLib

    ''' <summary>The error code the UCSAPI object reports after each call.</summary>
    Friend Class UCSEstado
        ''' <summary>
        ''' FALHA_FUNCAO and TERMINAL_INVALIDO are the only error codes this stub ever produces.
        ''' </summary>
        Public Const OK As Integer = 0
        Public Const FALHA_FUNCAO As Integer = 5
        Public Const TERMINAL_INVALIDO As Integer = 7

        Public ErrorCode As Integer = OK

        Public Sub SemTerminal()
            ErrorCode = TERMINAL_INVALIDO
        End Sub
    End Class

    Public Interface UCSAPI
        Event EventTerminalConnected(ByVal TerminalID As Integer, ByVal TerminalIP As String)
        Event EventTerminalDisconnected(ByVal TerminalID As Integer)
        Event EventAddUser(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal UserID As Integer)
        Event EventDeleteUser(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal UserID As Integer)
        Event EventDeleteAllUser(ByVal ClientID As Integer, ByVal TerminalID As Integer)
        Event EventGetUserData(ByVal ClientID As Integer, ByVal TerminalID As Integer)
        Event EventGetUserCount(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal AdminCount As Integer, ByVal UserCount As Integer)
        Event EventGetUserInfoList(ByVal ClientID As Integer, ByVal TerminalID As Integer)
        Event EventGetAccessLog(ByVal ClientID As Integer, ByVal TerminalID As Integer)
        Event EventGetAccessLogCount(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal LogCount As Integer)
        Event EventSetAccessControlData(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal DataType As Integer)
        ReadOnly Property ErrorCode As Integer
        ReadOnly Property TerminalUserData As Object
        ReadOnly Property ServerUserData As Object
        ReadOnly Property AccessLogData As Object
        ReadOnly Property AccessControlData As Object
        ReadOnly Property ServerAuthentication As Object
        Sub ServerStart(ByVal MaxTerminal As Integer, ByVal Port As Integer)
        Sub ServerStop()
        Sub TerminalOptionDialog(ByVal ClientID As Integer, ByVal TerminalID As Integer)
    End Interface

    Public Class UCSAPIClass
        Implements UCSAPI
        ''' <summary>
        ''' This object and four of its data objects share one UCSEstado. ErrorCode therefore holds
        ''' the code left by the latest call on any of them that sets it.
        ''' </summary>
        Private ReadOnly mEstado As New UCSEstado
        Private ReadOnly mTerminalUserData As New TerminalUserDataClass(mEstado)
        Private ReadOnly mServerUserData As New ServerUserDataClass(mEstado)
        Private ReadOnly mAccessLogData As New AccessLogDataClass(mEstado)
        Private ReadOnly mAccessControlData As New AccessControlDataClass(mEstado)
        Private ReadOnly mServerAuthentication As New ServerAuthenticationClass
        ''' <summary>
        ''' No event here is ever raised in this stub. With the UCSAPI library, a connecting
        ''' terminal raises EventTerminalConnected and each terminal request answers through its
        ''' matching event, so handlers for these never run here.
        ''' </summary>
        Public Event EventTerminalConnected(ByVal TerminalID As Integer, ByVal TerminalIP As String) Implements UCSAPI.EventTerminalConnected
        Public Event EventTerminalDisconnected(ByVal TerminalID As Integer) Implements UCSAPI.EventTerminalDisconnected
        Public Event EventAddUser(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal UserID As Integer) Implements UCSAPI.EventAddUser
        Public Event EventDeleteUser(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal UserID As Integer) Implements UCSAPI.EventDeleteUser
        Public Event EventDeleteAllUser(ByVal ClientID As Integer, ByVal TerminalID As Integer) Implements UCSAPI.EventDeleteAllUser
        Public Event EventGetUserData(ByVal ClientID As Integer, ByVal TerminalID As Integer) Implements UCSAPI.EventGetUserData
        Public Event EventGetUserCount(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal AdminCount As Integer, ByVal UserCount As Integer) Implements UCSAPI.EventGetUserCount
        Public Event EventGetUserInfoList(ByVal ClientID As Integer, ByVal TerminalID As Integer) Implements UCSAPI.EventGetUserInfoList
        Public Event EventGetAccessLog(ByVal ClientID As Integer, ByVal TerminalID As Integer) Implements UCSAPI.EventGetAccessLog
        Public Event EventGetAccessLogCount(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal LogCount As Integer) Implements UCSAPI.EventGetAccessLogCount
        Public Event EventSetAccessControlData(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal DataType As Integer) Implements UCSAPI.EventSetAccessControlData
        Public ReadOnly Property ErrorCode As Integer Implements UCSAPI.ErrorCode
            Get
                Return mEstado.ErrorCode
            End Get
        End Property
        Public ReadOnly Property TerminalUserData As Object Implements UCSAPI.TerminalUserData
            Get
                Return mTerminalUserData
            End Get
        End Property
        Public ReadOnly Property ServerUserData As Object Implements UCSAPI.ServerUserData
            Get
                Return mServerUserData
            End Get
        End Property
        Public ReadOnly Property AccessLogData As Object Implements UCSAPI.AccessLogData
            Get
                Return mAccessLogData
            End Get
        End Property
        Public ReadOnly Property AccessControlData As Object Implements UCSAPI.AccessControlData
            Get
                Return mAccessControlData
            End Get
        End Property
        Public ReadOnly Property ServerAuthentication As Object Implements UCSAPI.ServerAuthentication
            Get
                Return mServerAuthentication
            End Get
        End Property
        ''' <summary>
        ''' ServerStart opens no listening port and always leaves FALHA_FUNCAO, where the UCSAPI
        ''' library starts a server on Port that terminals connect to. ServerStop only resets the
        ''' code to OK.
        ''' </summary>
        Public Sub ServerStart(ByVal MaxTerminal As Integer, ByVal Port As Integer) Implements UCSAPI.ServerStart
            mEstado.ErrorCode = UCSEstado.FALHA_FUNCAO
        End Sub
        Public Sub ServerStop() Implements UCSAPI.ServerStop
            mEstado.ErrorCode = UCSEstado.OK
        End Sub
        ''' <summary>
        ''' No options dialog is shown in this stub, and the call only records TERMINAL_INVALIDO.
        ''' </summary>
        Public Sub TerminalOptionDialog(ByVal ClientID As Integer, ByVal TerminalID As Integer) Implements UCSAPI.TerminalOptionDialog
            mEstado.SemTerminal()
        End Sub
    End Class

    Public Interface ITerminalUserData
        Sub GetUserDataFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal UserID As Integer)
        Sub GetUserCountFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer)
        Sub GetUserInfoListFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer)
        Sub DeleteUserFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal UserID As Integer)
        Sub DeleteAllUserFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer)
        ReadOnly Property UserID As Integer
        ReadOnly Property CurrentIndex As Integer
        ReadOnly Property TotalNumber As Integer
        ReadOnly Property TotalFingerCount As Integer
        ReadOnly Property FingerID(ByVal Index As Integer) As Integer
        ReadOnly Property FPSampleData(ByVal FingerID As Integer, ByVal SampleIndex As Integer) As Object
        ReadOnly Property FPSampleDataLength(ByVal FingerID As Integer, ByVal SampleIndex As Integer) As Integer
    End Interface

    Public Class TerminalUserDataClass
        Implements ITerminalUserData
        Private ReadOnly mEstado As UCSEstado
        
        Friend Sub New(ByVal estado As UCSEstado)
            mEstado = estado
        End Sub
        ''' <summary>
        ''' Each request to a terminal sends nothing and records TERMINAL_INVALIDO. The read-only
        ''' properties below always give 0 or Nothing, so anything read after a request is empty.
        ''' </summary>
        Public Sub GetUserDataFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal UserID As Integer) Implements ITerminalUserData.GetUserDataFromTerminal
            mEstado.SemTerminal()
        End Sub
        Public Sub GetUserCountFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer) Implements ITerminalUserData.GetUserCountFromTerminal
            mEstado.SemTerminal()
        End Sub
        Public Sub GetUserInfoListFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer) Implements ITerminalUserData.GetUserInfoListFromTerminal
            mEstado.SemTerminal()
        End Sub
        Public Sub DeleteUserFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal UserID As Integer) Implements ITerminalUserData.DeleteUserFromTerminal
            mEstado.SemTerminal()
        End Sub
        Public Sub DeleteAllUserFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer) Implements ITerminalUserData.DeleteAllUserFromTerminal
            mEstado.SemTerminal()
        End Sub
        Public ReadOnly Property UserID As Integer Implements ITerminalUserData.UserID
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property CurrentIndex As Integer Implements ITerminalUserData.CurrentIndex
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property TotalNumber As Integer Implements ITerminalUserData.TotalNumber
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property TotalFingerCount As Integer Implements ITerminalUserData.TotalFingerCount
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property FingerID(ByVal Index As Integer) As Integer Implements ITerminalUserData.FingerID
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property FPSampleData(ByVal FingerID As Integer, ByVal SampleIndex As Integer) As Object Implements ITerminalUserData.FPSampleData
            Get
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property FPSampleDataLength(ByVal FingerID As Integer, ByVal SampleIndex As Integer) As Integer Implements ITerminalUserData.FPSampleDataLength
            Get
                Return 0
            End Get
        End Property
    End Class

    Public Interface IServerUserData
        Property UserID As Integer
        Property UniqueID As String
        Property UserName As String
        Property Password As String
        Property AccessGroup As String
        Property IsAdmin As Integer
        Property IsIdentify As Integer
        Property IsCheckSimilarFinger As Integer
        Property SecurityLevel As Integer
        Sub SetAuthType(ByVal AndOperation As Integer, ByVal Finger As Integer, ByVal FPCard As Integer, ByVal Password As Integer, ByVal Card As Integer, ByVal CardID As Integer)
        Sub SetAccessDate(ByVal AccessDateType As Integer, ByVal StartYear As Integer, ByVal StartMonth As Integer, ByVal StartDay As Integer, ByVal EndYear As Integer, ByVal EndMonth As Integer, ByVal EndDay As Integer)
        Sub SetCardData(ByVal CardNum As Integer, ByVal RFID As String)
        Sub SetFPSampleData(ByVal FingerID As Integer, ByVal SampleNum As Integer, ByVal DataLength As Integer, ByVal Data As Object, ByVal Data2 As Object)
        Sub AddUserToTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal IsOverwrite As Integer)
    End Interface

    Public Class ServerUserDataClass
        Implements IServerUserData
        Private ReadOnly mEstado As UCSEstado
        
        Friend Sub New(ByVal estado As UCSEstado)
            mEstado = estado
        End Sub
        ''' <summary>
        ''' These properties only keep what the caller assigns, and nothing in this stub reads them
        ''' back.
        ''' </summary>
        Public Property UserID As Integer Implements IServerUserData.UserID
        Public Property UniqueID As String Implements IServerUserData.UniqueID
        Public Property UserName As String Implements IServerUserData.UserName
        Public Property Password As String Implements IServerUserData.Password
        Public Property AccessGroup As String Implements IServerUserData.AccessGroup
        Public Property IsAdmin As Integer Implements IServerUserData.IsAdmin
        Public Property IsIdentify As Integer Implements IServerUserData.IsIdentify
        Public Property IsCheckSimilarFinger As Integer Implements IServerUserData.IsCheckSimilarFinger
        Public Property SecurityLevel As Integer Implements IServerUserData.SecurityLevel
        ''' <summary>
        ''' SetAuthType, SetAccessDate, SetCardData and SetFPSampleData discard their arguments and
        ''' leave ErrorCode unchanged, so it still shows the code from the previous call.
        ''' </summary>
        Public Sub SetAuthType(ByVal AndOperation As Integer, ByVal Finger As Integer, ByVal FPCard As Integer, ByVal Password As Integer, ByVal Card As Integer, ByVal CardID As Integer) Implements IServerUserData.SetAuthType
        End Sub
        Public Sub SetAccessDate(ByVal AccessDateType As Integer, ByVal StartYear As Integer, ByVal StartMonth As Integer, ByVal StartDay As Integer, ByVal EndYear As Integer, ByVal EndMonth As Integer, ByVal EndDay As Integer) Implements IServerUserData.SetAccessDate
        End Sub
        Public Sub SetCardData(ByVal CardNum As Integer, ByVal RFID As String) Implements IServerUserData.SetCardData
        End Sub
        Public Sub SetFPSampleData(ByVal FingerID As Integer, ByVal SampleNum As Integer, ByVal DataLength As Integer, ByVal Data As Object, ByVal Data2 As Object) Implements IServerUserData.SetFPSampleData
        End Sub
        ''' <summary>
        ''' AddUserToTerminal sends nothing and always records TERMINAL_INVALIDO.
        ''' </summary>
        Public Sub AddUserToTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal IsOverwrite As Integer) Implements IServerUserData.AddUserToTerminal
            mEstado.SemTerminal()
        End Sub
    End Class

    Public Interface IAccessLogData
        Sub GetAccessLogCountFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal LogType As Integer)
        Sub GetAccessLogFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal LogType As Integer)
        ReadOnly Property UserID As Integer
        ReadOnly Property DateTime As String
        ReadOnly Property AuthType As Integer
        ReadOnly Property AuthMode As Integer
        ReadOnly Property IsAuthorized As Integer
        ReadOnly Property RFID As String
        ReadOnly Property CurrentIndex As Integer
        ReadOnly Property TotalNumber As Integer
    End Interface

    Public Class AccessLogDataClass
        Implements IAccessLogData
        Private ReadOnly mEstado As UCSEstado
        
        Friend Sub New(ByVal estado As UCSEstado)
            mEstado = estado
        End Sub
        ''' <summary>
        ''' Log requests record TERMINAL_INVALIDO, and no log record ever becomes readable:
        ''' TotalNumber stays 0, and DateTime and RFID are empty strings.
        ''' </summary>
        Public Sub GetAccessLogCountFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal LogType As Integer) Implements IAccessLogData.GetAccessLogCountFromTerminal
            mEstado.SemTerminal()
        End Sub
        Public Sub GetAccessLogFromTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal LogType As Integer) Implements IAccessLogData.GetAccessLogFromTerminal
            mEstado.SemTerminal()
        End Sub
        Public ReadOnly Property UserID As Integer Implements IAccessLogData.UserID
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property DateTime As String Implements IAccessLogData.DateTime
            Get
                Return ""
            End Get
        End Property
        Public ReadOnly Property AuthType As Integer Implements IAccessLogData.AuthType
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property AuthMode As Integer Implements IAccessLogData.AuthMode
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property IsAuthorized As Integer Implements IAccessLogData.IsAuthorized
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property RFID As String Implements IAccessLogData.RFID
            Get
                Return ""
            End Get
        End Property
        Public ReadOnly Property CurrentIndex As Integer Implements IAccessLogData.CurrentIndex
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property TotalNumber As Integer Implements IAccessLogData.TotalNumber
            Get
                Return 0
            End Get
        End Property
    End Class

    Public Interface IAccessControlData
        Sub InitData()
        Sub SetTimeZone(ByVal TimeZoneCode As String, ByVal ZoneIndex As Integer, ByVal StartHour As Integer, ByVal StartMinute As Integer, ByVal EndHour As Integer, ByVal EndMinute As Integer)
        Sub SetAccessTime(ByVal AccessTimeCode As String, ByVal Sun As String, ByVal Mon As String, ByVal Tue As String, ByVal Wed As String, ByVal Thu As String, ByVal Fri As String, ByVal Sat As String, ByVal Hol As String, ByVal Holiday As String)
        Sub SetAccessGroup(ByVal AccessGroupCode As String, ByVal AccessTimeIndex As Integer, ByVal AccessTimeCode As String)
        Sub SetAccessControlDataToTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal DataType As Integer)
    End Interface

    Public Class AccessControlDataClass
        Implements IAccessControlData
        Private ReadOnly mEstado As UCSEstado
        
        Friend Sub New(ByVal estado As UCSEstado)
            mEstado = estado
        End Sub
        ''' <summary>
        ''' These local setters store nothing but reset ErrorCode to OK. Only
        ''' SetAccessControlDataToTerminal, which records TERMINAL_INVALIDO, reports a failure.
        ''' </summary>
        Public Sub InitData() Implements IAccessControlData.InitData
            mEstado.ErrorCode = UCSEstado.OK
        End Sub
        Public Sub SetTimeZone(ByVal TimeZoneCode As String, ByVal ZoneIndex As Integer, ByVal StartHour As Integer, ByVal StartMinute As Integer, ByVal EndHour As Integer, ByVal EndMinute As Integer) Implements IAccessControlData.SetTimeZone
            mEstado.ErrorCode = UCSEstado.OK
        End Sub
        Public Sub SetAccessTime(ByVal AccessTimeCode As String, ByVal Sun As String, ByVal Mon As String, ByVal Tue As String, ByVal Wed As String, ByVal Thu As String, ByVal Fri As String, ByVal Sat As String, ByVal Hol As String, ByVal Holiday As String) Implements IAccessControlData.SetAccessTime
            mEstado.ErrorCode = UCSEstado.OK
        End Sub
        Public Sub SetAccessGroup(ByVal AccessGroupCode As String, ByVal AccessTimeIndex As Integer, ByVal AccessTimeCode As String) Implements IAccessControlData.SetAccessGroup
            mEstado.ErrorCode = UCSEstado.OK
        End Sub
        Public Sub SetAccessControlDataToTerminal(ByVal ClientID As Integer, ByVal TerminalID As Integer, ByVal DataType As Integer) Implements IAccessControlData.SetAccessControlDataToTerminal
            mEstado.SemTerminal()
        End Sub
    End Class

    ''' <summary>
    ''' IServerAuthentication and its class have no members in this stub.
    ''' </summary>
    Public Interface IServerAuthentication
    End Interface

    Public Class ServerAuthenticationClass
        Implements IServerAuthentication
    End Class

End Namespace
