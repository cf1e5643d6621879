Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Mono.Unix

' Stand-in for WMI (System.Management) off Windows: the classes it answers, each with its WMI
' namespace, its properties and its rows, computed on every query from this Linux machine
' (/proc/cpuinfo, /proc/meminfo, /etc/os-release, the kernel release, /sys/bus/pci/devices,
' /sys/block, /proc/self/mountinfo, statvfs). What Linux does not have (DMI data where
' /sys/class/dmi/id is absent, SMBIOS memory types, disk geometry) comes back as Nothing, as WMI
' gives a missing value.
Namespace System.Management

    Friend Class WmiClass
        Public Name, Scope As String
        Public Columns As String()
        Public Rows As Func(Of List(Of Dictionary(Of String, Object)))
    End Class

    Friend Module WmiClasses
        Private Const Cimv2 As String = "root\cimv2"
        Friend ReadOnly Classes As New Dictionary(Of String, WmiClass)(StringComparer.OrdinalIgnoreCase)

        ' A row of the first class is associated with a row of the second where the two properties
        ' are equal. Properties named "#..." are links only, never shown.
        Friend ReadOnly Links As String()() = {
            New String() {"Win32_LogicalDisk", "#Partition", "Win32_DiskPartition", "DeviceID"},
            New String() {"Win32_DiskPartition", "DiskIndex", "Win32_DiskDrive", "Index"}}

        Sub New()
            Add("Win32_Processor", Cimv2, "DeviceID Name Manufacturer NumberOfCores NumberOfLogicalProcessors CurrentClockSpeed MaxClockSpeed AddressWidth DataWidth SocketDesignation", AddressOf Processors)
            Add("Win32_ComputerSystem", Cimv2, "Name Manufacturer Model NumberOfProcessors NumberOfLogicalProcessors TotalPhysicalMemory", AddressOf ComputerSystem)
            Add("Win32_BaseBoard", Cimv2, "Manufacturer Product Version SerialNumber", Function() New List(Of Dictionary(Of String, Object)) From {
                Row("Manufacturer", Dmi("board_vendor"), "Product", Dmi("board_name"), "Version", Dmi("board_version"), "SerialNumber", Dmi("board_serial"))})
            Add("Win32_BIOS", Cimv2, "SerialNumber", Function() New List(Of Dictionary(Of String, Object)) From {Row("SerialNumber", Dmi("product_serial"))})
            Add("Win32_OperatingSystem", Cimv2, "Caption Version BuildNumber OSArchitecture CSName", AddressOf OperatingSystem)
            Add("Win32_VideoController", Cimv2, "DeviceID Name AdapterCompatibility AdapterRAM PNPDeviceID", AddressOf VideoControllers)
            Add("Win32_PhysicalMemory", Cimv2, "Capacity DeviceLocator Speed ConfiguredClockSpeed MemoryType SMBIOSMemoryType", Function() Memory(False))
            Add("Win32_PhysicalMemoryArray", Cimv2, "MemoryDevices", Function() Memory(True))
            Add("Win32_DiskDrive", Cimv2, "Index DeviceID Name Caption Model Manufacturer SerialNumber FirmwareRevision Size BytesPerSector SectorsPerTrack TracksPerCylinder InterfaceType MediaType Capabilities Partitions PNPDeviceID", Function() Storage()("Win32_DiskDrive"))
            Add("MSFT_PhysicalDisk", "root\Microsoft\Windows\Storage", "DeviceID FriendlyName Model Manufacturer SerialNumber Size BusType MediaType SupportedUsages OperationalStatus", Function() Storage()("MSFT_PhysicalDisk"))
            Add("Win32_DiskPartition", Cimv2, "DeviceID Name DiskIndex Index Size StartingOffset Type BootPartition Bootable", Function() Storage()("Win32_DiskPartition"))
            Add("Win32_LogicalDisk", Cimv2, "DeviceID Name Caption DriveType FileSystem Size FreeSpace VolumeName VolumeSerialNumber", Function() Storage()("Win32_LogicalDisk"))
            Add("Win32_Volume", Cimv2, "DeviceID Name DriveLetter Label FileSystem Capacity FreeSpace BlockSize DriveType BootVolume SystemVolume", Function() Storage()("Win32_Volume"))
        End Sub

        Private Sub Add(name As String, scope As String, columns As String, rows As Func(Of List(Of Dictionary(Of String, Object))))
            Classes.Add(name, New WmiClass With {.Name = name, .Scope = scope, .Columns = columns.Split(" "c), .Rows = rows})
        End Sub

        Private Function Row(ParamArray kv() As Object) As Dictionary(Of String, Object)
            Dim r As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To kv.Length - 1 Step 2
                r(CStr(kv(i))) = kv(i + 1)
            Next
            Return r
        End Function

        ' A file's trimmed text, or Nothing when it is absent, unreadable or empty.
        Private Function Text(path As String) As String
            Try
                Dim t As String = If(File.Exists(path), File.ReadAllText(path).Trim(), "")
                Return If(t = "", Nothing, t)
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return Nothing
            End Try
        End Function

        Private Function Dirs(path As String) As String()
            If Not Directory.Exists(path) Then Return New String() {}
            Return Directory.GetDirectories(path).OrderBy(Function(d) d, StringComparer.Ordinal).ToArray()
        End Function

        Private Function Dmi(name As String) As String
            Return Text("/sys/class/dmi/id/" & name)
        End Function

        ' "key: value" (or key=value) lines; a value's quotes are dropped.
        Private Function Fields(lines As IEnumerable(Of String), sep As Char) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each l As String In lines
                Dim i As Integer = l.IndexOf(sep)
                If i > 0 AndAlso Not d.ContainsKey(l.Substring(0, i).Trim()) Then d.Add(l.Substring(0, i).Trim(), l.Substring(i + 1).Trim().Trim(""""c))
            Next
            Return d
        End Function

        Private Function Value(d As Dictionary(Of String, String), key As String) As String
            Return If(d.ContainsKey(key) AndAlso d(key) <> "", d(key), Nothing)
        End Function

        ' One Win32_Processor per physical package ("physical id") of /proc/cpuinfo.
        Private Function Processors() As List(Of Dictionary(Of String, Object))
            Dim rows As New List(Of Dictionary(Of String, Object))
            Dim blocks = Regex.Split(If(Text("/proc/cpuinfo"), ""), "\n\s*\n").Select(Function(b) Fields(b.Split(ChrW(10)), ":"c)).Where(Function(b) b.ContainsKey("processor"))
            For Each pkg In blocks.GroupBy(Function(b) If(Value(b, "physical id"), "0"))
                Dim c As Dictionary(Of String, String) = pkg.First()
                Dim mhz As Object = If(Value(c, "cpu MHz") Is Nothing, Nothing, CObj(CUInt(Math.Round(Val(c("cpu MHz"))))))
                Dim maxKHz As String = Text("/sys/devices/system/cpu/cpu" & c("processor") & "/cpufreq/cpuinfo_max_freq")
                Dim wide As Boolean = Environment.Is64BitOperatingSystem OrElse (" " & Value(c, "flags") & " ").Contains(" lm ")
                ' MaxClockSpeed falls back to the current cpu MHz where cpufreq is absent, and
                ' SocketDesignation is always Nothing, where WMI reports the rated maximum and the
                ' socket's name. For example, a cpuinfo_max_freq of 3600000 (kHz) gives 3600, and
                ' a cpu MHz of 2394.456 gives a CurrentClockSpeed of 2394.
                rows.Add(Row("DeviceID", "CPU" & rows.Count, "Name", Value(c, "model name"), "Manufacturer", Value(c, "vendor_id"),
                             "NumberOfCores", CUInt(If(Value(c, "cpu cores") Is Nothing, pkg.Count(), Val(c("cpu cores")))),
                             "NumberOfLogicalProcessors", CUInt(pkg.Count()), "CurrentClockSpeed", mhz,
                             "MaxClockSpeed", If(maxKHz Is Nothing, mhz, CUInt(Val(maxKHz) / 1000)),
                             "AddressWidth", CUShort(If(Environment.Is64BitOperatingSystem, 64, 32)), "DataWidth", CUShort(If(wide, 64, 32)),
                             "SocketDesignation", Nothing))
            Next
            Return rows
        End Function

        Private Function ComputerSystem() As List(Of Dictionary(Of String, Object))
            Dim mem As Dictionary(Of String, String) = Fields(File.ReadAllLines("/proc/meminfo"), ":"c)
            Return New List(Of Dictionary(Of String, Object)) From {
                Row("Name", Environment.MachineName, "Manufacturer", Dmi("sys_vendor"), "Model", Dmi("product_name"),
                    "NumberOfProcessors", CUInt(Processors().Count), "NumberOfLogicalProcessors", CUInt(Environment.ProcessorCount),
                    "TotalPhysicalMemory", CULng(Val(mem("MemTotal")) * 1024))}
        End Function

        ' Caption from /etc/os-release; Version is the kernel's, as Windows gives its kernel version.
        Private Function OperatingSystem() As List(Of Dictionary(Of String, Object))
            Dim os As Dictionary(Of String, String) = Fields(If(File.Exists("/etc/os-release"), File.ReadAllLines("/etc/os-release"), New String() {}), "="c)
            Dim ver As String = Regex.Match(If(Text("/proc/sys/kernel/osrelease"), ""), "^\d+(\.\d+)*").Value
            ' BuildNumber is the third number of the kernel release, not a Windows build:
            ' 6.5.0-14-generic gives Version 6.5.0 and BuildNumber 0, and a release of just 5.15
            ' gives a BuildNumber of Nothing.
            Return New List(Of Dictionary(Of String, Object)) From {
                Row("Caption", If(Value(os, "PRETTY_NAME"), Value(os, "NAME")), "Version", ver, "BuildNumber", ver.Split("."c).ElementAtOrDefault(2),
                    "OSArchitecture", If(Environment.Is64BitOperatingSystem, "64-bit", "32-bit"), "CSName", Environment.MachineName)}
        End Function

        ' Display-class (0x03xxxx) PCI devices, their names from pci.ids where the machine has it.
        Private Function VideoControllers() As List(Of Dictionary(Of String, Object))
            Dim rows As New List(Of Dictionary(Of String, Object))
            For Each d As String In Dirs("/sys/bus/pci/devices")
                If Not If(Text(d & "/class"), "").StartsWith("0x03") Then Continue For
                Dim id As Func(Of String, String) = Function(f) If(Text(d & "/" & f), "0x").Substring(2).ToUpperInvariant()
                Dim vram As String = Text(d & "/mem_info_vram_total")
                ' AdapterRAM comes only from a mem_info_vram_total file, so other cards give
                ' Nothing, and a size above UInteger.MaxValue is clamped (8 GiB gives 4294967295).
                ' Without a pci.ids file, Name and AdapterCompatibility are both Nothing, where
                ' WMI names the adapter. The PNPDeviceID ends in the PCI address, such as
                ' 0000:01:00.0, rather than a Windows instance id. Each id loses its 0x and is
                ' upper-cased, so revision 0xa1 gives REV_A1.
                rows.Add(Row("DeviceID", "VideoController" & (rows.Count + 1), "Name", PciName(id("vendor"), id("device")), "AdapterCompatibility", PciName(id("vendor"), Nothing),
                             "AdapterRAM", If(vram Is Nothing, Nothing, CObj(CUInt(Math.Min(Val(vram), UInteger.MaxValue)))),
                             "PNPDeviceID", String.Format("PCI\VEN_{0}&DEV_{1}&SUBSYS_{2}{3}&REV_{4}\{5}", id("vendor"), id("device"), id("subsystem_device"), id("subsystem_vendor"), id("revision"), Path.GetFileName(d))))
            Next
            Return rows
        End Function

        ' The vendor's name, or with a device id the device's name, from the pci.ids list.
        Private Function PciName(ven As String, dev As String) As String
            Dim db As String = {"/usr/share/misc/pci.ids", "/usr/share/hwdata/pci.ids"}.FirstOrDefault(AddressOf File.Exists)
            If db Is Nothing Then Return Nothing
            Dim inVendor As Boolean = False
            For Each l As String In File.ReadLines(db)
                If l.StartsWith(ven.ToLowerInvariant() & "  ") Then
                    If dev Is Nothing Then Return l.Substring(6)
                    inVendor = True
                ElseIf inVendor AndAlso l.StartsWith(ChrW(9) & dev.ToLowerInvariant() & "  ") Then
                    Return l.Substring(7)
                ElseIf inVendor AndAlso l <> "" AndAlso Not l.StartsWith(ChrW(9)) AndAlso Not l.StartsWith("#") Then
                    Return Nothing
                End If
            Next
            Return Nothing
        End Function

        ' Memory modules as the EDAC driver lists them (a slot of size 0 is empty); no SMBIOS types.
        Private Function Memory(arrays As Boolean) As List(Of Dictionary(Of String, Object))
            ' A machine without the EDAC sysfs tree gets no rows at all for Win32_PhysicalMemory
            ' or Win32_PhysicalMemoryArray, where WMI lists the SMBIOS modules. Speed and
            ' ConfiguredClockSpeed are always Nothing here. Each memory controller gives its own
            ' array row, counting its dimm and rank entries.
            Dim rows As New List(Of Dictionary(Of String, Object))
            For Each mc As String In Dirs("/sys/devices/system/edac/mc")
                Dim slots = Dirs(mc).Where(Function(s) Regex.IsMatch(Path.GetFileName(s), "^(dimm|rank)\d+$")).ToList()
                If arrays Then rows.Add(Row("MemoryDevices", CUShort(slots.Count)))
                For Each s As String In If(arrays, New List(Of String), slots)
                    If Val(Text(s & "/size")) > 0 Then rows.Add(Row("Capacity", CULng(Val(Text(s & "/size")) * 1048576), "DeviceLocator", Text(s & "/dimm_label")))
                Next
            Next
            Return rows
        End Function

        ' Disks, partitions, drives and volumes, read together so that their links agree. A disk is a
        ' /sys/block entry backed by a device (no loop, zram or CD-ROM), numbered in name order.
        Private Function Storage() As Dictionary(Of String, List(Of Dictionary(Of String, Object)))
            Dim t As New Dictionary(Of String, List(Of Dictionary(Of String, Object)))(StringComparer.OrdinalIgnoreCase)
            For Each c As String In {"Win32_DiskDrive", "MSFT_PhysicalDisk", "Win32_DiskPartition", "Win32_LogicalDisk", "Win32_Volume"}
                t.Add(c, New List(Of Dictionary(Of String, Object)))
            Next
            Dim mounts As List(Of String()) = ReadMounts()
            Dim parts As New Dictionary(Of String, Dictionary(Of String, Object)) ' by "major:minor"
            Dim removable As New Dictionary(Of String, Boolean)
            Dim names As String() = Dirs("/sys/block").Select(AddressOf Path.GetFileName).Where(Function(n) Directory.Exists("/sys/block/" & n & "/device") AndAlso Not n.StartsWith("sr")).ToArray()
            For i As Integer = 0 To names.Length - 1
                Dim b As String = "/sys/block/" & names(i)
                Dim real As String = UnixPath.GetCompleteRealPath(b & "/device")
                Dim size As ULong = CULng(Val(Text(b & "/size"))) * 512UL
                Dim isRemovable As Boolean = Text(b & "/removable") = "1"
                Dim model As String = If(Text(b & "/device/model"), Text(b & "/device/name"))
                Dim serial As String = If(Text(b & "/serial"), If(Text(b & "/device/serial"), Text(b & "/device/wwid")))
                Dim pdirs As List(Of String) = Dirs(b).Where(Function(p) File.Exists(p & "/partition")).OrderBy(Function(p) Val(Text(p & "/partition"))).ToList()
                ' A filesystem on the whole disk, with no partition table, counts as one partition covering it.
                If pdirs.Count = 0 AndAlso mounts.Any(Function(m) m(0) = Text(b & "/dev")) Then pdirs.Add(b)
                Dim caps As New List(Of UShort) From {3}
                If Text(b & "/ro") <> "1" Then caps.Add(4)
                If isRemovable Then caps.Add(7)
                Dim bus As UShort = 1
                Select Case True
                    Case real.Contains("/usb") : bus = 7
                    Case names(i).StartsWith("nvme") : bus = 17
                    Case names(i).StartsWith("mmcblk") : bus = 12
                    Case real.Contains("/ata") : bus = 11
                End Select
                ' PNPDeviceID is the resolved sysfs path of the device, not a Windows device
                ' instance id.
                t("Win32_DiskDrive").Add(Row("Index", CUInt(i), "DeviceID", "\\.\PHYSICALDRIVE" & i, "Name", "\\.\PHYSICALDRIVE" & i, "Caption", model, "Model", model,
                    "Manufacturer", Text(b & "/device/vendor"), "SerialNumber", serial, "FirmwareRevision", If(Text(b & "/device/rev"), Text(b & "/device/firmware_rev")),
                    "Size", size, "BytesPerSector", CUInt(Val(Text(b & "/queue/logical_block_size"))), "SectorsPerTrack", Nothing, "TracksPerCylinder", Nothing,
                    "InterfaceType", If(bus = 7, "USB", If(bus = 11, "IDE", "SCSI")),
                    "MediaType", If(isRemovable, "Removable Media", If(bus = 7, "External hard disk media", "Fixed hard disk media")),
                    "Capabilities", caps.ToArray(), "Partitions", CUInt(pdirs.Count), "PNPDeviceID", real))
                t("MSFT_PhysicalDisk").Add(Row("DeviceID", CStr(i), "FriendlyName", model, "Model", model, "SerialNumber", serial, "Size", size,
                    "BusType", bus, "MediaType", CUShort(If(Text(b & "/queue/rotational") = "1", 3, 4)), "SupportedUsages", Nothing,
                    "Manufacturer", Text(b & "/device/vendor"), "OperationalStatus", Nothing))
                For j As Integer = 0 To pdirs.Count - 1
                    Dim p As String = pdirs(j)
                    Dim id As String = String.Format("Disk #{0}, Partition #{1}", i, j)
                    ' Type is always Nothing, where WMI names the partition type, such as GPT:
                    ' Basic Data.
                    Dim r As Dictionary(Of String, Object) = Row("DeviceID", id, "Name", id, "DiskIndex", CUInt(i), "Index", CUInt(j),
                        "Size", CULng(Val(Text(p & "/size"))) * 512UL, "StartingOffset", CULng(Val(Text(p & "/start"))) * 512UL, "Type", Nothing,
                        "BootPartition", False, "Bootable", False, "#Dev", "/dev/" & Path.GetFileName(p))
                    t("Win32_DiskPartition").Add(r)
                    parts(Text(p & "/dev")) = r
                    removable(Text(p & "/dev")) = isRemovable
                Next
            Next
            ' Drives are the mounts of those partitions, named by mount point as Mono names a drive.
            ' A root that no partition backs (an overlay) is put on the disk of the first mount that one does.
            Dim drives As List(Of String()) = mounts.Where(Function(m) parts.ContainsKey(m(0)) AndAlso m(3) = "/").ToList()
            Dim other As String() = mounts.FirstOrDefault(Function(m) parts.ContainsKey(m(0)))
            If Not drives.Any(Function(m) m(1) = "/") AndAlso other IsNot Nothing Then drives.Insert(0, {other(0), "/", other(2), "/"})
            Dim sysMount As String = {"/boot/efi", "/boot", "/"}.FirstOrDefault(Function(s) drives.Any(Function(m) m(1) = s))
            Dim seen As New List(Of String)
            For Each m As String() In drives
                Dim part As Dictionary(Of String, Object) = parts(m(0))
                Dim st As Native.Statvfs
                Dim ok As Boolean = Native.Syscall.statvfs(m(1), st) = 0
                Dim cap As Object = If(ok, CObj(st.f_blocks * st.f_frsize), Nothing)
                Dim free As Object = If(ok, CObj(st.f_bfree * st.f_frsize), Nothing)
                Dim label As String = DevLink("label", CStr(part("#Dev"))), uuid As String = DevLink("uuid", CStr(part("#Dev")))
                Dim driveType As UInteger = If(removable(m(0)), 2UI, 3UI)
                If m(1) = sysMount Then part("BootPartition") = True : part("Bootable") = True
                ' FileSystem is the Linux type from mountinfo, such as ext4 or vfat, and
                ' VolumeSerialNumber is the by-uuid link name, where WMI gives a Windows file
                ' system name and eight hex digits.
                t("Win32_LogicalDisk").Add(Row("DeviceID", m(1), "Name", m(1), "Caption", m(1), "DriveType", driveType, "FileSystem", m(2), "Size", cap, "FreeSpace", free,
                    "VolumeName", label, "VolumeSerialNumber", uuid, "#Partition", part("DeviceID")))
                If seen.Contains(m(0)) Then Continue For
                seen.Add(m(0))
                ' DeviceID is the device node, such as /dev/sda2, and DriveLetter is the mount
                ' point, where WMI gives a \\?\Volume{...}\ path and a letter such as C: or
                ' Nothing.
                t("Win32_Volume").Add(Row("DeviceID", part("#Dev"), "Name", m(1), "DriveLetter", m(1), "Label", label, "FileSystem", m(2), "Capacity", cap, "FreeSpace", free,
                    "BlockSize", If(ok, CObj(CULng(st.f_bsize)), Nothing), "DriveType", driveType, "BootVolume", drives.Any(Function(x) x(0) = m(0) AndAlso x(1) = "/"), "SystemVolume", drives.Any(Function(x) x(0) = m(0) AndAlso x(1) = sysMount)))
            Next
            Return t
        End Function

        ' /proc/self/mountinfo as {major:minor, mount point, filesystem type, root within the filesystem}.
        Private Function ReadMounts() As List(Of String())
            Dim list As New List(Of String())
            For Each l As String In File.ReadAllLines("/proc/self/mountinfo")
                Dim f As String() = l.Split(" "c)
                Dim dash As Integer = Array.IndexOf(f, "-")
                If dash < 0 Then Continue For
                Dim unescape As Func(Of String, String) = Function(s) Regex.Replace(s, "\\([0-7]{3})", Function(x) ChrW(Convert.ToInt32(x.Groups(1).Value, 8)))
                list.Add({f(2), unescape(f(4)), f(dash + 1), unescape(f(3))})
            Next
            Return list
        End Function

        ' The name of the /dev/disk/by-<kind> link that points at a device node (a label or a UUID).
        Private Function DevLink(kind As String, dev As String) As String
            For Each l As String In If(Directory.Exists("/dev/disk/by-" & kind), Directory.GetFiles("/dev/disk/by-" & kind), New String() {})
                If UnixPath.GetCompleteRealPath(l) = dev Then Return Regex.Replace(Path.GetFileName(l), "\\x([0-9a-f]{2})", Function(x) ChrW(Convert.ToInt32(x.Groups(1).Value, 16)))
            Next
            Return Nothing
        End Function
    End Module

End Namespace
