''' <summary>
''' Values shared by the whole program.
''' </summary>
Module Variables

    ''' <summary>The key under HKEY_CURRENT_USER where the program keeps what it must remember between runs.</summary>
    Public Const RegistryKeyPath As String = "Software\DSTBench"

    ''' <summary>The account used when no email is typed.</summary>
    Public Const GuestEmail As String = "guest@benchservice.example"
    Public Const GuestPassword As String = "GUEST_PASSWORD"

End Module
