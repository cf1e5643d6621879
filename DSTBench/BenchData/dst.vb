''' <summary>
''' The benchmark program's own licence at the bench service: logs in with email and password; a
''' refusal, or a service that can't be reached, leaves NOLicensed.
''' </summary>
Public Class dst

    Public Enum dst_e_License
        NOLicensed = 0
        Free = 1
        Paid = 2
    End Enum

    Public Property dst_myLicense As dst_e_License

    Public Sub New(email As String, password As String)
        dst_myLicense = ServiceClient.License(Of dst_e_License)(ServiceClient.Login("dst", email, password))
    End Sub
End Class
