''' <summary>The disk's unique-id header, as one benchmark's results carry it.</summary>
Public Class DiskUniqueId
    Public Property dba_dbd_env_osm_com_dui_ID As Long
    Public Property dba_dbd_env_osm_com_dui_Version As Long
    Public Property dba_dbd_env_osm_com_dui_Size As Long
    Public Property dba_dbd_env_osm_com_dui_StorageDeviceIdOffset As Long
    Public Property dba_dbd_env_osm_com_dui_StorageDeviceOffset As Long
    Public Property dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset As Long

    Public Sub New(dba_dbd_ID As Long, dba_dbd_env_ID As Long, dba_enu_osm_ID As Long, dba_enu_osm_com_ID As Long,
                   Version As Long, Size As Long, StorageDeviceIdOffset As Long, StorageDeviceOffset As Long, DriveLayoutSignatureOffset As Long,
                   dui_ID As Long, dsd As Disk)
        dba_dbd_env_osm_com_dui_ID = dui_ID
        dba_dbd_env_osm_com_dui_Version = Version
        dba_dbd_env_osm_com_dui_Size = Size
        dba_dbd_env_osm_com_dui_StorageDeviceIdOffset = StorageDeviceIdOffset
        dba_dbd_env_osm_com_dui_StorageDeviceOffset = StorageDeviceOffset
        dba_dbd_env_osm_com_dui_DriveLayoutSignatureOffset = DriveLayoutSignatureOffset
    End Sub
End Class

''' <summary>The state of the benchmarked disk and volume when the benchmark ran (its values travel in each ResultDetail).</summary>
Public Class DiskSnapshot
    Public Sub New(dba_dbd_ID As Long, dba_dbd_env_ID As Long, dba_enu_osm_ID As Long, dba_enu_osm_com_ID As Long, dui_ID As Long,
                   bes_ID As Long, CreatedUtc As Date, PhysicallyUsedSpace As Long, PhysicallyFreeSpace As Long, UnallocatedSpace As Long,
                   DiskHasSystemLetter As Boolean, PartitionFormatID As Byte, IsNTFS As Boolean, IsRAW As Boolean, PhysicalDriveIndex As Integer,
                   UsnJournalActive As Boolean, CpuMhz As Integer, p18 As Boolean, UsedBytes As Long, FreeBytes As Long, IsSystemVolume As Boolean, Letter As Char)
    End Sub
End Class

''' <summary>A benchmark profile, in the order of the form's profile list.</summary>
Public Class Profile
    Public Enum pro_e_Profiles
        General = 0
        Pure = 1
        Video = 2
        Files = 3
        Gaming = 4
        Developer = 5
        Database = 6
        Server = 7
        RAID = 8
        Maximum_Theoretical_Speed = 9
        Custom = 10
    End Enum

    Public Sub New(p As pro_e_Profiles)
    End Sub
End Class

''' <summary>The preset chosen in a profile; its ID joins the profile and preset indexes ("0" and "3" give 3).</summary>
Public Class ProfileSelection
    ''' <summary>Preset names by ID: the General profile's presets, as the form's preset list shows them at design time.</summary>
    Public Enum prs_all_names
        Standard = 0
        Office = 1
        Gaming = 2
        Files = 3
        Design = 4
        Developer = 5
        Video = 6
        Database = 7
        Server = 8
        DST_G_Type1_Direct_Small = 9
    End Enum

    Public Property dba_enu_Name As String
    Public Property dba_enu_ID As Integer
    Public Property dba_enu_prs_ID As Long

    Public Sub New(pro As Profile, prsID As String, Name As String, CreatedUtc As Date, p5 As Integer, p6 As Integer)
        dba_enu_prs_ID = CLng(prsID)
    End Sub
End Class

''' <summary>One benchmark run: the unit, the disk, its snapshot and the preset.</summary>
Public Class BenchProfile
    Public Property dba_dbd_env_osm_com_dui_bes_prs As ProfileSelection

    Public Sub New(dba_dbd_ID As Long, dba_dbd_env_ID As Long, dba_enu_osm_ID As Long, dba_enu_osm_com_ID As Long,
                   dui As DiskUniqueId, bes As DiskSnapshot, prs As ProfileSelection)
        dba_dbd_env_osm_com_dui_bes_prs = prs
    End Sub
End Class

''' <summary>The summary of one command of a run (latency, IOPS and bandwidth average, max and min).</summary>
Public Class ResultSummary
    Public Property dba_dbd_env_osm_com_dui_bes_prs_cre_ID As String

    Public Sub New(dui As DiskUniqueId, bes As DiskSnapshot, prs As BenchProfile, cre_ID As String,
                   LatAvg As Double, LatMax As Double, LatMin As Double, IopsAvg As Double, IopsMax As Double, IopsMin As Double,
                   BwAvg As Double, BwMax As Double, BwMin As Double)
        dba_dbd_env_osm_com_dui_bes_prs_cre_ID = cre_ID
    End Sub
End Class

Public Class ResultSummaryList
    Inherits List(Of ResultSummary)
End Class

''' <summary>One sample of one command, with everything the service needs to rank it.</summary>
Public Class ResultDetail
    ''' <summary>The constructor's values in parameter order; they are uploaded under the parameter names.</summary>
    Friend ReadOnly Values As Object()

    Public Sub New(dba_dbd_ID As Long, dba_dbd_env_ID As Long, dba_enu_osm_ID As Long, dba_enu_osm_com_ID As Long,
                   dui_Version As Long, dui_Size As Long, dui_StorageDeviceIdOffset As Long, dui_StorageDeviceOffset As Long, dui_DriveLayoutSignatureOffset As Long,
                   dsd_Interface As String, BusType As String, FormFactor As String, MediumProductType As String, Vendor As String, Brand As String,
                   Product As String, PhysicallyDiskSize As Long, PhysicalDriveUsedSize As Long, PhysicalDriveFreeSize As Long, UnallocatedSpace As Long,
                   DiskHasSystemLetter As Boolean, PartitionFormatID As Byte, IsNTFS As Boolean, IsRAW As Boolean, PhysicalDriveIndex As Integer,
                   UsnJournalActive As Boolean, CpuMhz As Integer, p28 As Boolean, UsedBytes As Long, FreeBytes As Long, IsSystemVolume As Boolean, Letter As Char,
                   prs_ID As Long, cre_ID As String, LatAvg As Double, LatMax As Double, LatMin As Double, IopsAvg As Double, IopsMax As Double, IopsMin As Double,
                   BwAvg As Double, BwMax As Double, BwMin As Double, p44 As Boolean, p45 As Integer, SampleCount As Integer,
                   Bw As Double, Iops As Double, Lat As Double, Bw_ms As Double, Iops_ms As Double, Lat_ms As Double)
        Values = {dba_dbd_ID, dba_dbd_env_ID, dba_enu_osm_ID, dba_enu_osm_com_ID,
                  dui_Version, dui_Size, dui_StorageDeviceIdOffset, dui_StorageDeviceOffset, dui_DriveLayoutSignatureOffset,
                  dsd_Interface, BusType, FormFactor, MediumProductType, Vendor, Brand,
                  Product, PhysicallyDiskSize, PhysicalDriveUsedSize, PhysicalDriveFreeSize, UnallocatedSpace,
                  DiskHasSystemLetter, PartitionFormatID, IsNTFS, IsRAW, PhysicalDriveIndex,
                  UsnJournalActive, CpuMhz, p28, UsedBytes, FreeBytes, IsSystemVolume, Letter,
                  prs_ID, cre_ID, LatAvg, LatMax, LatMin, IopsAvg, IopsMax, IopsMin,
                  BwAvg, BwMax, BwMin, p44, p45, SampleCount,
                  Bw, Iops, Lat, Bw_ms, Iops_ms, Lat_ms}
    End Sub
End Class

''' <summary>The samples of a run; Upload sends them to the bench service and returns its reply, the URL of the ranking page (or the error's text).</summary>
Public Class ResultUploader
    Inherits List(Of ResultDetail)

    Public Function Upload() As String
        Try
            Return ServiceClient.Send("upload", String.Join("&", Me.Select(Function(d, i) ServiceClient.Encode(GetType(ResultDetail), d.Values, "_" & i)))).Trim
        Catch ex As Net.WebException
            Return ex.Message
        End Try
    End Function
End Class
