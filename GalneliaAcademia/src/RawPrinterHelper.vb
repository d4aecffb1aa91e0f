Imports System.Runtime.InteropServices

''' <summary>
''' Sends RAW text (dot-matrix receipts, training sheets) straight to a printer through the
''' Windows spooler (winspool.drv). Where the spooler is not there (Mono on Linux) the printer
''' counts as not found: OpenPrinter and SendStringToPrinter return False.
''' </summary>
Public Class RawPrinterHelper

    ''' <summary>
    ''' Sequential Unicode layout lets StartDocPrinterW read the three fields as wide-string
    ''' pointers in the order declared, so the field order must not change.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Public Structure DOCINFOW
        <MarshalAs(UnmanagedType.LPWStr)> Public pDocName As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pOutputFile As String
        ''' <summary>
        ''' The value "RAW" makes the spooler pass the bytes to the printer as they are, without
        ''' rendering them.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPWStr)> Public pDataType As String
    End Structure

    ''' <summary>
    ''' SetLastError keeps the Win32 error code, so Marshal.GetLastWin32Error can read it after a
    ''' False return.
    ''' </summary>
    <DllImport("winspool.drv", EntryPoint:="OpenPrinterW", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True)>
    Private Shared Function OpenPrinterW(ByVal src As String, ByRef hPrinter As IntPtr, ByVal pd As IntPtr) As Boolean
    End Function

    <DllImport("winspool.drv", EntryPoint:="ClosePrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Level 1 tells the spooler to read pDI as the three-field DOCINFOW structure above.
    ''' </summary>
    <DllImport("winspool.drv", EntryPoint:="StartDocPrinterW", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True)>
    Public Shared Function StartDocPrinter(ByVal hPrinter As IntPtr, ByVal level As Integer, ByRef pDI As DOCINFOW) As Boolean
    End Function

    <DllImport("winspool.drv", EntryPoint:="EndDocPrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.drv", EntryPoint:="StartPagePrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.drv", EntryPoint:="EndPagePrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' dwWritten receives the number of bytes the spooler accepted, which can be compared with
    ''' dwCount.
    ''' </summary>
    <DllImport("winspool.drv", EntryPoint:="WritePrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function WritePrinter(ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Integer, ByRef dwWritten As Integer) As Boolean
    End Function

    ''' <summary>Opens the named printer; False when it can't be opened or there is no spooler.</summary>
    Public Shared Function OpenPrinter(ByVal szPrinter As String, ByRef hPrinter As IntPtr, ByVal pd As Integer) As Boolean
        ' Only a missing library or entry point is caught here; any other exception reaches the
        ' caller.
        Try
            ' A pd of 0 becomes a null pointer, so the printer opens with its default settings.
            Return OpenPrinterW(szPrinter, hPrinter, New IntPtr(pd))
        Catch ex As DllNotFoundException
            ' A zero handle on failure means the caller is not left holding an unassigned handle.
            hPrinter = IntPtr.Zero
            Return False
        Catch ex As EntryPointNotFoundException
            hPrinter = IntPtr.Zero
            Return False
        End Try
    End Function

    ''' <summary>Sends the given bytes to the printer as one RAW document.</summary>
    Public Shared Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As IntPtr, ByVal dwCount As Integer) As Boolean
        Dim hPrinter As IntPtr
        Dim dwWritten As Integer = 0
        Dim di As New DOCINFOW
        Dim bSuccess As Boolean = False

        di.pDocName = "RAW Document"
        di.pDataType = "RAW"

        ' Each Start call that succeeds is matched by its End call, and the handle is closed last,
        ' in the reverse order of opening.
        If OpenPrinter(szPrinterName, hPrinter, 0) Then
            If StartDocPrinter(hPrinter, 1, di) Then
                If StartPagePrinter(hPrinter) Then
                    ' Only the WritePrinter result decides success; the End and Close results are
                    ' ignored.
                    bSuccess = WritePrinter(hPrinter, pBytes, dwCount, dwWritten)
                    EndPagePrinter(hPrinter)
                End If
                EndDocPrinter(hPrinter)
            End If
            ClosePrinter(hPrinter)
        End If
        Return bSuccess
    End Function

    ''' <summary>Sends a text (ANSI bytes) to the printer as one RAW document.</summary>
    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Dim pBytes As IntPtr
        ' The character count is used as the byte count, and it leaves out the terminating null
        ' that the copy adds.
        Dim dwCount As Integer = szString.Length
        Dim resultado As Boolean

        ' The text is copied into unmanaged memory as ANSI bytes, because WritePrinter takes a raw
        ' pointer.
        pBytes = Marshal.StringToCoTaskMemAnsi(szString)
        resultado = SendBytesToPrinter(szPrinterName, pBytes, dwCount)
        ' The buffer is freed only after SendBytesToPrinter returns, because WritePrinter reads it
        ' during that call.
        Marshal.FreeCoTaskMem(pBytes)
        Return resultado
    End Function

End Class
