Imports System.Globalization
Imports System.Threading
Imports BenchData
Imports Xunit.Abstractions

' BenchData's disk side as the form uses it, on this machine's own disks.
Public Class DiskTests
    ''' <summary>
    ''' Receives the per-test output from xunit; the WriteLine calls below print each disk, volume
    ''' and partition, so a failing run shows the machine's layout beside the failed assert.
    ''' </summary>
    Private ReadOnly Output As ITestOutputHelper

    Public Sub New(output As ITestOutputHelper)
        Me.Output = output
    End Sub

    ' The letter the form gives the first ready drive (GetSelectedBenchLetter: its name without
    ' spaces and colons, first character): 'C' for "C:\", '/' for "/".
    Private Shared Function FirstDriveLetter() As Char
        ' First throws when no drive is ready, which fails every test that calls this. For a name
        ' such as "C:\", taking out spaces and colons leaves "C\", and the first character is 'C';
        ' for "/" it stays '/', which ToUpper leaves as it is.
        Dim Name As String = DriveInfo.GetDrives().First(Function(d) d.IsReady).Name
        Return Char.ToUpper(Name.Replace(" ", "").Replace(":", "")(0))
    End Function

    <Fact>
    Public Sub Scan_ListsEachDeviceAtItsIndexWithItsVolumesPartitionsAndLetters()
        ' The collection must hold at least one device and is read both by index and by
        ' enumeration, so both ways must agree.
        Dim Disks As New DriveCollectionBase
        Assert.NotEmpty(Disks)
        For i As Integer = 0 To Disks.Count - 1
            Dim D As Disk = Disks(i)
            Output.WriteLine("#{0} {1} {2} serial '{3}' {4} ({5} bytes) bus {6}, volumes {7}, partitions {8}, letters '{9}'", D.dsd_PhysicalDriveIndex, D.dsd_Vendor, D.dsd_Product, D.dsd_SerialNumber,
                             Tools.ParseCapacity(D.dsd_PhysicallyDiskSize, True), D.dsd_PhysicallyDiskSize, D.dsd_BusTypeStr, D.dsd_LogicalVolumes.Count, D.dsd_LogicalVolumePartitionsDetails.Count, New String(D.dsd_DriveLettersByPhysicalDevice.ToArray))
            ' Item i must report physical index i, so the list starts at 0 with no gaps; a device
            ' missing from the middle fails here.
            Assert.Equal(i, D.dsd_PhysicalDriveIndex)
            Assert.True(D.dsd_PhysicallyDiskSize > 0)
            ' Every value the details panel names with Enum.GetName has a name.
            Assert.NotNull([Enum].GetName(GetType(StorageBus.STORAGE_BUS_TYPE), D.dsd_BusType))
            Assert.NotNull([Enum].GetName(GetType(Disk.STORAGE_DEVICE_FORM_FACTOR), D.dsd_STORAGE_DEVICE_FORM_FACTOR))
            Assert.NotNull([Enum].GetName(GetType(Disk.SMART_OperationalStatus), D.dsd_SmartStatusResult_OperationalStatus))
            ' The disk's used space must equal the sum of its volumes' used sizes, so a volume
            ' counted twice or left out shows up here.
            Assert.Equal(D.dsd_LogicalVolumes.Sum(Function(v) v.LogicalVolume_UsedVolumenSize), D.dsd_PhysicallyUsedSpace)
            For Each Volume As Disk.dsd_LogicalVolumen In D.dsd_LogicalVolumes
                Output.WriteLine("   volume {0}: {1} used {2} free {3}", Volume.VolumeGUID, Tools.ParseCapacity(Volume.LogicalVolume_TotalVolumenSize, True),
                                 Tools.ParseCapacity(Volume.LogicalVolume_UsedVolumenSize, True), Tools.ParseCapacity(Volume.LogicalVolume_FreeVolumenSize, True))
                Assert.NotEmpty(Volume.LogicalVolumePartitions)
                For Each Part As Disk.PARTITION_INFORMATION_EX In Volume.LogicalVolumePartitions
                    ' Letters are looked up per partition from the partition, the disk index and
                    ' the volume GUID; each must also be among the disk's own letters (the
                    ' Assert.All below).
                    Dim Letters As List(Of Char) = Disk.GetDriveLettersForPartitionOfVolume(Part, D.dsd_PhysicalDriveIndex, Volume.VolumeGUID)
                    Output.WriteLine("      partition {0} at {1}: {2} letters '{3}'", Part.PartitionNumber, Part.StartingOffset, Tools.ParseCapacity(Part.PartitionLength, True), New String(Letters.ToArray))
                    ' A partition must end inside the disk; for example, on a 500,000,000,000 byte
                    ' disk a partition at offset 1,048,576 may be at most 499,998,951,424 bytes
                    ' long.
                    Assert.True(Part.StartingOffset + Part.PartitionLength <= D.dsd_PhysicallyDiskSize)
                    Assert.All(Letters, Sub(l) Assert.Contains(l, D.dsd_DriveLettersByPhysicalDevice))
                Next
            Next
        Next
        ' The form finds the drive it benches by its letter (GetDsdByLetter).
        Assert.Contains(Disks, Function(d) d.dsd_DriveLettersByPhysicalDevice.Contains(FirstDriveLetter()))
    End Sub

    <Fact>
    Public Sub WholeDiskFileSystem_IsOneVolumeOnOnePartitionCoveringTheDisk()
        ' The device behind "/" (major:minor in mountinfo) is a whole disk when sysfs has no
        ' "partition" entry for it.
        Dim Root As String() = File.ReadAllLines("/proc/self/mountinfo").Select(Function(l) l.Split(" "c)).First(Function(f) f(4) = "/")
        ' When sysfs lists a partition number, "/" sits on a partition, so there is nothing to
        ' check and the test returns early.
        If File.Exists("/sys/dev/block/" & Root(2) & "/partition") Then Return
        ' On Linux the form's letter for the root mount is '/', so this finds the disk that holds
        ' it.
        Dim D As Disk = New DriveCollectionBase().First(Function(x) x.dsd_DriveLettersByPhysicalDevice.Contains("/"c))
        ' Assert.Single both checks that there is exactly one item and returns it, so the
        ' whole-disk case must come out as one volume with one partition, starting at 0 and as
        ' long as the disk.
        Dim Volume As Disk.dsd_LogicalVolumen = Assert.Single(D.dsd_LogicalVolumes)
        Dim Part As Disk.PARTITION_INFORMATION_EX = Assert.Single(Volume.LogicalVolumePartitions)
        Assert.Equal(0L, Part.StartingOffset)
        Assert.Equal(D.dsd_PhysicallyDiskSize, Part.PartitionLength)
    End Sub

    <Fact>
    Public Sub SpaceAndClusterPerLetter_LeaveOutALetterNoDiskHolds()
        Dim Held As Char = FirstDriveLetter()
        Dim Disks As New DriveCollectionBase
        ' The first letter from A to Z that no disk lists; First throws if all 26 are taken.
        Dim Unheld As Char = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".First(Function(c) Not Disks.Any(Function(d) d.dsd_DriveLettersByPhysicalDevice.Contains(c)))
        ' Both letters are asked for, but only one entry comes back, so a letter no disk holds is
        ' dropped instead of being given zero sizes.
        Dim Spaces As List(Of Disk.dsd_DriveLetterInfo) = Disk.GetSpaceForDriveLetters(New List(Of String) From {Held.ToString, Unheld.ToString})
        Dim Space As Disk.dsd_DriveLetterInfo = Assert.Single(Spaces)
        Dim Drive As DriveInfo = DriveInfo.GetDrives().First(Function(d) d.IsReady)
        Output.WriteLine("{0}: total {1} used {2} free {3}, cluster {4}", Held, Tools.ParseCapacity(Space.TotalBytes, True), Tools.ParseCapacity(Space.UsedBytes, True),
                         Tools.ParseCapacity(Space.FreeBytes, True), Tools.ParseCapacity(Disk.GetClusterSize(Held), True, False))
        Assert.Equal(Drive.TotalSize, Space.TotalBytes)
        ' The volume's free blocks (statvfs' f_bfree), as Windows gives them, with room for other writers.
        Assert.InRange(Space.FreeBytes, Drive.TotalFreeSpace - 100000000L, Drive.TotalFreeSpace + 100000000L)
        ' Used space is derived rather than measured; for example, a total of 500,000,000,000
        ' bytes and 120,000,000,000 free give 380,000,000,000 used.
        Assert.Equal(Space.TotalBytes - Space.FreeBytes, Space.UsedBytes)
        Assert.True(Disk.GetClusterSize(Held) > 0)
        ' For a letter no disk holds, the cluster size comes back as 0 instead of an exception.
        Assert.Equal(0L, Disk.GetClusterSize(Unheld))
    End Sub

    <Fact>
    Public Sub DeviceWithNoVolume_HasEmptyListsAndNoLetters()
        ' The index equals the number of devices, one past the last, so no device answers. Each
        ' size must then be 0 and each list empty.
        Dim D As New Disk(New DriveCollectionBase().Count)
        Assert.Equal(0L, D.dsd_PhysicallyDiskSize)
        Assert.Empty(D.dsd_LogicalVolumes)
        Assert.Empty(D.dsd_LogicalVolumePartitionsDetails)
        Assert.Empty(D.dsd_DriveLettersByPhysicalDevice)
        Assert.Equal(0L, D.LogicalVolumensSize)
        ' A default partition and an empty GUID still give an empty letter list, not an exception.
        Assert.Empty(Disk.GetDriveLettersForPartitionOfVolume(New Disk.PARTITION_INFORMATION_EX, D.dsd_PhysicalDriveIndex, ""))
        Assert.Equal("", Disk.GetStrFromByteArray(D.dsd_STORAGE_PHYSICAL_ADAPTER_DATA.Vendor))
    End Sub

    <Fact>
    Public Sub ParseCapacity_WritesBytesThroughPetabytesWithoutCommas()
        ' The culture is saved here and restored in Finally, so later tests on this thread don't
        ' run in de-DE.
        Dim Saved As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            ' de-DE writes 1.5 as "1,5", so every expected "." below shows that ParseCapacity uses
            ' a point whatever the thread culture.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            Assert.Equal("512 Byte", Tools.ParseCapacity(512, True))
            ' Without a third argument the divisor is 1000: 1500 gives 1.50 KB. With False as the
            ' second argument there are no decimals: 1,500,000 gives 1.5 MB, shown as "2 MB".
            Assert.Equal("1.50 KB", Tools.ParseCapacity(1500, True))
            Assert.Equal("2 MB", Tools.ParseCapacity(1500000, False))
            Assert.Equal("465.76 G.", Tools.ParseCapacity(465760000000, True, False))
            ' Gigabytes carry the suffix "G." with either third argument. The negative value at
            ' 407 keeps its sign.
            Assert.Equal("466 G.", Tools.ParseCapacity(465760000000, False))
            Assert.Equal("2.50 TB", Tools.ParseCapacity(2500000000000, True))
            Assert.Equal("3.20 PB", Tools.ParseCapacity(3200000000000000, True))
            Assert.Equal("-4.32 G.", Tools.ParseCapacity(-4320000000, True, False))
            ' Binary: bytes of a rate in MiB/s give back the MiB.
            Assert.Equal("500.00 MB", Tools.ParseCapacity(500L * 1048576, True, True))
            ' 17,179,869,184 / 1024 = 16,777,216, so ParseCapacityAsKB counts units of 1024 bytes.
            Assert.Equal(16777216L, Tools.ParseCapacityAsKB(17179869184))
        Finally
            Thread.CurrentThread.CurrentCulture = Saved
        End Try
    End Sub

    <Fact>
    Public Sub EnglishOnlyCultureAsForDecimals_KeepsTheUsersCultureWithAPoint()
        Dim Saved As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            ' The culture keeps the thread culture's name, de-DE, but formats 1.5 with a point.
            Dim Culture As CultureInfo = CultureConfig.EnglishOnlyCultureAsForDecimals
            Assert.Equal("de-DE", Culture.Name)
            Assert.Equal("1.5", (1.5).ToString(Culture))
        Finally
            Thread.CurrentThread.CurrentCulture = Saved
        End Try
    End Sub

    <Fact>
    Public Sub UsnJournal_AnswersNoneOnAVolumeWithoutOne()
        Dim Letter As Char = FirstDriveLetter()
        ' On NTFS a journal may exist, so the checks below, which expect none, only run on other
        ' file systems.
        If "NTFS".Equals(New DriveInfo(DriveInfo.GetDrives().First(Function(d) d.IsReady).Name).DriveFormat, StringComparison.OrdinalIgnoreCase) Then Return
        Assert.False(UsnJournal.IsJournalActive(Letter))
        ' The test assembly's own file has no history where no journal exists.
        Assert.Empty(UsnJournal.GetHistory(GetType(DiskTests).Assembly.Location))
    End Sub
End Class
