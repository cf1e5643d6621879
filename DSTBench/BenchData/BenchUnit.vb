''' <summary>
''' The machine as registered at the bench service: the constructor sends the machine's values and
''' keeps the IDs the service gives back (the unit, its OS and its OS build). When the service can't
''' be reached the unit keeps the ID it was given.
''' </summary>
Public Class BenchUnit

    ''' <summary>
    ''' Kept exactly as passed in; the service's answer never replaces it.
    ''' </summary>
    Public Property dba_dbd_ID As Long
    ''' <summary>
    ''' Starts as the value passed in and is replaced by the service's "env" answer when
    ''' registration succeeds.
    ''' </summary>
    Public Property dba_dbd_env_ID As Long
    ''' <summary>
    ''' Left at 0 when the service can't be reached, since only a successful answer sets this field
    ''' and the next one.
    ''' </summary>
    Public Property dba_enu_osm_ID As Long
    Public Property dba_enu_osm_com_ID As Long

    Public Sub New(dba_dbd_ID As Long, dba_dbd_env_ID As Long, dba_dbd_Email As String, ComputerSerial As String, dbd_Serial As String,
                   PublicIP As String, PrivateIP As String, CPUSocket As String, CPUModel As String,
                   IsCPU16b As Boolean, IsCPU32b As Boolean, IsCPU64b As Boolean, CPUBrand As String, CPUBrandShort As String,
                   Chipset As String, ChipsetManufacturer As String, ChipsetManufacturerShort As String,
                   MoboModel As String, MoboBrand As String, MoboBrandShort As String, MotherboardTotalSockets As Integer,
                   OSName As String, OsVersionMajor As Integer, OsVersionMinor As Integer, OSCompilation As String, OSBuild As String, OSFeatureUpdateVersion As String,
                   GPUBus As String, GPUModel As String, GPUBrandName As String, GPUBrandShortName As String, GPUMemoryKB As Long,
                   RAMType As String, RAMTypeSMBiosCode As Integer, RAMTotalKB As Long, RAMTotalModulesAvailable As Integer, RAMNumberOfModulesUsed As Integer,
                   RAMLatency As Double, RAMFrequencyHalf As Integer, RAMFrequency As Integer, RAMBandwidth As Double)
        ' Set before the Try so both IDs hold even when the request throws.
        Me.dba_dbd_ID = dba_dbd_ID
        Me.dba_dbd_env_ID = dba_dbd_env_ID
        Try
            ' Sends every constructor argument as one array, in parameter order. The caught
            ' WebException covers both Send and Answer; any other exception leaves the
            ' constructor.
            Dim values = ServiceClient.Answer(ServiceClient.Send("register", ServiceClient.Encode(GetType(BenchUnit), {dba_dbd_ID, dba_dbd_env_ID, dba_dbd_Email, ComputerSerial, dbd_Serial,
                   PublicIP, PrivateIP, CPUSocket, CPUModel, IsCPU16b, IsCPU32b, IsCPU64b, CPUBrand, CPUBrandShort,
                   Chipset, ChipsetManufacturer, ChipsetManufacturerShort, MoboModel, MoboBrand, MoboBrandShort, MotherboardTotalSockets,
                   OSName, OsVersionMajor, OsVersionMinor, OSCompilation, OSBuild, OSFeatureUpdateVersion,
                   GPUBus, GPUModel, GPUBrandName, GPUBrandShortName, GPUMemoryKB,
                   RAMType, RAMTypeSMBiosCode, RAMTotalKB, RAMTotalModulesAvailable, RAMNumberOfModulesUsed,
                   RAMLatency, RAMFrequencyHalf, RAMFrequency, RAMBandwidth})))
            ' Each answer value goes through CLng, so the service may return it as a number or as
            ' a numeric string.
            Me.dba_dbd_env_ID = CLng(values("env"))
            dba_enu_osm_ID = CLng(values("osm"))
            dba_enu_osm_com_ID = CLng(values("com"))
        Catch ex As Net.WebException
        End Try
    End Sub
End Class
