Imports System.Management
Imports System.Runtime.InteropServices

''' <summary>
''' One physical storage device (dsd: disk storage descriptor) with its partitions, the logical
''' volumes on them and their drive letters. Devices, partitions, volumes and free space come from
''' WMI (Win32_DiskDrive, MSFT_PhysicalDisk, Win32_DiskPartition, Win32_LogicalDisk, Win32_Volume);
''' what only the device itself tells (temperature, adapter, form factor, unique id) from
''' IOCTL_STORAGE_QUERY_PROPERTY, and stays empty where the device answers nothing.
''' A drive's letter is the first character of its name without spaces and colons: "C:" gives 'C',
''' and a drive named by its mount point ("/") gives '/'.
''' </summary>
Public Class Disk

    ''' <summary>
    ''' Numbered in the order of the form factor filter buttons (SFF_0 to SFF_10).
    ''' </summary>
    Public Enum STORAGE_DEVICE_FORM_FACTOR
        FF_Unknown = 0
        FF_5_25inch = 1
        FF_3_5inch = 2
        FF_2_5inch = 3
        FF_1_8inch = 4
        FF_Embedded = 5
        FF_Msata = 6
        FF_M_2 = 7
        FF_PCIe = 8
        FF_Ram_direct_plugin_DIMM = 9
        FF_SFX = 10
    End Enum

    ''' <summary>
    ''' Windows' MediumProductType numbering (0 to 7); 8 stands for any other kind and 240 for a
    ''' vendor's own, as the medium type filter buttons have them.
    ''' </summary>
    Public Enum STORAGE_MEDIUM_PRODUCT_TYPE
        NotIndicated = 0
        CFast = 1
        CompactFlash = 2
        MemoryStick = 3
        MultiMediaCard = 4
        SecureDigitalCard = 5
        XQD = 6
        UniversalFlashStorage = 7
        Other = 8
        VendorSpecific = 240
    End Enum

    ''' <summary>
    ''' MSFT_PhysicalDisk's OperationalStatus values.
    ''' </summary>
    Public Enum SMART_OperationalStatus
        Unknown = 0
        Other = 1
        OK = 2
        Degraded = 3
        Stressed = 4
        PredictiveFailure = 5
        [Error] = 6
        NonRecoverableError = 7
        Starting = 8
        Stopping = 9
        Stopped = 10
        InService = 11
        NoContact = 12
        LostCommunication = 13
        Aborted = 14
        Dormant = 15
        SupportingEntityInError = 16
        Completed = 17
        PowerMode = 18
    End Enum

    Public Structure PARTITION_INFORMATION_EX
        Public Enum PARTITION_STYLE
            PARTITION_STYLE_MBR = 0
            PARTITION_STYLE_GPT = 1
            PARTITION_STYLE_RAW = 2
        End Enum
        Public PartitionStyle As Integer
        Public StartingOffset As Long
        Public PartitionLength As Long
        Public HiddenSectors As UInteger
        Public PartitionNumber As UInteger
        Public RewritePartition As Boolean
        Public IsServicePartition As Boolean
        ''' <summary>
        ''' Holds the partition-style union as 128 raw bytes inline, so the structure marshals with
        ''' a fixed size.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128)>
        Public PartitionInfoUnion() As Byte
    End Structure

    Public Class dsd_LogicalVolumen
        Public Property VolumeGUID As String
        Public Property LogicalVolumePartitions As New List(Of PARTITION_INFORMATION_EX)
        Public Property LogicalVolume_TotalVolumenSize As Long
        Public Property LogicalVolume_UsedVolumenSize As Long
        Public Property LogicalVolume_FreeVolumenSize As Long
    End Class

    Public Class dsd_DriveLetterInfo
        Public Property TotalBytes As Long
        Public Property UsedBytes As Long
        Public Property FreeBytes As Long
    End Class

    Public Structure STORAGE_DEVICE_DESCRIPTOR
        Public RemovableMedia As Boolean
    End Structure

    Public Structure STORAGE_DEVICE_UNIQUE_IDENTIFIER
        Public Version As UInteger
        Public Size As UInteger
        Public StorageDeviceIdOffset As UInteger
        Public StorageDeviceOffset As UInteger
        Public DriveLayoutSignatureOffset As UInteger
    End Structure

    Public Structure DeviceUniqueId
        Public Header As STORAGE_DEVICE_UNIQUE_IDENTIFIER
    End Structure

    Public Structure STORAGE_TEMPERATURE_INFO
        Public OverThreshold As Short
        Public UnderThreshold As Short
    End Structure

    Public Structure STORAGE_PHYSICAL_ADAPTER_DATA
        Public AdapterId As UInteger
        Public SpecVersion As UInteger
        Public Vendor As Byte()
        Public Model As Byte()
    End Structure

    Public Structure SmartStatus
        Public SupportsSmart As Boolean
        Public IsEnabled As Boolean
    End Structure

    Public Property dsd_PhysicalDriveIndex As Integer
    Public Property dsd_Vendor As String = ""
    Public Property dsd_Product As String = ""
    Public Property dsd_Revision As String = ""
    Public Property dsd_SerialNumber As String = ""
    Public Property dsd_RemovableMedia As Boolean
    Public Property dsd_CommandQueueing As Boolean
    Public Property dsd_DeviceTypeStr As String = ""
    Public Property dsd_Interface As String = ""
    Public Property dsd_BusType As StorageBus.STORAGE_BUS_TYPE
    Public Property dsd_BusTypeStr As String = ""
    Public Property dsd_MEDIUM_PRODUCT_TYPE As STORAGE_MEDIUM_PRODUCT_TYPE
    Public Property dsd_STORAGE_DEVICE_FORM_FACTOR As STORAGE_DEVICE_FORM_FACTOR
    Public Property dsd_STORAGE_DEVICE_DESCRIPTOR As STORAGE_DEVICE_DESCRIPTOR
    Public Property dsd_UniqueId As DeviceUniqueId
    Public Property dsd_STORAGE_TEMPERATURE_INFO As STORAGE_TEMPERATURE_INFO
    Public Property dsd_STORAGE_PHYSICAL_ADAPTER_DATA As STORAGE_PHYSICAL_ADAPTER_DATA
    Public Property dsd_SmartStatusResult As SmartStatus
    Public Property dsd_SmartStatusResult_OperationalStatus As SMART_OperationalStatus

    Public Property dsd_PhysicallyDiskSize As Long
    Public Property dsd_PhysicallyUsedSpace As Long
    Public Property dsd_PhysicallyFreeSpace As Long
    Public Property LogicalVolumensSize As Long
    Public Property LogicalVolumensUsedSpace As Long
    Public Property LogicalVolumensFreeSpace As Long

    ''' <summary>
    ''' Every partition of the device's layout.
    ''' </summary>
    Public Property dsd_LogicalVolumePartitionsDetails As New List(Of PARTITION_INFORMATION_EX)
    ''' <summary>
    ''' The partitions that hold a logical volume.
    ''' </summary>
    Public Property dsd_LogicalVolumePartitions As New List(Of PARTITION_INFORMATION_EX)
    Public Property dsd_LogicalVolumes As New List(Of dsd_LogicalVolumen)
    Public Property dsd_DriveLettersByPhysicalDevice As New List(Of Char)

    Public ReadOnly Property dsd_PhysicallyUsedSpaces As Long
        Get
            Return dsd_PhysicallyUsedSpace
        End Get
    End Property
    Public ReadOnly Property PhysicalDriveUsedSizeInBytes As Long
        Get
            Return dsd_PhysicallyUsedSpace
        End Get
    End Property
    Public ReadOnly Property PhysicalDriveFreeSizeInBytes As Long
        Get
            Return dsd_PhysicallyFreeSpace
        End Get
    End Property

    ''' <summary>
    ''' Reads physical drive PhysicalDriveIndex (\\.\PhysicalDriveN, Win32_DiskDrive.Index). An index
    ''' that no drive has gives a device of size 0 with no volume.
    ''' </summary>
    Public Sub New(PhysicalDriveIndex As Integer)
        dsd_PhysicalDriveIndex = PhysicalDriveIndex
        Dim PnpId As String = ""
        For Each Drive As ManagementObject In Query("SELECT * FROM Win32_DiskDrive WHERE Index=" & PhysicalDriveIndex)
            dsd_Vendor = Text(Drive("Manufacturer"))
            dsd_Product = Text(Drive("Model"))
            dsd_Revision = Text(Drive("FirmwareRevision"))
            dsd_SerialNumber = Text(Drive("SerialNumber"))
            dsd_Interface = Text(Drive("InterfaceType"))
            dsd_DeviceTypeStr = Text(Drive("MediaType"))
            dsd_PhysicallyDiskSize = CLng(Drive("Size"))
            PnpId = Text(Drive("PNPDeviceID"))
            ' Capability 7 is "Supports Removable Media".
            If Drive("Capabilities") IsNot Nothing Then
                For Each Capability In CType(Drive("Capabilities"), IEnumerable)
                    If CInt(Capability) = 7 Then dsd_RemovableMedia = True
                Next
            End If
        Next
        For Each Physical As ManagementObject In Query("SELECT * FROM MSFT_PhysicalDisk WHERE DeviceId='" & PhysicalDriveIndex & "'", "ROOT\Microsoft\Windows\Storage")
            dsd_BusType = CType(CByte(Physical("BusType")), StorageBus.STORAGE_BUS_TYPE)
            If Text(Physical("Manufacturer")) <> "" Then dsd_Vendor = Text(Physical("Manufacturer"))
            ' Win32_DiskDrive rounds the size down to whole cylinders; this is the exact length.
            If CLng(Physical("Size")) > 0 Then dsd_PhysicallyDiskSize = CLng(Physical("Size"))
            Dim Status As Object = Physical("OperationalStatus")
            If TypeOf Status Is Array Then Status = If(CType(Status, Array).Length > 0, CType(Status, Array).GetValue(0), 0)
            dsd_SmartStatusResult_OperationalStatus = CType(CInt(Status), SMART_OperationalStatus)
        Next
        dsd_BusTypeStr = If([Enum].GetName(GetType(StorageBus.STORAGE_BUS_TYPE), dsd_BusType), CStr(dsd_BusType)).Replace("BusType", "")
        dsd_STORAGE_DEVICE_DESCRIPTOR = New STORAGE_DEVICE_DESCRIPTOR With {.RemovableMedia = dsd_RemovableMedia}
        ' A drive that keeps SMART data answers MSStorageDriver_FailurePredictStatus, Active when it is on.
        For Each Smart As ManagementObject In Query("SELECT * FROM MSStorageDriver_FailurePredictStatus", "ROOT\WMI")
            If PnpId <> "" AndAlso Text(Smart("InstanceName")).StartsWith(PnpId, StringComparison.OrdinalIgnoreCase) Then
                dsd_SmartStatusResult = New SmartStatus With {.SupportsSmart = True, .IsEnabled = CBool(Smart("Active"))}
            End If
        Next
        ReadDeviceProperties()

        For Each Partition As ManagementObject In PartitionsOf(PhysicalDriveIndex)
            Dim Part As PARTITION_INFORMATION_EX = ToPartitionInformation(Partition)
            dsd_LogicalVolumePartitionsDetails.Add(Part)
            For Each LogicalDisk As ManagementObject In LogicalDisksOf(Partition)
                Dim Name As String = Text(LogicalDisk("DeviceID"))
                Dim Guid As String = VolumeGuidOf(Name)
                Dim Volume As dsd_LogicalVolumen = dsd_LogicalVolumes.Find(Function(v) v.VolumeGUID = Guid)
                If Volume Is Nothing Then
                    Volume = New dsd_LogicalVolumen With {.VolumeGUID = Guid, .LogicalVolume_TotalVolumenSize = CLng(LogicalDisk("Size")), .LogicalVolume_FreeVolumenSize = CLng(LogicalDisk("FreeSpace"))}
                    Volume.LogicalVolume_UsedVolumenSize = Volume.LogicalVolume_TotalVolumenSize - Volume.LogicalVolume_FreeVolumenSize
                    dsd_LogicalVolumes.Add(Volume)
                    LogicalVolumensSize += Volume.LogicalVolume_TotalVolumenSize
                    LogicalVolumensUsedSpace += Volume.LogicalVolume_UsedVolumenSize
                    LogicalVolumensFreeSpace += Volume.LogicalVolume_FreeVolumenSize
                End If
                If Not Volume.LogicalVolumePartitions.Contains(Part) Then
                    Volume.LogicalVolumePartitions.Add(Part)
                    dsd_LogicalVolumePartitions.Add(Part)
                End If
                If Not dsd_DriveLettersByPhysicalDevice.Contains(LetterOf(Name)) Then dsd_DriveLettersByPhysicalDevice.Add(LetterOf(Name))
            Next
        Next
        dsd_PhysicallyUsedSpace = LogicalVolumensUsedSpace
        dsd_PhysicallyFreeSpace = dsd_PhysicallyDiskSize - dsd_PhysicallyUsedSpace
    End Sub

    ''' <summary>
    ''' What IOCTL_STORAGE_QUERY_PROPERTY tells of the device: the command queueing flag of its
    ''' STORAGE_DEVICE_DESCRIPTOR (property 0), its unique id header (3), medium product type (15),
    ''' temperature thresholds (52), and its adapter and form factor from the physical topology (54).
    ''' </summary>
    Private Sub ReadDeviceProperties()
        Dim Descriptor As Byte() = DeviceIo.StorageProperty(dsd_PhysicalDriveIndex, 0, 1024)
        If Descriptor IsNot Nothing AndAlso Descriptor.Length > 11 Then dsd_CommandQueueing = Descriptor(11) <> 0
        Dim UniqueId As Byte() = DeviceIo.StorageProperty(dsd_PhysicalDriveIndex, 3, 1024)
        If UniqueId IsNot Nothing AndAlso UniqueId.Length >= 20 Then
            dsd_UniqueId = New DeviceUniqueId With {.Header = New STORAGE_DEVICE_UNIQUE_IDENTIFIER With {
                .Version = BitConverter.ToUInt32(UniqueId, 0), .Size = BitConverter.ToUInt32(UniqueId, 4),
                .StorageDeviceIdOffset = BitConverter.ToUInt32(UniqueId, 8), .StorageDeviceOffset = BitConverter.ToUInt32(UniqueId, 12),
                .DriveLayoutSignatureOffset = BitConverter.ToUInt32(UniqueId, 16)}}
        End If
        Dim Medium As Byte() = DeviceIo.StorageProperty(dsd_PhysicalDriveIndex, 15, 12)
        If Medium IsNot Nothing AndAlso Medium.Length >= 12 Then
            Dim MediumType As UInteger = BitConverter.ToUInt32(Medium, 8)
            dsd_MEDIUM_PRODUCT_TYPE = If(MediumType < 8, CType(MediumType, STORAGE_MEDIUM_PRODUCT_TYPE), If(MediumType < 128, STORAGE_MEDIUM_PRODUCT_TYPE.Other, STORAGE_MEDIUM_PRODUCT_TYPE.VendorSpecific))
        End If
        ' STORAGE_TEMPERATURE_DATA_DESCRIPTOR: InfoCount at 12, the first STORAGE_TEMPERATURE_INFO at 24.
        Dim Temperature As Byte() = DeviceIo.StorageProperty(dsd_PhysicalDriveIndex, 52, 1024)
        If Temperature IsNot Nothing AndAlso Temperature.Length >= 40 AndAlso BitConverter.ToUInt16(Temperature, 12) > 0 Then
            dsd_STORAGE_TEMPERATURE_INFO = New STORAGE_TEMPERATURE_INFO With {.OverThreshold = BitConverter.ToInt16(Temperature, 28), .UnderThreshold = BitConverter.ToInt16(Temperature, 30)}
        End If
        ' STORAGE_PHYSICAL_TOPOLOGY_DESCRIPTOR: NodeCount at 8, the first node at 16, whose adapter and
        ' device data offsets count from the start of the descriptor.
        Dim Topology As Byte() = DeviceIo.StorageProperty(dsd_PhysicalDriveIndex, 54, 4096)
        If Topology IsNot Nothing AndAlso Topology.Length >= 56 AndAlso BitConverter.ToUInt32(Topology, 8) > 0 Then
            Dim Adapter As Integer = CInt(BitConverter.ToUInt32(Topology, 28))
            If BitConverter.ToUInt32(Topology, 20) > 0 AndAlso Adapter + 64 <= Topology.Length Then
                Dim AdapterData As New STORAGE_PHYSICAL_ADAPTER_DATA With {.AdapterId = BitConverter.ToUInt32(Topology, Adapter), .SpecVersion = BitConverter.ToUInt32(Topology, Adapter + 12), .Vendor = New Byte(7) {}, .Model = New Byte(39) {}}
                Array.Copy(Topology, Adapter + 16, AdapterData.Vendor, 0, 8)
                Array.Copy(Topology, Adapter + 24, AdapterData.Model, 0, 40)
                dsd_STORAGE_PHYSICAL_ADAPTER_DATA = AdapterData
            End If
            Dim Device As Integer = CInt(BitConverter.ToUInt32(Topology, 40))
            If BitConverter.ToUInt32(Topology, 32) > 0 AndAlso Device + 24 <= Topology.Length Then
                ' Windows numbers form factors Unknown, 3.5", 2.5", 1.8", smaller, embedded, memory
                ' card, mSATA, M.2, PCIe board, DIMM.
                Dim FromWindows() As STORAGE_DEVICE_FORM_FACTOR = {STORAGE_DEVICE_FORM_FACTOR.FF_Unknown, STORAGE_DEVICE_FORM_FACTOR.FF_3_5inch, STORAGE_DEVICE_FORM_FACTOR.FF_2_5inch,
                    STORAGE_DEVICE_FORM_FACTOR.FF_1_8inch, STORAGE_DEVICE_FORM_FACTOR.FF_1_8inch, STORAGE_DEVICE_FORM_FACTOR.FF_Embedded, STORAGE_DEVICE_FORM_FACTOR.FF_Embedded,
                    STORAGE_DEVICE_FORM_FACTOR.FF_Msata, STORAGE_DEVICE_FORM_FACTOR.FF_M_2, STORAGE_DEVICE_FORM_FACTOR.FF_PCIe, STORAGE_DEVICE_FORM_FACTOR.FF_Ram_direct_plugin_DIMM}
                Dim FormFactor As Integer = BitConverter.ToInt32(Topology, Device + 20)
                If FormFactor >= 0 AndAlso FormFactor < FromWindows.Length Then dsd_STORAGE_DEVICE_FORM_FACTOR = FromWindows(FormFactor)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The letters of partition Part of physical drive PhysicalDriveIndex that belong to volume
    ''' VolumeGuid. Never Nothing: a partition without a letter gives an empty list.
    ''' </summary>
    Public Shared Function GetDriveLettersForPartitionOfVolume(Part As PARTITION_INFORMATION_EX, PhysicalDriveIndex As Integer, VolumeGuid As String) As List(Of Char)
        Dim Letters As New List(Of Char)
        For Each Partition As ManagementObject In PartitionsOf(PhysicalDriveIndex)
            If CLng(Partition("StartingOffset")) <> Part.StartingOffset Then Continue For
            For Each LogicalDisk As ManagementObject In LogicalDisksOf(Partition)
                Dim Name As String = Text(LogicalDisk("DeviceID"))
                If VolumeGuidOf(Name) = VolumeGuid AndAlso Not Letters.Contains(LetterOf(Name)) Then Letters.Add(LetterOf(Name))
            Next
        Next
        Return Letters
    End Function

    ''' <summary>
    ''' Size, used and free bytes of each drive letter given (one-character strings). A letter that
    ''' no drive holds is left out.
    ''' </summary>
    Public Shared Function GetSpaceForDriveLetters(Letters As List(Of String)) As List(Of dsd_DriveLetterInfo)
        Dim Spaces As New List(Of dsd_DriveLetterInfo)
        For Each Letter As String In Letters
            If Letter = "" Then Continue For
            Dim LogicalDisk As ManagementObject = LogicalDiskByLetter(Letter(0))
            If LogicalDisk Is Nothing Then Continue For
            Dim Space As New dsd_DriveLetterInfo With {.TotalBytes = CLng(LogicalDisk("Size")), .FreeBytes = CLng(LogicalDisk("FreeSpace"))}
            Space.UsedBytes = Space.TotalBytes - Space.FreeBytes
            Spaces.Add(Space)
        Next
        Return Spaces
    End Function

    ''' <summary>
    ''' The cluster (allocation unit) size of the volume on Letter, or 0 when no volume has it.
    ''' </summary>
    Public Shared Function GetClusterSize(Letter As Char) As Long
        Dim LogicalDisk As ManagementObject = LogicalDiskByLetter(Letter)
        If LogicalDisk Is Nothing Then Return 0
        Dim Volume As ManagementObject = VolumeOf(Text(LogicalDisk("DeviceID")))
        If Volume Is Nothing Then Return 0
        Return CLng(Volume("BlockSize"))
    End Function

    ''' <summary>
    ''' The ASCII text of a fixed-size byte field, without the NULs and blanks that pad it.
    ''' </summary>
    Public Shared Function GetStrFromByteArray(Bytes As Byte()) As String
        If Bytes Is Nothing Then Return ""
        Return System.Text.Encoding.ASCII.GetString(Bytes).Trim(ChrW(0), " "c)
    End Function

    ''' <summary>
    ''' Runs a WQL query in Scope. A class or namespace that this Windows lacks gives no rows.
    ''' </summary>
    Friend Shared Function Query(Wql As String, Optional Scope As String = "ROOT\CIMV2") As List(Of ManagementObject)
        Dim Rows As New List(Of ManagementObject)
        Try
            Using Searcher As New ManagementObjectSearcher(Scope, Wql)
                For Each Row As ManagementObject In Searcher.Get()
                    Rows.Add(Row)
                Next
            End Using
        Catch ex As Exception
        End Try
        Return Rows
    End Function

    ''' <summary>
    ''' The letter the program gives a drive name: "C:" gives 'C', a mount point "/" gives '/'.
    ''' </summary>
    Friend Shared Function LetterOf(DriveName As String) As Char
        Dim Trimmed As String = If(DriveName, "").Replace(" ", "").Replace(":", "")
        If Trimmed = "" Then Return Nothing
        Return Char.ToUpper(Trimmed(0))
    End Function

    ''' <summary>
    ''' The Win32_LogicalDisk whose letter is Letter, or Nothing.
    ''' </summary>
    Friend Shared Function LogicalDiskByLetter(Letter As Char) As ManagementObject
        For Each LogicalDisk As ManagementObject In Query("SELECT * FROM Win32_LogicalDisk")
            If LetterOf(Text(LogicalDisk("DeviceID"))) = Char.ToUpper(Letter) Then Return LogicalDisk
        Next
        Return Nothing
    End Function

    Private Shared Function PartitionsOf(PhysicalDriveIndex As Integer) As IEnumerable(Of ManagementObject)
        Return Query("SELECT * FROM Win32_DiskPartition WHERE DiskIndex=" & PhysicalDriveIndex).OrderBy(Function(p) CLng(p("StartingOffset")))
    End Function

    Private Shared Function LogicalDisksOf(Partition As ManagementObject) As List(Of ManagementObject)
        Return Query(String.Format("ASSOCIATORS OF {{Win32_DiskPartition.DeviceID='{0}'}} WHERE ResultClass=Win32_LogicalDisk", Partition("DeviceID")))
    End Function

    ''' <summary>
    ''' The Win32_Volume mounted as logical disk Name ("C:" as DriveLetter, or a mount point as Name).
    ''' </summary>
    Private Shared Function VolumeOf(Name As String) As ManagementObject
        For Each Volume As ManagementObject In Query("SELECT * FROM Win32_Volume")
            If Text(Volume("DriveLetter")) = Name OrElse Text(Volume("Name")) = Name OrElse Text(Volume("Name")) = Name & "\" Then Return Volume
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The volume GUID path (\\?\Volume{...}\) of logical disk Name, or Name itself when no
    ''' Win32_Volume stands for it.
    ''' </summary>
    Private Shared Function VolumeGuidOf(Name As String) As String
        Dim Volume As ManagementObject = VolumeOf(Name)
        Return If(Volume Is Nothing, Name, Text(Volume("DeviceID")))
    End Function

    Private Shared Function ToPartitionInformation(Partition As ManagementObject) As PARTITION_INFORMATION_EX
        Return New PARTITION_INFORMATION_EX With {
            .PartitionStyle = If(Text(Partition("Type")).StartsWith("GPT"), PARTITION_INFORMATION_EX.PARTITION_STYLE.PARTITION_STYLE_GPT, PARTITION_INFORMATION_EX.PARTITION_STYLE.PARTITION_STYLE_MBR),
            .StartingOffset = CLng(Partition("StartingOffset")),
            .PartitionLength = CLng(Partition("Size")),
            .PartitionNumber = CUInt(Partition("Index")) + 1UI,
            .PartitionInfoUnion = New Byte(127) {}}
    End Function

    Private Shared Function Text(Value As Object) As String
        Return If(Value Is Nothing, "", Value.ToString.Trim)
    End Function
End Class
