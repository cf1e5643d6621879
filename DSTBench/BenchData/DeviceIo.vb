Imports System.Runtime.InteropServices

''' <summary>
''' Windows' device control calls (kernel32), as the storage and file-system queries use them.
''' Off Windows kernel32 is not there, so every query answers Nothing, as for a device that gives no
''' answer.
''' </summary>
Friend Module DeviceIo
    Friend Const IOCTL_STORAGE_QUERY_PROPERTY As UInteger = &H2D1400
    Friend Const FSCTL_QUERY_USN_JOURNAL As UInteger = &H900F4
    Friend Const FSCTL_READ_USN_JOURNAL As UInteger = &H900BB
    Friend Const FSCTL_READ_FILE_USN_DATA As UInteger = &H900EB
    Private Const GENERIC_READ As UInteger = &H80000000UI
    Private Const OPEN_EXISTING As UInteger = 3
    Private Const FILE_SHARE_READ_WRITE As UInteger = 3
    Private Const FILE_FLAG_BACKUP_SEMANTICS As UInteger = &H2000000

    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Function CreateFile(lpFileName As String, dwDesiredAccess As UInteger, dwShareMode As UInteger, lpSecurityAttributes As IntPtr, dwCreationDisposition As UInteger, dwFlagsAndAttributes As UInteger, hTemplateFile As IntPtr) As IntPtr
    End Function
    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Function DeviceIoControl(hDevice As IntPtr, dwIoControlCode As UInteger, lpInBuffer As Byte(), nInBufferSize As Integer, lpOutBuffer As Byte(), nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, lpOverlapped As IntPtr) As Boolean
    End Function
    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Function CloseHandle(hObject As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Opens Path (a device such as \\.\PhysicalDrive0, a volume such as \\.\C: or a file), sends
    ''' one control code and returns the bytes it answered, or Nothing when the open or the call fails.
    ''' </summary>
    Friend Function DeviceControl(Path As String, Code As UInteger, Input As Byte(), OutputSize As Integer, Optional Access As UInteger = 0) As Byte()
        Try
            Dim Handle As IntPtr = CreateFile(Path, Access, FILE_SHARE_READ_WRITE, IntPtr.Zero, OPEN_EXISTING, FILE_FLAG_BACKUP_SEMANTICS, IntPtr.Zero)
            If Handle = New IntPtr(-1) Then Return Nothing
            Try
                Dim Output(OutputSize - 1) As Byte
                Dim Returned As Integer
                If Not DeviceIoControl(Handle, Code, Input, If(Input Is Nothing, 0, Input.Length), Output, OutputSize, Returned, IntPtr.Zero) Then Return Nothing
                ReDim Preserve Output(Returned - 1)
                Return Output
            Finally
                CloseHandle(Handle)
            End Try
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' IOCTL_STORAGE_QUERY_PROPERTY (standard query) for one STORAGE_PROPERTY_ID of physical drive Index.
    ''' </summary>
    Friend Function StorageProperty(Index As Integer, PropertyId As Integer, OutputSize As Integer) As Byte()
        Dim Query(11) As Byte
        BitConverter.GetBytes(PropertyId).CopyTo(Query, 0)
        Return DeviceControl("\\.\PhysicalDrive" & Index, IOCTL_STORAGE_QUERY_PROPERTY, Query, OutputSize)
    End Function

    ''' <summary>
    ''' Like DeviceControl, but opened for reading, as the file-system (USN) controls need.
    ''' </summary>
    Friend Function DeviceControlRead(Path As String, Code As UInteger, Input As Byte(), OutputSize As Integer) As Byte()
        Return DeviceControl(Path, Code, Input, OutputSize, GENERIC_READ)
    End Function
End Module
