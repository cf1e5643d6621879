''' <summary>
''' env.env as the form calls it, on the WMI stand-in (stubs/Management), which answers from this
''' Linux machine; each value is checked against the machine's own files.
''' </summary>
Public Class EnvTests

    ''' <summary>
    ''' Takes the text after the first colon of the first matching line, which on a multi-core
    ''' machine belongs to the first processor. A value that itself holds a colon is cut at that
    ''' colon.
    ''' </summary>
    Private Shared Function CpuInfo(key As String) As String
        Return File.ReadAllLines("/proc/cpuinfo").First(Function(l) l.StartsWith(key)).Split(":"c)(1).Trim()
    End Function

    <Fact>
    Public Sub CpuFactsComeFromTheProcessorAndTheFormCanStripTheBrand()
        Assert.Equal(CpuInfo("model name"), Global.env.env.CPUModel)
        Dim vendor = CpuInfo("vendor_id")
        ' The expected short brand maps the two vendor IDs the way CpuVendors does. Any other
        ' vendor ID is expected unchanged.
        Assert.Equal(If(vendor = "AuthenticAMD", "AMD", If(vendor = "GenuineIntel", "Intel", vendor)), Global.env.env.CPUBrandShort)
        ' As DSTBench.StartAndInfoTab.vb passes the model to the bench record: an empty brand would throw here.
        Dim model = Global.env.env.CPUModel.Replace(Global.env.env.CPUBrand, "").Replace(Global.env.env.CPUBrandShort, "")
        Assert.DoesNotContain(Global.env.env.CPUBrandShort, model)
        ' DataWidth is expected to be 64 on a 64-bit OS, 32 otherwise, and never 16.
        Assert.Equal({False, Not Environment.Is64BitOperatingSystem, Environment.Is64BitOperatingSystem},
                     {Global.env.env.IsCPU16b, Global.env.env.IsCPU32b, Global.env.env.IsCPU64b})
        Assert.InRange(Global.env.env.GetCurrentCpuMhz, 1, 20000)
        ' Distinct "physical id" lines count the CPU packages. A machine that lists none counts as
        ' one, through Math.Max.
        Dim packages = File.ReadAllLines("/proc/cpuinfo").Where(Function(l) l.StartsWith("physical id")).Distinct().Count()
        Assert.Equal(Math.Max(packages, 1), Global.env.env.MotherboardTotalSockets)
    End Sub

    <Fact>
    Public Sub OsFactsComeFromOsReleaseAndTheKernelVersion()
        ' Substring(12) drops the 12 characters of "PRETTY_NAME=", and Trim removes the
        ' surrounding quotes.
        Dim pretty = File.ReadAllLines("/etc/os-release").First(Function(l) l.StartsWith("PRETTY_NAME=")).Substring(12).Trim(""""c)
        Assert.Equal(pretty, Global.env.env.OSName)
        ' The three parts are joined with dots, e.g. 6, 5 and "0" give "6.5.0". This must equal
        ' OSCompilation and must also begin the kernel release string.
        Dim version = String.Join(".", Global.env.env.OsVersionMajor, Global.env.env.OsVersionMinor, Global.env.env.OSBuild)
        Assert.Equal(version, Global.env.env.OSCompilation)
        Assert.StartsWith(version, File.ReadAllText("/proc/sys/kernel/osrelease"))
        ' The feature update lives in the Windows registry, which this machine lacks.
        Assert.Equal("", Global.env.env.OSFeatureUpdateVersion)
    End Sub

    <Fact>
    Public Sub MemoryTotalComesFromMeminfoAndModuleFactsAreEmptyWithoutSmbios()
        ' Substring(9) drops "MemTotal:". Val skips the spaces and stops at "kB", and times 1024
        ' gives bytes.
        Dim kb = Val(File.ReadAllLines("/proc/meminfo").First(Function(l) l.StartsWith("MemTotal:")).Substring(9))
        Assert.Equal(CLng(kb * 1024), Global.env.env.RAMTotal)
        ' Code 0 falls to Case Else in RAMType, hence "".
        Assert.Equal(0, Global.env.env.RAMTypeSMBiosCode)
        Assert.Equal("", Global.env.env.RAMType)
        If Not Directory.Exists("/sys/devices/system/edac/mc") Then
            Assert.Equal({0, 0, 0}, {Global.env.env.RAMTotalModulesAvailable, Global.env.env.RAMNumberOfModulesUsed, Global.env.env.RAMFrequency})
        End If
    End Sub

    <Fact>
    Public Sub BoardAndGpuAreEmptyWhereTheMachineHasNone()
        Dim dmi = "/sys/class/dmi/id/"
        ' When a board file is absent, the expected value is "".
        Assert.Equal(If(File.Exists(dmi & "board_vendor"), File.ReadAllText(dmi & "board_vendor").Trim(), ""), Global.env.env.MoboBrand)
        Assert.Equal(If(File.Exists(dmi & "board_name"), File.ReadAllText(dmi & "board_name").Trim(), ""), Global.env.env.MoboModel)
        ' Split of "" yields one empty element, so an empty brand gives an empty short brand
        ' rather than an error.
        Assert.Equal(Global.env.env.MoboBrand.Split(" "c)(0), Global.env.env.MoboBrandShort)
        ' A PCI class beginning 0x03 marks a display controller. Any such device makes "PCI" the
        ' expected GPU bus.
        Dim display = Directory.GetDirectories("/sys/bus/pci/devices").Any(Function(d) File.ReadAllText(d & "/class").StartsWith("0x03"))
        Dim gpu = Global.env.env.GPU
        Assert.Equal(If(display, "PCI", ""), gpu.GPUBus)
        ' When a display device is present, only the bus is checked.
        If Not display Then
            Assert.Equal("", gpu.GPUModel & gpu.GPUBrandName & gpu.GPUBrandShortName)
            Assert.Equal(0L, gpu.DedicatedVideoMemory)
        End If
    End Sub

    <Fact>
    Public Sub SocketComesFromTheCatalogueElseFromTheCsvInTheGivenFolder()
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "env-" & Guid.NewGuid().ToString("N"))).FullName
        Try
            ' Called without a CSV path, this is the catalogue's own answer.
            Dim catalogued = CpuSocketCatalog.GetSocketName(Global.env.env.CPUModel)
            ' The folder holds no CPUSockets.csv yet, so CPUSocket must agree with the catalogue.
            Assert.Equal(catalogued, Global.env.env.CPUSocket(dir))
            ' The first line is passed over unless the model contains "Some Other CPU". The second
            ' line's entry is this machine's model, so it matches as long as the model holds no
            ' comma.
            File.WriteAllLines(Path.Combine(dir, "CPUSockets.csv"), {"Some Other CPU,AM1", Global.env.env.CPUModel & ",TestSocket"})
            ' The CSV is read only when the catalogue answers "Unknown Or Not Parsed". A
            ' catalogued or ambiguous answer stays as it is.
            Assert.Equal(If(catalogued = "Unknown Or Not Parsed", "TestSocket", catalogued), Global.env.env.CPUSocket(dir))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
