Imports System.Globalization
Imports System.Management

''' <summary>
''' Culture settings shared by the program, and the machine's own serial number.
''' </summary>
Public Class CultureConfig

    ''' <summary>
    ''' The user's culture with English number formats, so every decimal is written and read with a
    ''' "." whatever the machine's language; dates and names stay the user's.
    ''' </summary>
    Public Shared ReadOnly Property EnglishOnlyCultureAsForDecimals As CultureInfo
        Get
            Dim culture As CultureInfo = CType(CultureInfo.CurrentCulture.Clone(), CultureInfo)
            culture.NumberFormat = CType(CultureInfo.GetCultureInfo("en-US").NumberFormat.Clone(), NumberFormatInfo)
            Return culture
        End Get
    End Property

    ''' <summary>
    ''' The serial number that the firmware gives the machine (Win32_BIOS), or "" when it gives none.
    ''' </summary>
    Public Shared ReadOnly Property ComputerSerial As String
        Get
            For Each bios As ManagementObject In Disk.Query("SELECT SerialNumber FROM Win32_BIOS")
                Return If(CStr(bios("SerialNumber")), "").Trim
            Next
            Return ""
        End Get
    End Property
End Class
