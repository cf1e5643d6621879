''' <summary>
''' NVMe facts about a physical drive.
''' </summary>
Public Class NvmeHelper

    ''' <summary>
    ''' The size in GB of the drive's pseudo-SLC write cache. No standard source (WMI, the
    ''' STORAGE_* properties, NVMe Identify) reports it, so every drive answers 0, which the form
    ''' shows as no pSLC.
    ''' </summary>
    Public Shared Function GetPSlc(Product As String, PhysicalIndex As String) As Int16
        Return 0
    End Function
End Class
