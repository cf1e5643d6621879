' Maps a System.IO.DriveInfo drive letter to a DriveTypeFull category using WMI. Network and
' CD-ROM letters are settled from DriveInfo alone. Otherwise GetPhysicalDiskIndex walks WMI
' associations from the logical disk, through its partition, to a physical disk index. That index
' keys later queries of MSFT_PhysicalDisk in the Windows Storage namespace (bus type, media type,
' supported usages) and of Win32_DiskDrive (capabilities, tracks per cylinder). The answers pass
' through a fixed order of tests: iSCSI or virtual bus, then the SCM test, then USB versus other
' buses, then media type; no state is kept between calls.
Imports System.Management
Imports System.IO
Imports BenchData

Public Class DriveClassifier

    ''' <summary>
    ''' Holds the DriveInfo of one drive letter; the classifiers read only its DriveType and Name,
    ''' and DriveEnumerator.EnumerateDrives creates one for each drive whose IsReady is True.
    ''' </summary>
    Public Class DetailedDrive
        Public Property DriveInfo As DriveInfo
        Public Sub New(_DriveInfo As DriveInfo)
            DriveInfo = _DriveInfo
        End Sub
    End Class
    ''' <summary>
    ''' A List of DetailedDrive with no added members, returned by DriveEnumerator.EnumerateDrives.
    ''' </summary>
    Public Class DetailedDrives
        Inherits List(Of DetailedDrive)
    End Class
    ''' <summary>
    ''' No member has an explicit value, so values run from 0 in declaration order and SCM, the
    ''' first member, is the enum's default value.
    ''' </summary>
    Public Enum DriveTypeFull
        SCM
        HDD
        HDD_SAS
        FLASH_SSD_NVME
        FLASH_SSD_SATA
        FLASH_SSD_NVME_SAS
        FLASH_SSD_SATA_SAS
        FLASH_USB_SSD_NVME
        FLASH_USB_SSD_NVME_SAS
        FLASH_USB_SSD_mSATA
        FLASH_USB_PENDRIVE
        FLASH_USB_SDCARD_OR_COMPACTF
        ''' <summary>
        ''' Produced only by the DriveType.CDRom check, before any WMI query is made.
        ''' </summary>
        OPTICAL
        TAPE
        ''' <summary>
        ''' Produced both for drive letters whose DriveType is Network and for physical disks on the
        ''' iSCSI bus.
        ''' </summary>
        NETWORK
        VIRTUAL
        LEGACY_312_FLOPPY_
        LEGACY_515
        USB_LEGACY_ZIPP
        CRIPTO_SMARTCARD
        USB_HDD
        USB_HDD_SAS
        USB_MASKROM
        ''' <summary>
        ''' Produced when GetPhysicalDiskIndex yields -1, that is, when the letter could not be tied
        ''' to a physical disk.
        ''' </summary>
        OTHERS
    End Enum


    Function ClassifyDriveBasic(ByVal DD As DetailedDrive) As DriveTypeFull
    End Function


    ''' <summary>
    ''' Returns the zero-based Win32_DiskDrive Index of the disk holding the drive letter, or -1, by
    ''' making two ASSOCIATORS hops: logical disk to partition, then partition to disk drive. When
    ''' several partitions or drives are associated, only the first disk drive found is returned.
    ''' </summary>
    Function GetPhysicalDiskIndex(ByVal DriveLetter As String) As Integer
        ' Any exception, including a WMI failure or a Nothing argument reaching TrimEnd, becomes
        ' -1, so callers need only the -1 check.
        Try
            ' Process logical disks with letters to get Disk index
            Dim Drive As String = DriveLetter.TrimEnd("\")
            ' TrimEnd turns a name such as "D:\" into "D:", and the doubled braces come out as
            ' literal braces, giving ASSOCIATORS OF {Win32_LogicalDisk.DeviceID='D:'} WHERE
            ' ResultClass=Win32_DiskPartition.
            Dim objQuery As String = String.Format("ASSOCIATORS OF {{Win32_LogicalDisk.DeviceID='{0}'}} WHERE ResultClass=Win32_DiskPartition", Drive)
            Using objManagementObjectSearcher As ManagementObjectSearcher = New ManagementObjectSearcher(objQuery)

            For Each objManagementObject As ManagementObject In objManagementObjectSearcher.[Get]
                ' Get logical disk, like "c:" or "d:" in Win32_LogicalDisk
                ' Now get the PARTITION (i don't know what it is...) in class Win32_DiskPartition 
                ' based on Win32_LogicalDisk previous object:
                objQuery = String.Format("ASSOCIATORS OF {{Win32_DiskPartition.DeviceID='{0}'}} WHERE ResultClass=Win32_DiskDrive", objManagementObject("DeviceID"))
                Using objManagementObjectSearcher2 As ManagementObjectSearcher = New ManagementObjectSearcher(objQuery)

                For Each objManagementObject2 As ManagementObject In objManagementObjectSearcher2.[Get]
                    ' Return disk index (zero based) of the PARTITION object.
                    GetPhysicalDiskIndex = Convert.ToInt32(objManagementObject2("Index"))
                    ' Exit Function leaves from inside both Using blocks, which still dispose both
                    ' searchers.
                    Exit Function
                Next
                End Using
            Next
            End Using

        Catch
            ' Return -1, but at this point maybe it's no more necessary.
            GetPhysicalDiskIndex = -1
            Exit Function
        End Try
        ' Reached when the searches finish without finding any disk drive, for example for a
        ' letter with no associated partition.
        GetPhysicalDiskIndex = -1
    End Function


    ''' <summary>
    ''' Each branch assigns the result to the function name. Only the -1 index check and the mask
    ''' ROM case leave early. DD and DD.DriveInfo are read without a Nothing check.
    ''' </summary>
    Function ClassifyDrive(ByVal DD As DetailedDrive) As DriveTypeFull
        ' Holds TracksPerCylinder, which is queried only for USB disks whose Capabilities contain
        ' 7.
        Dim ct As Int32 = 0
        If DD.DriveInfo.DriveType = DriveType.Network Then
            ClassifyDrive = DriveTypeFull.NETWORK
        ElseIf DD.DriveInfo.DriveType = DriveType.CDRom Then
            ClassifyDrive = DriveTypeFull.OPTICAL
        Else
            Dim di As Integer = GetPhysicalDiskIndex(DD.DriveInfo.Name)
            If di = -1 Then Return DriveTypeFull.OTHERS
            ' These zero defaults survive when a query returns no row, so a missing
            ' MSFT_PhysicalDisk entry is handled as bus type 0 and media type 0.
            Dim BusType As Int32 = 0
            Dim DriveFF As Int32 = 0
            Dim MediaType As Int32 = 0
            Dim Capabilities As UInt16() = Nothing
            ' DeviceID is matched as a quoted string, unlike the numeric Index filter of the
            ' Win32_DiskDrive queries; if several rows came back, the last row's values would be
            ' kept.
            Using searcher As New ManagementObjectSearcher("ROOT\Microsoft\Windows\Storage", String.Format("SELECT BusType, MediaType FROM MSFT_PhysicalDisk WHERE DeviceID='{0}'", di))
                For Each queryObj As ManagementObject In searcher.Get()
                    BusType = Convert.ToInt32(queryObj("BusType"))
                    MediaType = Convert.ToInt32(queryObj("MediaType"))
                Next
            End Using
            Using searcher As New ManagementObjectSearcher(String.Format("SELECT Capabilities FROM Win32_DiskDrive WHERE Index={0}", di))
                For Each queryObj As ManagementObject In searcher.Get()
                    ' Capabilities stays Nothing when there is no row or the property is null,
                    ' which is why each scan of it is guarded by IsNot Nothing.
                    Capabilities = queryObj("Capabilities")
                Next
            End Using
            ' iSCSI and virtual are settled by bus type alone, before media type or usages are
            ' looked at.
            If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeiScsi Then
                ClassifyDrive = DriveTypeFull.NETWORK
            ElseIf BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeVirtual Then
                ClassifyDrive = DriveTypeFull.VIRTUAL
            Else
                ' iSCSI: 9, virtual: 14

                Dim u_NAND As Boolean = False
                ' u_NAND becomes True if any element of SupportedUsages equals 4, and a null
                ' SupportedUsages leaves it False; it is read only by the SCM test.
                Using searcher As New ManagementObjectSearcher("ROOT\Microsoft\Windows\Storage", String.Format("SELECT SupportedUsages FROM MSFT_PhysicalDisk WHERE DeviceID='{0}'", di))
                    For Each queryObj As ManagementObject In searcher.Get()
                        If queryObj("SupportedUsages") IsNot Nothing Then
                            For Each vu As UInt16 In CType(queryObj("SupportedUsages"), UInt16())
                                If vu = 4 Then u_NAND = True
                            Next
                        End If
                    Next
                End Using
                ' This is checked before the bus 7 (USB) branch. MediaType 5, or u_NAND on bus 17,
                ' gives SCM whatever the removable checks below would find.
                If (MediaType <> 5 AndAlso ((DriveFF = 8 OrElse DriveFF = 14) AndAlso BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeNvme)) OrElse (MediaType = 5 OrElse (u_NAND AndAlso BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeNvme)) Then
                    ClassifyDrive = DriveTypeFull.SCM
                Else
                    ' Bus 7 (USB) leads to the USB kinds. Every other bus falls through to the fixed
                    ' hard disk and SSD kinds below.
                    If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeUsb Then
                        ' hassm is True when Capabilities contains 7. It sends a USB disk either
                        ' to the kinds chosen by TracksPerCylinder or to the kinds chosen by media
                        ' type.
                        Dim hassm As Boolean = False
                        If Capabilities IsNot Nothing Then
                            For Each vz As UInt16 In Capabilities
                                If vz = 7 Then hassm = True
                            Next
                        End If
                        If hassm = True Then
                            Using searcher As New ManagementObjectSearcher(String.Format("SELECT TracksPerCylinder FROM Win32_DiskDrive WHERE Index={0}", di))
                                For Each queryObj As ManagementObject In searcher.Get()
                                    ct = Convert.ToInt32(queryObj("TracksPerCylinder"))
                                Next
                            End Using
                            ' A ct of 64 or 32 gives the SD card or CompactFlash kind, and 96
                            ' gives the Zip kind. Any other value, including 0 when no row came
                            ' back, gives the pen drive kind; for example, ct = 255 yields
                            ' FLASH_USB_PENDRIVE.
                            If ct = 64 OrElse ct = 32 Then
                                ClassifyDrive = DriveTypeFull.FLASH_USB_SDCARD_OR_COMPACTF
                            ElseIf ct = 96 Then
                                ClassifyDrive = DriveTypeFull.USB_LEGACY_ZIPP
                            Else
                                ClassifyDrive = DriveTypeFull.FLASH_USB_PENDRIVE
                            End If
                        Else
                            If Capabilities IsNot Nothing Then
                                ' hasnm starts True and is cleared by any Capabilities element
                                ' equal to 6, so USB_MASKROM needs both a 6 in Capabilities and
                                ' MediaType 4.
                                Dim hasnm As Boolean = True
                                For Each vz As UInt16 In Capabilities
                                    If vz = 6 Then hasnm = False
                                Next
                                If hasnm = False AndAlso MediaType = 4 Then
                                    ClassifyDrive = DriveTypeFull.USB_MASKROM
                                    ' Without this exit, the MediaType 4 test below would
                                    ' overwrite USB_MASKROM with a USB SSD kind.
                                    Exit Function
                                End If
                            End If

                            If MediaType = 3 Then
                                If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeSas Then
                                    ClassifyDrive = DriveTypeFull.USB_HDD_SAS
                                Else
                                    ClassifyDrive = DriveTypeFull.USB_HDD
                                End If
                            ElseIf MediaType = 4 Then
                                If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeNvme Then
                                    ClassifyDrive = DriveTypeFull.FLASH_USB_SSD_NVME
                                Else
                                    ClassifyDrive = DriveTypeFull.FLASH_USB_SSD_mSATA
                                End If
                            End If
                        End If
                    Else
                        ' Non-USB disks are classed by media type: 3 gives the hard disk kinds and
                        ' 4 gives the SSD kinds.
                        If MediaType = 3 Then
                            ' Bus 10 selects the SAS variant.
                            If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeSas Then
                                ClassifyDrive = DriveTypeFull.HDD_SAS
                            Else
                                ClassifyDrive = DriveTypeFull.HDD
                            End If
                        ElseIf MediaType = 4 Then
                            ' For MediaType 4, the NVMe bus gives the NVMe kind and every other
                            ' bus gives a SATA kind; for example, a MediaType 4 disk on the SAS
                            ' bus becomes FLASH_SSD_SATA_SAS.
                            If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeNvme Then
                                If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeSas Then
                                    ClassifyDrive = DriveTypeFull.FLASH_SSD_NVME_SAS
                                Else
                                    ClassifyDrive = DriveTypeFull.FLASH_SSD_NVME
                                End If
                            Else
                                'SATA or SAS
                                If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeSas Then
                                    ClassifyDrive = DriveTypeFull.FLASH_SSD_SATA_SAS
                                Else
                                    ClassifyDrive = DriveTypeFull.FLASH_SSD_SATA
                                End If

                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Runs the same queries in the same order, and the same decision tree, as ClassifyDrive, so
    ''' both return the same DriveTypeFull for a drive; changing only one makes their results
    ''' differ.
    ''' </summary>
    Function GT_old(ByVal DD As DetailedDrive) As DriveTypeFull
        Dim ct As Int32 = 0
        If DD.DriveInfo.DriveType = DriveType.Network Then
            GT_old = DriveTypeFull.NETWORK
        ElseIf DD.DriveInfo.DriveType = DriveType.CDRom Then
            GT_old = DriveTypeFull.OPTICAL
        Else
            Dim di As Integer = GetPhysicalDiskIndex(DD.DriveInfo.Name)
            If di = -1 Then Return DriveTypeFull.OTHERS
            Dim BusType As Int32 = 0
            Dim DriveFF As Int32 = 0
            Dim MediaType As Int32 = 0
            Dim Capabilities As UInt16() = Nothing
            Using searcher As New ManagementObjectSearcher("ROOT\Microsoft\Windows\Storage", String.Format("SELECT BusType, MediaType FROM MSFT_PhysicalDisk WHERE DeviceID='{0}'", di))
                For Each queryObj As ManagementObject In searcher.Get()
                    BusType = Convert.ToInt32(queryObj("BusType"))
                    MediaType = Convert.ToInt32(queryObj("MediaType"))
                Next
            End Using
            Using searcher As New ManagementObjectSearcher(String.Format("SELECT Capabilities FROM Win32_DiskDrive WHERE Index={0}", di))
                For Each queryObj As ManagementObject In searcher.Get()
                    Capabilities = queryObj("Capabilities")
                Next
            End Using
            ' Bus type is tested before the SupportedUsages search, so iSCSI and virtual disks
            ' skip that WMI query.
            If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeiScsi Then
                GT_old = DriveTypeFull.NETWORK
            ElseIf BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeVirtual Then
                GT_old = DriveTypeFull.VIRTUAL
            Else
                ' iSCSI: 9, virtual: 14

                Dim u_NAND As Boolean = False
                Using searcher As New ManagementObjectSearcher("ROOT\Microsoft\Windows\Storage", String.Format("SELECT SupportedUsages FROM MSFT_PhysicalDisk WHERE DeviceID='{0}'", di))
                    For Each queryObj As ManagementObject In searcher.Get()
                        If queryObj("SupportedUsages") IsNot Nothing Then
                            For Each vu As UInt16 In CType(queryObj("SupportedUsages"), UInt16())
                                If vu = 4 Then u_NAND = True
                            Next
                        End If
                    Next
                End Using
                ' u_NAND alone does not give SCM and must occur together with the NVMe bus,
                ' whereas MediaType 5 gives SCM on any bus that reaches this test.
                If (MediaType <> 5 AndAlso ((DriveFF = 8 OrElse DriveFF = 14) AndAlso BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeNvme)) OrElse (MediaType = 5 OrElse (u_NAND AndAlso BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeNvme)) Then
                    GT_old = DriveTypeFull.SCM
                Else
                    If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeUsb Then
                        Dim hassm As Boolean = False
                        If Capabilities IsNot Nothing Then
                            For Each vz As UInt16 In Capabilities
                                If vz = 7 Then hassm = True
                            Next
                        End If
                        If hassm = True Then
                            Using searcher As New ManagementObjectSearcher(String.Format("SELECT TracksPerCylinder FROM Win32_DiskDrive WHERE Index={0}", di))
                                For Each queryObj As ManagementObject In searcher.Get()
                                    ct = Convert.ToInt32(queryObj("TracksPerCylinder"))
                                Next
                            End Using
                            If ct = 64 OrElse ct = 32 Then
                                GT_old = DriveTypeFull.FLASH_USB_SDCARD_OR_COMPACTF
                            ElseIf ct = 96 Then
                                GT_old = DriveTypeFull.USB_LEGACY_ZIPP
                            Else
                                GT_old = DriveTypeFull.FLASH_USB_PENDRIVE
                            End If
                        Else
                            If Capabilities IsNot Nothing Then
                                Dim hasnm As Boolean = True
                                For Each vz As UInt16 In Capabilities
                                    If vz = 6 Then hasnm = False
                                Next
                                If hasnm = False AndAlso MediaType = 4 Then
                                    GT_old = DriveTypeFull.USB_MASKROM
                                    Exit Function
                                End If
                            End If

                            If MediaType = 3 Then
                                If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeSas Then
                                    GT_old = DriveTypeFull.USB_HDD_SAS
                                Else
                                    GT_old = DriveTypeFull.USB_HDD
                                End If
                            ElseIf MediaType = 4 Then
                                If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeNvme Then
                                    GT_old = DriveTypeFull.FLASH_USB_SSD_NVME
                                Else
                                    GT_old = DriveTypeFull.FLASH_USB_SSD_mSATA
                                End If
                            End If
                        End If
                    Else
                        If MediaType = 3 Then
                            If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeSas Then
                                GT_old = DriveTypeFull.HDD_SAS
                            Else
                                GT_old = DriveTypeFull.HDD
                            End If
                        ElseIf MediaType = 4 Then
                            If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeNvme Then
                                If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeSas Then
                                    GT_old = DriveTypeFull.FLASH_SSD_NVME_SAS
                                Else
                                    GT_old = DriveTypeFull.FLASH_SSD_NVME
                                End If
                            Else
                                'SATA or SAS
                                If BusType = StorageBus.STORAGE_BUS_TYPE.BusTypeSas Then
                                    GT_old = DriveTypeFull.FLASH_SSD_SATA_SAS
                                Else
                                    GT_old = DriveTypeFull.FLASH_SSD_SATA
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
End Class
