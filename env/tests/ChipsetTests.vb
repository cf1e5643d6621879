Imports env

''' <summary>
''' GetChipsetInfo on the setupapi stand-in (stubs/native/setupapi.c), which lists PCI devices from
''' /sys/bus/pci/devices, or from the directory in SETUPAPI_PCI_DEVICES.
''' </summary>
Public Class ChipsetTests

    <Fact>
    Public Sub GetChipsetInfo_ReadsThisMachinesPciIdsOrFallsBackToTheSocket()
        ' The socket "AM1" is passed in. When no chipset device ID is reported (DeviceId is ""),
        ' the test expects the chipset named for that socket, "Kabini FCH".
        Dim found As CpuChipset = CpuChipsetDetector.GetChipsetInfo("AM1")
        If found.DeviceId = "" Then
            Assert.Equal("Kabini FCH", found.Chipset)
        Else
            ' The pattern captures the four-character vendor and device codes of an ID such as
            ' "PCI\VEN_8086&DEV_2E20&...". Lower-cased and given a "0x" prefix, they are compared
            ' with the sysfs files, e.g. "0x8086".
            Dim m = Text.RegularExpressions.Regex.Match(found.DeviceId, "^PCI\\VEN_(\w{4})&DEV_(\w{4})&")
            ' This passes if any device directory on this machine matches both the vendor and the
            ' device code, so the reported ID must belong to a real device here.
            Assert.Contains(Directory.GetDirectories("/sys/bus/pci/devices"),
                            Function(d) File.ReadAllText(d & "/vendor").Trim() = "0x" & m.Groups(1).Value.ToLower() AndAlso
                                        File.ReadAllText(d & "/device").Trim() = "0x" & m.Groups(2).Value.ToLower())
        End If
    End Sub

    <Fact>
    Public Sub GetChipsetInfo_PrefersIntelOverAnEarlierAmdChipsetAndReadsItsId()
        ' The AMD entry (0x1022) at 00:00.0 is listed first, yet the Intel entry (0x8086) is the
        ' one expected.
        Dim found = WithPciDevices({"0000:00:00.0", "0x1022", "0x790e", "0x1043", "0x8277", "0x11"},
                                   {"0000:00:1f.0", "0x8086", "0x2e20", "0x1043", "0x8276", "0x03"})
        Assert.Equal("ven_8086", found.ManufacturerCode)
        Assert.Equal("Intel", found.Manufacturer)
        ' The ID is built from the sysfs values in upper case. Subsystem device 0x8276 and
        ' subsystem vendor 0x1043 give SUBSYS_82761043, and revision 0x03 gives REV_03. StartsWith
        ' is used because more text follows the last backslash.
        Assert.StartsWith("PCI\VEN_8086&DEV_2E20&SUBSYS_82761043&REV_03\", found.DeviceId)
        Assert.Equal("subsys_82761043", found.Subsystem)
        Assert.Equal("rev_03", found.Revision)
        Assert.Equal("P45/G45 family", found.Chipset)
    End Sub

    <Fact>
    Public Sub GetChipsetInfo_WithoutChipsetDeviceOrSocketGivesAnEmptyChipset()
        ' There is one device, of vendor 0x1af4, and no socket argument. The result must still be
        ' an object, with its chipset, manufacturer code and ID all "".
        Dim found = WithPciDevices({"0000:00:02.0", "0x1af4", "0x1042", "0x1af4", "0x1042", "0x01"})
        Assert.NotNull(found)
        Assert.Equal("", found.Chipset & found.ManufacturerCode & found.DeviceId)
    End Sub

    ''' <summary>Runs GetChipsetInfo() on a PCI device tree of {address, vendor, device, subsystem vendor, subsystem device, revision}.</summary>
    Private Shared Function WithPciDevices(ParamArray devices As String()()) As CpuChipset
        ' A fresh directory name on each call keeps the device trees of different tests apart.
        Dim root = Path.Combine(Path.GetTempPath(), "pci-" & Guid.NewGuid().ToString("N"))
        For Each d In devices
            Dim dir = Directory.CreateDirectory(Path.Combine(root, d(0))).FullName
            For i = 1 To 5
                ' Each value ends with a line feed, as in the real sysfs files. Column i of a
                ' device row goes to the i-th of the five file names.
                File.WriteAllText(Path.Combine(dir, {"vendor", "device", "subsystem_vendor", "subsystem_device", "revision"}(i - 1)), d(i) & vbLf)
            Next
        Next
        ' The variable is process-wide. The Finally block clears it and deletes the tree even when
        ' GetChipsetInfo throws, so later calls read /sys/bus/pci/devices again.
        Environment.SetEnvironmentVariable("SETUPAPI_PCI_DEVICES", root)
        Try
            Return CpuChipsetDetector.GetChipsetInfo()
        Finally
            Environment.SetEnvironmentVariable("SETUPAPI_PCI_DEVICES", Nothing)
            Directory.Delete(root, True)
        End Try
    End Function
End Class
