Imports System.Runtime.InteropServices

''' <summary>
''' Windows declarations shared by the form and its nested monitor classes. Being a module of the
''' root namespace, its members are reachable from every file without qualification.
''' </summary>
Module Common

    ''' <summary>
    ''' Windows constants, structures and native declarations used for window styling, shell file
    ''' icons and per-process disk I/O counters. The activity monitors use them in a fixed order:
    ''' OpenProcess with QueryInformation Or VmRead, a zero handle meaning no access, then
    ''' GetProcessIoCounters, then CloseHandle on every nonzero handle.
    ''' </summary>
    Public Const GWL_STYLE As Integer = -16
    ''' <summary>
    ''' The WS_ constants are bits of the GWL_STYLE value, so they are combined with Or and cleared
    ''' with And Not.
    ''' </summary>
    Public Const WS_CAPTION As Integer = &HC00000
    Public Const WS_THICKFRAME As Integer = &H40000
    Public Const WS_SYSMENU As Integer = &H80000
    Public Const WS_MINIMIZEBOX As Integer = &H20000
    Public Const WS_MAXIMIZEBOX As Integer = &H10000
    Public Const SHGFI_ICON As Integer = &H100
    Public Const SHGFI_SMALLICON As Integer = &H1
    Public Const MAX_PATH As Integer = 260

    ''' <summary>
    ''' Flags lets the access rights be combined: QueryInformation Or VmRead gives &amp;H410.
    ''' </summary>
    <Flags>
    Public Enum ProcessAccessFlags As UInteger
        VmRead = &H10
        QueryInformation = &H400
    End Enum

    ''' <summary>
    ''' Sequential layout keeps the six counters in the native order that GetProcessIoCounters fills
    ''' by reference; the transfer counts are bytes, which the monitors turn into rates.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure IO_COUNTERS
        Public ReadOperationCount As ULong
        Public WriteOperationCount As ULong
        Public OtherOperationCount As ULong
        Public ReadTransferCount As ULong
        Public WriteTransferCount As ULong
        Public OtherTransferCount As ULong
    End Structure

    ''' <summary>
    ''' The fixed string lengths, MAX_PATH (260) and 80 characters, must match the native buffers,
    ''' or the marshalled size and field positions no longer agree.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
    Public Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)>
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)>
        Public szTypeName As String
    End Structure

    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, <MarshalAs(UnmanagedType.LPWStr)> ByVal pszSubAppName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pszSubIdList As String) As Integer
    Public Declare Auto Function GetWindowLong Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    Public Declare Auto Function SetWindowLong Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function SetParent Lib "user32.dll" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    Public Declare Function MoveWindow Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Boolean) As Boolean
    ''' <summary>
    ''' An icon handle returned through SHGFI_ICON is owned by the caller and must be released with
    ''' DestroyIcon.
    ''' </summary>
    Public Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean
    Public Declare Function OpenProcess Lib "kernel32.dll" (ByVal dwDesiredAccess As ProcessAccessFlags, ByVal bInheritHandle As Boolean, ByVal dwProcessId As Integer) As IntPtr
    Public Declare Function GetProcessIoCounters Lib "kernel32.dll" (ByVal hProcess As IntPtr, ByRef lpIoCounters As IO_COUNTERS) As Boolean
    Public Declare Function CloseHandle Lib "kernel32.dll" (ByVal hObject As IntPtr) As Boolean
    Public Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr

End Module
