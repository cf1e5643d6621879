''' <summary>
''' The texts that the form's own code shows, in one place.
''' </summary>
Module Languages

    Public Const Txt_PleaseWait As String = "Please wait ..."
    Public Const Txt_SelectAll As String = "   Select All"
    Public Const Txt_UnselectAll As String = "   Unselect All"
    Public Const Txt_Guest As String = "guest"
    Public Const Txt_ServiceUnreachable As String = "The bench service can't be reached at {0}, so no licence was given."
    Public Const Txt_LicenceRefused As String = "The bench service gave no licence to {0} (database: {1}, program: {2})."

End Module
