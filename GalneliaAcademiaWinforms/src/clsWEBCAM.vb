''' <summary>
''' Shows a live webcam preview inside a parent window through an avicap32 capture window, and grabs
''' single frames from it. initCam creates the capture window at the configured width and height,
''' then setCam connects the driver chosen by CameraID, applies the preview interval, turns preview
''' on and records success in iRunning. resetCam and setFrameRate reconnect the existing window, and
''' closeCam disconnects and destroys it. copyFrame reads a frame through the clipboard. Size
''' changes take effect only when initCam creates the window.
''' </summary>
Public Class clsWEBCAM

    Private Declare Function SendMessage Lib "user32" Alias _
        "SendMessageA" (ByVal hwnd As Int32, ByVal wMsg As Integer, ByVal wParam As Short, ByVal lParam As String) As Integer

    Private Declare Function capCreateCaptureWindowA Lib "avicap32.dll" ( _
    ByVal lpszWindowName As String, ByVal dwStyle As Integer, _
    ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, _
    ByVal nHeight As Short, ByVal hWndParent As Integer, _
    ByVal nID As Integer) As Integer
    Declare Function DestroyWindow Lib "user32" (ByVal hndw As Integer) As Boolean

    Const WS_CHILD As Integer = &H40000000
    Const WS_VISIBLE As Integer = &H10000000
    Const WM_USER As Short = &H400
    Const WM_CAP_DRIVER_CONNECT As Integer = WM_USER + 10
    Const WM_CAP_DRIVER_DISCONNECT As Integer = WM_USER + 11

    Const WM_CAP_DLG_VIDEOSOURCE As Integer = WM_USER + 42
    Const WM_CAP_SET_PREVIEW As Integer = WM_USER + 50
    Const WM_CAP_SET_PREVIEWRATE As Integer = WM_USER + 52
    Const WM_CAP_COPY As Long = WM_USER + 30
    Private iDevice As String
    Private idxDevice As Short

    Private hHwnd As Integer
    Private lwndC As Integer
    Public iRunning As Boolean

    ''' <summary>
    ''' Holds the preview interval in milliseconds sent with WM_CAP_SET_PREVIEWRATE, not a frame
    ''' count; setFrameRate and FPS convert between the two.
    ''' </summary>
    Private CamFrameRate As Integer = 15
    Private OutputHeight As Integer = 240
    Private OutputWidth As Integer = 320

    Public Property CameraID() As Short
        Get
            Return idxDevice
        End Get
        Set(ByVal value As Short)
            idxDevice = value
        End Set
    End Property

    Public Property CameraAltura() As Integer
        Get
            Return OutputHeight
        End Get
        Set(ByVal value As Integer)
            OutputHeight = value
        End Set
    End Property

    Public Property CameraLargura() As Integer
        Get
            Return OutputWidth
        End Get
        Set(ByVal value As Integer)
            OutputWidth = value
        End Set
    End Property

    Public Sub resetCam()
        If iRunning Then
            SendMessage(hHwnd, WM_CAP_DRIVER_DISCONNECT, 0, "0")
            Application.DoEvents()
            ' Reconnects on the same window; on failure the window is destroyed and iRunning is
            ' false, so initCam must run again.
            If Not setCam() Then
                DestroyWindow(hHwnd)
            End If
        End If
    End Sub

    Public Sub initCam(ByVal parentH As Integer)
        ' Prevents a second capture window while one is connected.
        If iRunning = True Then Exit Sub
        hHwnd = capCreateCaptureWindowA(iDevice, WS_VISIBLE Or WS_CHILD, _
                            0, 0, OutputWidth, OutputHeight, parentH, 0)
        If setCam() = False Then
            DestroyWindow(hHwnd)
        End If

    End Sub

    Public Sub setFrameRate(ByVal iRate As Long)
        ' For a rate of 30, 1000/30 = 33.33 is rounded to 33 ms. A rate of zero gives an infinite
        ' quotient, which fails the Integer conversion.
        CamFrameRate = 1000 / iRate
        ' Applies at once only while running; otherwise the next initCam uses the new interval.
        resetCam()
    End Sub

    Private Function setCam() As Boolean
        ' The driver index comes from CameraID, and a reply of 1 means the driver connected.
        If SendMessage(hHwnd, WM_CAP_DRIVER_CONNECT, idxDevice, "0") = 1 Then
            SendMessage(hHwnd, WM_CAP_SET_PREVIEWRATE, CamFrameRate, "0")
            ' Activar el modo SET_PREVIEW
            SendMessage(hHwnd, WM_CAP_SET_PREVIEW, 1, "0")
            iRunning = True
            Return True
        Else 'error al conectar el driver
            iRunning = False
            Return False
        End If

    End Function

    Public Function closeCam() As Boolean

        If iRunning = True Then
            ' The result is the disconnect reply as a Boolean; when not running, closeCam returns
            ' the default False.
            closeCam = SendMessage(hHwnd, WM_CAP_DRIVER_DISCONNECT, 0, "0")
            Application.DoEvents()
            DestroyWindow(hHwnd)
            Application.DoEvents()
            iRunning = False
        End If
    End Function

    Public Function copyFrame() As Bitmap
        Dim data As IDataObject
        Dim bmap As Bitmap

        If iRunning Then
            bmap = Nothing
            ' Copying replaces whatever the clipboard held, and the result is Nothing if no bitmap
            ' is found there.
            SendMessage(hHwnd, WM_CAP_COPY, 0, "0")

            data = Clipboard.GetDataObject()

            If data.GetDataPresent(GetType(System.Drawing.Bitmap)) Then
                bmap = CType(data.GetData(GetType(System.Drawing.Bitmap)), Bitmap)
            End If

            Return bmap
        End If
        Return Nothing
    End Function

    Public Sub AbrirConfiguracoes()
        Try
            SendMessage(hHwnd, WM_CAP_DLG_VIDEOSOURCE, idxDevice, "0")
        Catch ex As Exception

        End Try
    End Sub

    Public Function FPS() As Integer
        ' Inverts the stored interval: 33 ms gives 1000/33 = 30.3, rounded to 30.
        Return 1000 / CamFrameRate
    End Function

End Class
