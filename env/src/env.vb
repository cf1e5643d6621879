''' <summary>
''' The machine's CPU, board, operating system, GPU and memory, read through WMI on every call.
''' A value WMI does not give comes back as "" or 0.
''' </summary>
Public NotInheritable Class env

    Private Sub New()
    End Sub

    ''' <summary>The first video controller, as Win32_VideoController gives it.</summary>
    Public NotInheritable Class GPUInfo
        Public ReadOnly GPUBus, GPUModel, GPUBrandName, GPUBrandShortName As String
        Public ReadOnly DedicatedVideoMemory As Long

        Friend Sub New(pnpDeviceId As String, model As String, brand As String, ram As Long)
            ' "PCI\VEN_10DE&DEV_..." gives the bus "PCI".
            GPUBus = pnpDeviceId.Split("\"c)(0)
            GPUModel = model
            GPUBrandName = brand
            GPUBrandShortName = brand.Split(" "c)(0)
            DedicatedVideoMemory = ram
        End Sub
    End Class

    ' CPUID vendor strings, as Win32_Processor.Manufacturer gives them, with the maker's name and short name.
    Private Shared ReadOnly CpuVendors As New Dictionary(Of String, String()) From {
        {"GenuineIntel", {"Intel Corporation", "Intel"}},
        {"AuthenticAMD", {"Advanced Micro Devices, Inc.", "AMD"}},
        {"CentaurHauls", {"Centaur Technology", "Centaur"}}}

    ''' <summary>The values of one property in every instance of a WMI class.</summary>
    Private Shared Function Wmi(cls As String, prop As String) As List(Of Object)
        Dim values As New List(Of Object)
        Using searcher As New ManagementObjectSearcher(String.Format("SELECT {0} FROM {1}", prop, cls))
            For Each mo As ManagementObject In searcher.Get()
                values.Add(mo(prop))
            Next
        End Using
        Return values
    End Function

    ''' <summary>The first instance's value as text; "" when there is no instance or no value.</summary>
    Private Shared Function First(cls As String, prop As String) As String
        Return If(Wmi(cls, prop).Select(Function(v) CStr(v)).FirstOrDefault(), "").Trim()
    End Function

    ''' <summary>
    ''' The socket from the catalogue, or from the file CPUSockets.csv (model,socket per line) in the
    ''' given folder when the catalogue has none.
    ''' </summary>
    Public Shared Function CPUSocket(path As String) As String
        Return CpuSocketCatalog.GetSocketName(CPUModel, IO.Path.Combine(path, "CPUSockets.csv"))
    End Function

    Public Shared ReadOnly Property CPUModel As String
        Get
            Return First("Win32_Processor", "Name")
        End Get
    End Property

    Public Shared ReadOnly Property CPUBrand As String
        Get
            Dim vendor As String = First("Win32_Processor", "Manufacturer")
            Return If(CpuVendors.ContainsKey(vendor), CpuVendors(vendor)(0), vendor)
        End Get
    End Property

    Public Shared ReadOnly Property CPUBrandShort As String
        Get
            Dim vendor As String = First("Win32_Processor", "Manufacturer")
            Return If(CpuVendors.ContainsKey(vendor), CpuVendors(vendor)(1), vendor.Split(" "c)(0))
        End Get
    End Property

    Public Shared ReadOnly Property IsCPU16b As Boolean
        Get
            Return First("Win32_Processor", "DataWidth") = "16"
        End Get
    End Property

    Public Shared ReadOnly Property IsCPU32b As Boolean
        Get
            Return First("Win32_Processor", "DataWidth") = "32"
        End Get
    End Property

    Public Shared ReadOnly Property IsCPU64b As Boolean
        Get
            Return First("Win32_Processor", "DataWidth") = "64"
        End Get
    End Property

    Public Shared Function GetCurrentCpuMhz() As Integer
        Return CInt(Val(First("Win32_Processor", "CurrentClockSpeed")))
    End Function

    Public Shared ReadOnly Property MoboModel As String
        Get
            Return First("Win32_BaseBoard", "Product")
        End Get
    End Property

    Public Shared ReadOnly Property MoboBrand As String
        Get
            Return First("Win32_BaseBoard", "Manufacturer")
        End Get
    End Property

    Public Shared ReadOnly Property MoboBrandShort As String
        Get
            Return MoboBrand.Split(" "c)(0)
        End Get
    End Property

    Public Shared ReadOnly Property MotherboardTotalSockets As Integer
        Get
            Return CInt(Val(First("Win32_ComputerSystem", "NumberOfProcessors")))
        End Get
    End Property

    Public Shared ReadOnly Property OSName As String
        Get
            Return First("Win32_OperatingSystem", "Caption")
        End Get
    End Property

    Public Shared ReadOnly Property OsVersionMajor As Integer
        Get
            Return CInt(Val(OSCompilation.Split("."c)(0)))
        End Get
    End Property

    Public Shared ReadOnly Property OsVersionMinor As Integer
        Get
            Return CInt(Val(OSCompilation.Split("."c).ElementAtOrDefault(1)))
        End Get
    End Property

    ''' <summary>The full version, such as "10.0.19045".</summary>
    Public Shared ReadOnly Property OSCompilation As String
        Get
            Return First("Win32_OperatingSystem", "Version")
        End Get
    End Property

    Public Shared ReadOnly Property OSBuild As String
        Get
            Return First("Win32_OperatingSystem", "BuildNumber")
        End Get
    End Property

    ''' <summary>
    ''' The feature update, such as "22H2". WMI does not hold it, so it comes from the registry, where
    ''' older builds keep it as ReleaseId.
    ''' </summary>
    Public Shared ReadOnly Property OSFeatureUpdateVersion As String
        Get
            Const key As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion"
            Return CStr(If(Microsoft.Win32.Registry.GetValue(key, "DisplayVersion", Nothing), If(Microsoft.Win32.Registry.GetValue(key, "ReleaseId", Nothing), "")))
        End Get
    End Property

    Public Shared ReadOnly Property GPU As GPUInfo
        Get
            Return New GPUInfo(First("Win32_VideoController", "PNPDeviceID"), First("Win32_VideoController", "Name"),
                               First("Win32_VideoController", "AdapterCompatibility"), CLng(Val(First("Win32_VideoController", "AdapterRAM"))))
        End Get
    End Property

    Public Shared ReadOnly Property RAMTypeSMBiosCode As Integer
        Get
            Return CInt(Val(First("Win32_PhysicalMemory", "SMBIOSMemoryType")))
        End Get
    End Property

    ''' <summary>The SMBIOS memory type's name; "" for an unknown or missing type.</summary>
    Public Shared ReadOnly Property RAMType As String
        Get
            Select Case RAMTypeSMBiosCode
                Case 20 : Return "DDR"
                Case 21 : Return "DDR2"
                Case 22 : Return "DDR2 FB-DIMM"
                Case 24 : Return "DDR3"
                Case 26 : Return "DDR4"
                Case 27 : Return "LPDDR"
                Case 28 : Return "LPDDR2"
                Case 29 : Return "LPDDR3"
                Case 30 : Return "LPDDR4"
                Case 34 : Return "DDR5"
                Case 35 : Return "LPDDR5"
                Case Else : Return ""
            End Select
        End Get
    End Property

    ''' <summary>Bytes of physical memory.</summary>
    Public Shared ReadOnly Property RAMTotal As Long
        Get
            Return CLng(Val(First("Win32_ComputerSystem", "TotalPhysicalMemory")))
        End Get
    End Property

    ''' <summary>Memory slots on the board.</summary>
    Public Shared ReadOnly Property RAMTotalModulesAvailable As Integer
        Get
            Return Wmi("Win32_PhysicalMemoryArray", "MemoryDevices").Sum(Function(v) CInt(Val(CStr(v))))
        End Get
    End Property

    Public Shared ReadOnly Property RAMNumberOfModulesUsed As Integer
        Get
            Return Wmi("Win32_PhysicalMemory", "Capacity").Count
        End Get
    End Property

    ''' <summary>MHz of the first module.</summary>
    Public Shared ReadOnly Property RAMFrequency As Integer
        Get
            Return CInt(Val(First("Win32_PhysicalMemory", "Speed")))
        End Get
    End Property

End Class
