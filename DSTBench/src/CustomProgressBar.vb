' Declares the Win32 SendMessage import and a helper that sends message &H410 to a ProgressBar's
' window handle, with a PrgBrColor value (1, 2 or 3) as wParam and 0 as lParam.
Imports System.Runtime.InteropServices

Public Class CustomProgressBar
    ' PROGRESS BAR COLORS 
    Public Enum PrgBrColor
        ClrGreen = &H1
        ClrRed = &H2
        ClrYellow = &H3
    End Enum
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    Private Shared Sub ChangePrbClr(ByVal Prgnm As ProgressBar, ByVal Prgclr As PrgBrColor)
        SendMessage(Prgnm.Handle, &H410, Prgclr, 0)
    End Sub
    Private Sub CustomProgressBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
