Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The bench service login: email and password are sent to the service, whose answer gives the
''' licence. A refusal, or a service that can't be reached, leaves NOLicensed.
''' </summary>
Public Class BenchDatabase

    Public Enum dbd_e_License
        NOLicensed = 0
        Free = 1
        Paid = 2
    End Enum

    ''' <summary>The licence serial the service gave at the last login ("" without one).</summary>
    Public Shared Property dbd_Serial As String = ""

    Public Property dbd_myLicense As dbd_e_License

    ''' <summary>The logged-in user, kept by the form as dba_dbd.</summary>
    Public Property dbd_User As BenchUser

    Public Sub New(email As String, password As String)
        Dim values = ServiceClient.Login("dbd", email, password)
        dbd_myLicense = ServiceClient.License(Of dbd_e_License)(values)
        If values.ContainsKey("serial") Then dbd_Serial = values("serial")
        dbd_User = New BenchUser With {.dba_dbd_Email = email, .dba_dbd_PrivateIP = PrivateIP()}
        If values.ContainsKey("id") Then dbd_User.dba_dbd_ID = CLng(values("id"))
        If values.ContainsKey("ip") Then dbd_User.dba_dbd_PublicIP = values("ip")
    End Sub

    Private Shared Function PrivateIP() As String
        Try
            Return Dns.GetHostAddresses(Dns.GetHostName()).First(Function(a) a.AddressFamily = AddressFamily.InterNetwork).ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class

''' <summary>A bench service user: the ID the service gives, the email, and the public (as the service sees it) and private IP.</summary>
Public Class BenchUser
    Public Property dba_dbd_ID As Long
    Public Property dba_dbd_Email As String = ""
    Public Property dba_dbd_PublicIP As String = ""
    Public Property dba_dbd_PrivateIP As String = ""
End Class
