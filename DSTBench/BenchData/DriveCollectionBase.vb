Imports System.Management

''' <summary>
''' The machine's physical storage devices, one Disk each, in the order of their physical drive
''' index, so that a disk's position is its index.
''' </summary>
Public Class DriveCollectionBase
    Inherits List(Of Disk)

    Public Enum StorageDeviceBy
        PhysicalDriveIndex
    End Enum

    ''' <summary>
    ''' Scans every physical drive that Win32_DiskDrive lists.
    ''' </summary>
    Public Sub New()
        Dim Indexes As New List(Of Integer)
        For Each Drive As ManagementObject In Disk.Query("SELECT Index FROM Win32_DiskDrive")
            Indexes.Add(CInt(Drive("Index")))
        Next
        Indexes.Sort()
        For Each Index As Integer In Indexes
            Add(New Disk(Index))
        Next
    End Sub
End Class
