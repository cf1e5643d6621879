Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Looks for the board chipset among PCI device instance ids from SetupAPI. Only ids listed in
''' ChipNames (Intel) or in ReadInfo's AMD and NVIDIA lists count as a match. If none matches, the
''' socket catalogue is used, and only when it names exactly one chipset. All state is shared and
''' read-only after type initialisation.
''' </summary>
Public Class CpuChipsetDetector

    ' -------- APIs nativas --------
    Private Const DIGCF_PRESENT As Integer = &H2
    ''' <summary>
    ''' Combined with DIGCF_PRESENT, this flag gives &amp;H6. With a null class GUID, it asks
    ''' SetupDiGetClassDevs for devices of every setup class, and DIGCF_PRESENT keeps only devices
    ''' that are present now. The set therefore holds display, storage, USB, ACPI and system devices
    ''' alike, and the scan loops must filter them by id text.
    ''' </summary>
    Private Const DIGCF_ALLCLASSES As Integer = &H4

    ''' <summary>
    ''' The field order and types must match the native SP_DEVINFO_DATA exactly. Reserved must stay
    ''' IntPtr so that the size is right on both 32-bit and 64-bit processes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure SP_DEVINFO_DATA
        ''' <summary>
        ''' SetupAPI checks this field against the size it expects for the structure. Each scan loop
        ''' fills it from Marshal.SizeOf before calling SetupDiEnumDeviceInfo. A wrong value makes
        ''' that call fail, and the loops read a failure as the end of the list, so they would stop
        ''' at index zero having examined nothing.
        ''' </summary>
        Public cbSize As Integer
        ''' <summary>
        ''' A Guid is 16 bytes, which matches the native GUID layout. The enumeration call fills it,
        ''' but this class never reads it back.
        ''' </summary>
        Public ClassGuid As Guid
        ''' <summary>
        ''' The enumeration call fills this with the device instance handle. This class never reads
        ''' it, but it must stay a 32-bit field so that Reserved starts at the offset the native
        ''' side expects.
        ''' </summary>
        Public DevInst As Integer
        ''' <summary>
        ''' The first three fields take 4 + 16 + 4 = 24 bytes. In a 32-bit process, a four-byte
        ''' Reserved gives 28. In a 64-bit process, 24 is already a multiple of eight, so an
        ''' eight-byte Reserved follows with no padding and gives 32. A fixed Integer here would
        ''' make the 64-bit size wrong.
        ''' </summary>
        Public Reserved As IntPtr
    End Structure

    ''' <summary>
    ''' CharSet.Unicode makes the marshaller bind the wide-character export and pass Enumerator as
    ''' UTF-16. A Nothing enumerator places no enumerator restriction on the set.
    ''' </summary>
    <DllImport("setupapi.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="SetupDiGetClassDevs")>
    Private Shared Function SetupDiGetClassDevs(ClassGuid As IntPtr, Enumerator As String, hwndParent As IntPtr, Flags As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' Fills DeviceInfoData for the element at the zero-based MemberIndex. ByRef passes the
    ''' structure both ways, so cbSize goes in and the filled fields come back. Once MemberIndex
    ''' passes the last element, SetupAPI returns False, and the scan loops treat that as the end of
    ''' the set.
    ''' </summary>
    <DllImport("setupapi.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="SetupDiEnumDeviceInfo")>
    Private Shared Function SetupDiEnumDeviceInfo(DeviceInfoSet As IntPtr, MemberIndex As Integer, ByRef DeviceInfoData As SP_DEVINFO_DATA) As Boolean
    End Function

    ''' <summary>
    ''' The StringBuilder is marshalled as a writable UTF-16 buffer. DeviceInstanceIdSize and
    ''' RequiredSize are both counted in characters.
    ''' </summary>
    <DllImport("setupapi.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="SetupDiGetDeviceInstanceId")>
    Private Shared Function SetupDiGetDeviceInstanceId(
        DeviceInfoSet As IntPtr,
        ByRef DeviceInfoData As SP_DEVINFO_DATA,
        DeviceInstanceId As StringBuilder,
        DeviceInstanceIdSize As Integer,
        ByRef RequiredSize As Integer) As Boolean
    End Function

    ''' <summary>
    ''' This takes no string arguments, so no CharSet is needed. It must be called exactly once for
    ''' each list handle that was opened.
    ''' </summary>
    <DllImport("setupapi.dll", SetLastError:=True, EntryPoint:="SetupDiDestroyDeviceInfoList")>
    Private Shared Function SetupDiDestroyDeviceInfoList(DeviceInfoSet As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Only SupportedChipsets returns this list, and only as a copy. It is kept separately from the
    ''' socket map and ChipNames, and nothing checks the three against each other.
    ''' </summary>
    Private Shared ReadOnly AllChipsets() As String = {"3200",
                                                       "3420",
                                                       "3450",
                                                       "420ZX",
                                                       "430FX",
                                                       "430HX",
                                                       "430LX",
                                                       "430NX",
                                                       "430TX",
                                                       "430VX",
                                                       "440BX",
                                                       "440EX",
                                                       "440FX",
                                                       "440GX",
                                                       "440LX",
                                                       "440MX",
                                                       "440ZX",
                                                       "450GX",
                                                       "450NX",
                                                       "480X (RD480)",
                                                       "498",
                                                       "5000P",
                                                       "5000V",
                                                       "5000X",
                                                       "501",
                                                       "5100",
                                                       "530",
                                                       "540",
                                                       "5400",
                                                       "5500",
                                                       "5520",
                                                       "5571",
                                                       "5591",
                                                       "5597",
                                                       "570X (RD570)",
                                                       "580X (RD580)",
                                                       "620",
                                                       "630",
                                                       "630e",
                                                       "635",
                                                       "635T",
                                                       "645",
                                                       "645DX",
                                                       "648",
                                                       "648FX",
                                                       "649",
                                                       "650",
                                                       "650GX",
                                                       "651",
                                                       "655",
                                                       "655FX",
                                                       "655TX",
                                                       "661FX",
                                                       "661GX",
                                                       "662",
                                                       "671",
                                                       "672",
                                                       "690G (RS690)",
                                                       "690V (RS690)",
                                                       "730",
                                                       "7300",
                                                       "735",
                                                       "740",
                                                       "740G",
                                                       "741",
                                                       "741GX",
                                                       "745",
                                                       "746",
                                                       "746FX",
                                                       "748",
                                                       "7500",
                                                       "751",
                                                       "755",
                                                       "756",
                                                       "760",
                                                       "760G",
                                                       "760GX",
                                                       "760MP",
                                                       "760MPX",
                                                       "761",
                                                       "761GX",
                                                       "770",
                                                       "780G",
                                                       "780V",
                                                       "785G",
                                                       "785GX",
                                                       "790FX",
                                                       "790GX",
                                                       "790X",
                                                       "810",
                                                       "810-DC100",
                                                       "810E",
                                                       "810E2",
                                                       "8111",
                                                       "815",
                                                       "815E",
                                                       "815EM",
                                                       "815EP",
                                                       "815G",
                                                       "815P",
                                                       "820",
                                                       "82801IR",
                                                       "82C391/392",
                                                       "830M",
                                                       "830MP",
                                                       "840",
                                                       "845",
                                                       "845D",
                                                       "845E",
                                                       "845G",
                                                       "845GE",
                                                       "845GL",
                                                       "845GV",
                                                       "845PE",
                                                       "845S",
                                                       "848P",
                                                       "850",
                                                       "850E",
                                                       "852GM",
                                                       "855GM",
                                                       "855GME",
                                                       "855PM",
                                                       "85C496",
                                                       "860",
                                                       "865G",
                                                       "865GV",
                                                       "865P",
                                                       "865PE",
                                                       "870",
                                                       "875P",
                                                       "880G",
                                                       "8881",
                                                       "8890",
                                                       "890FX",
                                                       "890GX",
                                                       "910GML",
                                                       "915G",
                                                       "915GL",
                                                       "915GM",
                                                       "915GMS",
                                                       "915GV",
                                                       "915P",
                                                       "915PL",
                                                       "915PM",
                                                       "925X",
                                                       "925XE",
                                                       "940GML",
                                                       "943GML",
                                                       "945G",
                                                       "945GC",
                                                       "945GM/E",
                                                       "945GMS",
                                                       "945GSE",
                                                       "945GT",
                                                       "945GZ",
                                                       "945P",
                                                       "945PL",
                                                       "945PM",
                                                       "946GZ",
                                                       "955X",
                                                       "970",
                                                       "975X",
                                                       "990FX",
                                                       "990X",
                                                       "A320",
                                                       "A40",
                                                       "A45",
                                                       "A50M",
                                                       "A520",
                                                       "A55",
                                                       "A58",
                                                       "A60M",
                                                       "A620",
                                                       "A68H",
                                                       "A70M",
                                                       "A75",
                                                       "A76M",
                                                       "A78",
                                                       "A800N (M1683)",
                                                       "A85X",
                                                       "A88X",
                                                       "A8XN (M1681)",
                                                       "Aladdin 7",
                                                       "Aladdin IV",
                                                       "Aladdin P4 (M1671)",
                                                       "Aladdin Pro 5T",
                                                       "Aladdin Pro II",
                                                       "Aladdin V",
                                                       "Alder Lake SoC",
                                                       "Apollo Lake SoC",
                                                       "Apollo Master (VT82C575M)",
                                                       "Apollo MVP3 (VT82C598AT)",
                                                       "Apollo MVP4 (VT8501)",
                                                       "Apollo Pro (VT82C691)",
                                                       "Apollo Pro 133 (VT82C693A)",
                                                       "Apollo Pro 133A (VT82C694X)",
                                                       "Apollo Pro 133T (VT82C694T)",
                                                       "Apollo Pro 266 (VT8633)",
                                                       "Apollo Pro 266T (VT8653)",
                                                       "Apollo Pro+ (VT82C693)",
                                                       "Apollo VP3 (VT82C597)",
                                                       "Apollo VPX (VT82C580VPX)",
                                                       "Apollo VPX/97 (VT82C595)",
                                                       "Arrow Lake SoC",
                                                       "B150",
                                                       "B250",
                                                       "B350",
                                                       "B360",
                                                       "B365",
                                                       "B43",
                                                       "B450",
                                                       "B460",
                                                       "B550",
                                                       "B560",
                                                       "B65",
                                                       "B650",
                                                       "B650E",
                                                       "B660",
                                                       "B75",
                                                       "B760",
                                                       "B840",
                                                       "B85",
                                                       "B850",
                                                       "B860",
                                                       "Bay Trail",
                                                       "BCM2835",
                                                       "Braswell",
                                                       "Broadwell",
                                                       "C202",
                                                       "C204",
                                                       "C206",
                                                       "C216",
                                                       "C222",
                                                       "C224",
                                                       "C226",
                                                       "C232",
                                                       "C236",
                                                       "C242",
                                                       "C246",
                                                       "C252",
                                                       "C256",
                                                       "C262",
                                                       "C422",
                                                       "C602",
                                                       "C604",
                                                       "C606",
                                                       "C610",
                                                       "C612",
                                                       "C620A",
                                                       "C621",
                                                       "C621A",
                                                       "C622",
                                                       "C624",
                                                       "C741",
                                                       "Carrizo FCH",
                                                       "Cherry Trail",
                                                       "CLE266 (VT8622/3)",
                                                       "CM236",
                                                       "CM238",
                                                       "CM246",
                                                       "CN400",
                                                       "CN700",
                                                       "CN896",
                                                       "Coffee Lake SoC",
                                                       "Comet Lake SoC",
                                                       "CrossFire Xpress 1600 (RD480)",
                                                       "CrossFire Xpress 3200 (RD580)",
                                                       "CS5530",
                                                       "E7205",
                                                       "E7210",
                                                       "E7221",
                                                       "E7230",
                                                       "E7320",
                                                       "E7500",
                                                       "E7501",
                                                       "E7505",
                                                       "E7520",
                                                       "E7525",
                                                       "EPYC 9000 SoC",
                                                       "FINALi 486 (M1489)",
                                                       "G31",
                                                       "G33",
                                                       "G35",
                                                       "G41",
                                                       "G43",
                                                       "G45",
                                                       "G965",
                                                       "GeForce 320M",
                                                       "GeForce 6100",
                                                       "GeForce 6150",
                                                       "GeForce 6150LE",
                                                       "GeForce 6150SE",
                                                       "GeForce 8300",
                                                       "GeForce 9100M-G",
                                                       "GeForce 9300",
                                                       "GeForce 9400",
                                                       "Gemini Lake SoC",
                                                       "Geode IMC",
                                                       "GL40",
                                                       "GL960",
                                                       "GM45",
                                                       "GM965",
                                                       "Grand Champion HE",
                                                       "Grand Champion LE",
                                                       "Grand Champion SL",
                                                       "GS45",
                                                       "H110",
                                                       "H170",
                                                       "H270",
                                                       "H310",
                                                       "H370",
                                                       "H410",
                                                       "H470",
                                                       "H510",
                                                       "H55",
                                                       "H57",
                                                       "H570",
                                                       "H61",
                                                       "H610",
                                                       "H67",
                                                       "H670",
                                                       "H77",
                                                       "H770",
                                                       "H81",
                                                       "H87",
                                                       "H97",
                                                       "Haswell",
                                                       "HM170",
                                                       "HM175",
                                                       "HM370",
                                                       "HM470",
                                                       "HM55",
                                                       "HM57",
                                                       "HM570",
                                                       "HM65",
                                                       "HM67",
                                                       "HM70",
                                                       "HM75",
                                                       "HM76",
                                                       "HM77",
                                                       "HM770",
                                                       "HM86",
                                                       "HM87",
                                                       "HM870",
                                                       "Hudson-M1",
                                                       "Ice Lake SoC",
                                                       "ID1E5D",
                                                       "IGP 320 (A3)",
                                                       "IGP 320M (U3)",
                                                       "IGP 340 (RS200)",
                                                       "IGP 340M (RS200M)",
                                                       "ION",
                                                       "Jasper Lake SoC",
                                                       "K12",
                                                       "K15",
                                                       "K16",
                                                       "K8M400",
                                                       "K8M800",
                                                       "K8M890",
                                                       "K8M890CE",
                                                       "K8T800",
                                                       "K8T800 Pro",
                                                       "K8T890",
                                                       "K8T900",
                                                       "Kabini FCH",
                                                       "Kaby Lake SoC",
                                                       "KLE133 (VT8361)",
                                                       "KM133A (VT8365A)",
                                                       "KM266 (VT8375)",
                                                       "KM266 Pro",
                                                       "KM400 (VT8378)",
                                                       "KM400A (VT8377A)",
                                                       "KN133 (VT8362)",
                                                       "KN266",
                                                       "KT133 (VT8363)",
                                                       "KT133A (VT8363A)",
                                                       "KT133E (VT8363E)",
                                                       "KT266 (VT8366)",
                                                       "KT266A (VT8366A)",
                                                       "KT333 (VT8367)",
                                                       "KT400 (VT8368)",
                                                       "KT400A (VT8377A)",
                                                       "KT600 (VT8377)",
                                                       "KT880 (VT8379)",
                                                       "KX-7000 SoC",
                                                       "KX133 (VT8371)",
                                                       "Lunar Lake Soc",
                                                       "Lynx Point-LP",
                                                       "M1217",
                                                       "M1533",
                                                       "M1689",
                                                       "M1695",
                                                       "M1697",
                                                       "M690 (RS690M)",
                                                       "M780G",
                                                       "M880G",
                                                       "MagiK 1 (M1647)",
                                                       "Meteor Lake SoC",
                                                       "nForce 220-D",
                                                       "nForce 3 150",
                                                       "nForce 3 250",
                                                       "nForce 3 Pro 150",
                                                       "nForce 3 Pro 250Gb",
                                                       "nForce 3 Ultra",
                                                       "nForce 4 (-4x)",
                                                       "nForce 4 SLI",
                                                       "nForce 4 SLI Intel Edition",
                                                       "nForce 4 SLI x16",
                                                       "nForce 4 SLI x16 Intel Edition",
                                                       "nForce 4 Ultra",
                                                       "nForce 415-D",
                                                       "nForce 420-D",
                                                       "nForce 500",
                                                       "nForce 500 SLI",
                                                       "nForce 500 Ultra",
                                                       "nForce 520",
                                                       "nForce 520 LE",
                                                       "nForce 550",
                                                       "nForce 560",
                                                       "nForce 560 SLI",
                                                       "nForce 570 LT SLI",
                                                       "nForce 570 SLI",
                                                       "nForce 570 Ultra",
                                                       "nForce 590 SLI",
                                                       "nForce 610i",
                                                       "nForce 630a",
                                                       "nForce 630i",
                                                       "nForce 650i SLI",
                                                       "nForce 650i Ultra",
                                                       "nForce 680a SLI",
                                                       "nForce 680i LT SLI",
                                                       "nForce 680i SLI",
                                                       "nForce 710a (GeForce 8100)",
                                                       "nForce 720a (GeForce 8200)",
                                                       "nForce 720D",
                                                       "nForce 730a (GeForce 8300)",
                                                       "nForce 730i",
                                                       "nForce 740a SLI",
                                                       "nForce 740i SLI",
                                                       "nForce 750a SLI",
                                                       "nForce 750i SLI",
                                                       "nForce 780a SLI",
                                                       "nForce 780i SLI",
                                                       "nForce 790i SLI",
                                                       "nForce 790i Ultra SLI",
                                                       "nForce 8200M",
                                                       "nForce 980a SLI",
                                                       "nForce Professional 2200",
                                                       "nForce Professional 3400",
                                                       "nForce Professional 3600",
                                                       "nForce2 400",
                                                       "nForce2 IGP",
                                                       "nForce2 SPP",
                                                       "nForce2 Ultra 400",
                                                       "nForce3 250",
                                                       "NM10",
                                                       "NM70",
                                                       "P31",
                                                       "P35",
                                                       "P43",
                                                       "P45",
                                                       "P4M266 (VT8751)",
                                                       "P4M266A (VT8753)",
                                                       "P4M800",
                                                       "P4M800Pro",
                                                       "P4M880",
                                                       "P4M890",
                                                       "P4M900",
                                                       "P4X266",
                                                       "P4X266A",
                                                       "P4X266E",
                                                       "P4X400 (VT8754)",
                                                       "P4X533",
                                                       "P55",
                                                       "P67",
                                                       "P965",
                                                       "Panther Lake Soc",
                                                       "PLE133 (VT8601A)",
                                                       "PLE133T (VT8601T)",
                                                       "PM133 (VT8605)",
                                                       "PM45",
                                                       "PM55",
                                                       "PM800",
                                                       "PM880",
                                                       "PM965",
                                                       "PT800",
                                                       "PT880",
                                                       "PT880 Pro",
                                                       "PT880 Ultra",
                                                       "PT890",
                                                       "Q150",
                                                       "Q170",
                                                       "Q270",
                                                       "Q33",
                                                       "Q35",
                                                       "Q370",
                                                       "Q43",
                                                       "Q45",
                                                       "Q470",
                                                       "Q57",
                                                       "Q570",
                                                       "Q65",
                                                       "Q67",
                                                       "Q670",
                                                       "Q75",
                                                       "Q77",
                                                       "Q87",
                                                       "Q870",
                                                       "Q965",
                                                       "QM57",
                                                       "QM67",
                                                       "QM77",
                                                       "QM87",
                                                       "QS57",
                                                       "QS67",
                                                       "QS77",
                                                       "Quadro FX470",
                                                       "R680E",
                                                       "Radeon 380 IGP",
                                                       "Radeon 9000 Pro IGP (RC350)",
                                                       "Radeon 9100 IGP (RS300)",
                                                       "Radeon 9100 Pro IGP (RS350)",
                                                       "Radeon Xpress 1100 (RS482)",
                                                       "Radeon Xpress 1150 (Intel)",
                                                       "Radeon Xpress 1150 (RS485)",
                                                       "Radeon Xpress 1250 (RS600)",
                                                       "Radeon Xpress 200 (RS480)",
                                                       "Radeon Xpress 200M (RS480M)",
                                                       "Radeon Xpress 200P (RX480)",
                                                       "Radeon Xpress 3200 (RD600)",
                                                       "Raptor Lake SoC",
                                                       "RS780",
                                                       "RX330",
                                                       "Ryzen SoC",
                                                       "Sandy Bridge",
                                                       "SB820M",
                                                       "ServerSet III LE",
                                                       "Skylake SoC",
                                                       "SR5650",
                                                       "SR5670",
                                                       "SR5690",
                                                       "Tiger Lake SoC",
                                                       "Transmeta SoC",
                                                       "TRX40",
                                                       "TRX50",
                                                       "UM77",
                                                       "Unknown Or Not Parsed",
                                                       "US15W",
                                                       "Vortex86DX",
                                                       "VX800",
                                                       "VX900",
                                                       "W480",
                                                       "W580",
                                                       "W680",
                                                       "W790",
                                                       "W890",
                                                       "Whiskey Lake SoC",
                                                       "WildCat Lake Soc",
                                                       "WM490",
                                                       "WM590",
                                                       "WRX80",
                                                       "WRX90",
                                                       "X299",
                                                       "X300",
                                                       "X370",
                                                       "X38",
                                                       "X399",
                                                       "X470",
                                                       "X48",
                                                       "X570",
                                                       "X58",
                                                       "X600",
                                                       "X670",
                                                       "X670Extreme",
                                                       "X79",
                                                       "X870",
                                                       "X870E",
                                                       "X99",
                                                       "Xeon 6000 SOC",
                                                       "Z170",
                                                       "Z270",
                                                       "Z370",
                                                       "Z390",
                                                       "Z490",
                                                       "Z490 (AMD)",
                                                       "Z590",
                                                       "Z68",
                                                       "Z690",
                                                       "Z75",
                                                       "Z77",
                                                       "Z790",
                                                       "Z87",
                                                       "Z890",
                                                       "Z97"}

    ''' <summary>
    ''' Shared fields initialise in declaration order when the type is first used. This map is built
    ''' once and never changed, and lookups only ever hand out clones of its arrays.
    ''' </summary>
    Private Shared ReadOnly SocketChipsetMap As Dictionary(Of String, String()) = BuildSocketChipsetMap()

    ' Chip names for PCI root ids
    Private Shared ReadOnly ChipNames As Dictionary(Of String, String) = BuildChipNames()

    ''' <summary>
    ''' Each read allocates a new array that holds every element, so reading this inside a loop
    ''' costs a full copy each time. The order is the declaration order of AllChipsets, and the
    ''' getter does not sort it.
    ''' </summary>
    Public Shared ReadOnly Property SupportedChipsets As String()
        Get
            ' The clone stops callers from reordering or overwriting the shared array. A shallow
            ' copy is enough because strings are immutable.
            Return DirectCast(AllChipsets.Clone(), String())
        End Get
    End Property

    ''' <summary>
    ''' Returns a copy, so callers cannot change the shared catalogue. Nothing, an unknown socket
    ''' and a blank name all give an empty array, never Nothing. Surrounding spaces are trimmed, and
    ''' case is ignored.
    ''' </summary>
    Public Shared Function GetChipsetsForSocket(socket As String) As String()
        ' Trim would throw on Nothing, so Nothing is answered first. New String(-1) {} declares an
        ' upper bound of -1, which is a zero-length array and not Nothing.
        If socket Is Nothing Then Return New String(-1) {}

        ' TryGetValue sets this to the stored array on success and leaves it Nothing otherwise. It
        ' is read only on the success path.
        Dim chipsets As String() = Nothing
        ' Trim removes only leading and trailing white space, so inner spacing must match a key
        ' exactly. Example: " am4 " finds "AM4", but "A(462)" misses "A (462)" and "LGA1151v2"
        ' misses "LGA1151 v2". An empty or all-space socket trims to "", which is not a key.
        If SocketChipsetMap.TryGetValue(socket.Trim(), chipsets) Then
            ' Clone makes a new array that holds the same strings, so a caller writing into the
            ' result leaves the map untouched. Example: "unknown" returns the one-element array
            ' {"unknown"}, and "8" returns {"440FX", "450GX"}.
            Return DirectCast(chipsets.Clone(), String())
        End If

        ' Any trimmed name that is not a key ends here. Callers get Length 0 rather than Nothing
        ' and can test Length directly, as both scan methods do.
        Return New String(-1) {}
    End Function

    ''' <summary>
    ''' Dictionary key order is not guaranteed, so keys are sorted here without regard to case.
    ''' Example: "1/2/3" comes before "370", and "AM2" before "AM2+".
    ''' </summary>
    Public Shared Function GetAllSockets() As String()
        ' The array is sized from Count, so its upper bound is Count - 1, and CopyTo fills it from
        ' index 0. The map never changes after initialisation, so Count and the key set cannot
        ' drift apart between these two lines.
        Dim result(SocketChipsetMap.Count - 1) As String
        SocketChipsetMap.Keys.CopyTo(result, 0)
        ' OrdinalIgnoreCase compares character codes after case folding, not numbers. Example:
        ' "LGA7529" sorts before "LGA775" because '5' is below '7'. "BGA2833" sorts before
        ' "BGA352" because '2' is below '3'. "SP5" sorts before "sTR5" because 'P' is below 'T'.
        Array.Sort(result, StringComparer.OrdinalIgnoreCase)
        ' A fresh array is built on every call, so callers may sort or edit it without touching
        ' the map.
        Return result
    End Function

    ''' <summary>
    ''' Keys are socket names exactly as callers pass them, apart from case and surrounding spaces.
    ''' Values are lists of chipset names. These names are not checked against AllChipsets, so
    ''' adding one here does not add it to SupportedChipsets.
    ''' </summary>
    Private Shared Function BuildSocketChipsetMap() As Dictionary(Of String, String())
        ' Keys compare without regard to case, and Add throws on a duplicate key. Because this
        ' runs from a shared field initialiser, a duplicate socket name breaks the type
        ' initialiser, and every later use of the class then fails.
        Dim dict As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)

        ' Every Add builds its own array. A chipset name that belongs to several sockets, such as
        ' "845" under both "423" and "478", is therefore listed in separate arrays. "1/2/3" lists
        ' five names, so the single-candidate fallback in the scan methods never fires for it.
        dict.Add("1/2/3", New String() {"420ZX", "498", "85C496", "8881", "FINALi 486 (M1489)"})
        ' Like most entries, "370" lists more than one name. For such sockets, a scan with no PCI
        ' match gives no chipset name: OLD_GetChipsetInfo returns Nothing and GetChipsetInfo
        ' returns its all-empty result. Values are copied out exactly as written, with no case or
        ' spacing change.
        dict.Add("370", New String() {"440BX", "440LX", "440ZX", "620", "630", "630e", "635", "635T", "810",
                    "810-DC100", "810E", "810E2", "815", "815E", "815EP", "815G", "815P", "820",
                    "Aladdin Pro 5T", "Apollo Pro (VT82C691)", "Apollo Pro 133 (VT82C693A)",
                    "Apollo Pro 133A (VT82C694X)", "Apollo Pro 133T (VT82C694T)", "Apollo Pro 266 (VT8633)",
                    "Apollo Pro 266T (VT8653)", "Apollo Pro+ (VT82C693)", "CLE266 (VT8622/3)", "PLE133 (VT8601A)",
                    "PLE133T (VT8601T)", "PM133 (VT8605)", "ServerSet III LE"})
        ' Three names, so there is no fallback. Several of them reappear under "478", but a lookup
        ' reads only the one key it is given and never merges lists across sockets.
        dict.Add("423", New String() {"845", "850", "P4X266"})
        dict.Add("478", New String() {"645", "645DX", "648", "648FX", "650", "650GX", "651", "655", "655FX", "655TX", "661FX", "661GX",
                    "845", "845D", "845E", "845G", "845GE", "845GL", "845GV", "845PE", "845S", "848P", "850", "850E",
                    "855GM", "865G", "865GV", "865P", "865PE", "875P", "915GL", "915P", "915PL", "945GC",
                    "A800N (M1683)", "A8XN (M1681)", "Aladdin P4 (M1671)", "E7205", "E7210", "G31", "G41", "IGP 320M (U3)", "IGP 340 (RS200)",
                    "P4M266 (VT8751)", "P4M266A (VT8753)", "P4M800", "P4M800Pro", "P4M880", "P4M890", "P4M900",
                    "P4X266", "P4X266A", "P4X266E", "P4X400 (VT8754)", "P4X533",
                    "PM800", "PM880", "PT800", "PT880", "PT880 Pro",
                    "Radeon 9000 Pro IGP (RC350)", "Radeon 9100 IGP (RS300)", "Radeon 9100 Pro IGP (RS350)",
                    "Radeon Xpress 1150 (Intel)", "RX330"})
        ' "478", "478A", "M (478)" and "P (478)" are four separate keys. Only trimming and case
        ' folding relate a caller's text to a key, so "478a" finds this entry but "478 A" does
        ' not.
        dict.Add("478A", New String() {"830M", "830MP", "CLE266 (VT8622/3)"})
        dict.Add("479", New String() {"661FX", "672", "852GM", "855GM", "855GME", "855PM", "910GML", "915G", "915GM", "915GMS", "915P",
                    "915PM", "940GML", "943GML", "945GM/E", "945GMS",
                    "945GT", "945P", "945PM", "E7520", "GL960", "GM965", "IGP 340M (RS200M)",
                    "P4M800Pro", "P4M890", "Radeon 9100 IGP (RS300)", "Radeon 9100 Pro IGP (RS350)",
                    "Radeon Xpress 1150 (Intel)"})
        ' The slash is an ordinary character to the comparer. "5/7" must be passed exactly, and "5
        ' / 7" finds nothing.
        dict.Add("5/7", New String() {"430FX", "430HX", "430NX", "430TX", "430VX", "501", "530", "540", "5571", "5591", "5597",
                    "8890", "Aladdin 7", "Aladdin V", "Apollo Master (VT82C575M)",
                    "Apollo MVP3 (VT82C598AT)", "Apollo MVP4 (VT8501)", "Apollo VP3 (VT82C597)",
                    "Apollo VPX (VT82C580VPX)", "Apollo VPX/97 (VT82C595)"})
        dict.Add("603", New String() {"860", "E7500", "Grand Champion HE", "Grand Champion LE"})
        dict.Add("604", New String() {"7300", "875P", "E7320", "E7500", "E7501", "E7505", "E7520", "E7525", "Grand Champion LE", "Grand Champion SL"})
        dict.Add("754", New String() {"755", "756", "760", "760G", "760GX", "761GX", "GeForce 6100", "GeForce 6150",
                    "GeForce 6150SE", "K8M400", "K8M800", "K8M890", "K8M890CE", "K8T800", "K8T800 Pro",
                    "K8T890", "M1689", "M1697", "nForce 3 150", "nForce 3 250", "nForce 3 Pro 250Gb",
                    "nForce 4 (-4x)", "nForce 4 SLI", "nForce 630a", "nForce3 250", "Radeon Xpress 1100 (RS482)",
                    "Radeon Xpress 200 (RS480)", "Radeon Xpress 200M (RS480M)", "Radeon Xpress 200P (RX480)"})
        ' The key is the single character "8", which a caller still reaches with "8 " after Trim.
        ' It has two names, so the fallback does not apply.
        dict.Add("8", New String() {"440FX", "450GX"})
        dict.Add("939", New String() {"756", "785G", "790GX", "CrossFire Xpress 1600 (RD480)", "CrossFire Xpress 3200 (RD580)", "GeForce 6100", "GeForce 6150",
                    "GeForce 6150LE", "GeForce 6150SE", "K8M800", "K8M890", "K8M890CE",
                    "K8T800", "K8T800 Pro", "K8T890", "M1689", "nForce 3 250", "nForce 3 Ultra",
                    "nForce 4 (-4x)", "nForce 4 SLI", "nForce 4 SLI x16", "nForce 4 Ultra", "nForce 630a",
                    "Radeon Xpress 1100 (RS482)", "Radeon Xpress 1150 (RS485)", "Radeon Xpress 200 (RS480)",
                    "Radeon Xpress 200P (RX480)"})
        dict.Add("940", New String() {"8111", "K8T800", "K8T800 Pro", "nForce 3 Pro 150", "nForce Professional 2200"})
        ' Four names. On a board that reports this socket and has no listed PCI device, the scan
        ' methods report no chipset name.
        dict.Add("989", New String() {"HM55", "HM57", "PM55", "QM57"})
        ' The key has a space before the parenthesis. The list ends with the lower-case "unknown",
        ' which this class treats as an ordinary string. It is a different text from the "Unknown
        ' Or Not Parsed" entry in AllChipsets.
        dict.Add("A (462)", New String() {"730", "735", "740", "741", "741GX", "745", "746", "746FX", "748", "751", "760MP",
                    "760MPX", "761", "IGP 320 (A3)", "KLE133 (VT8361)", "KM133A (VT8365A)", "KM266 (VT8375)",
                    "KM266 Pro", "KM400 (VT8378)", "KM400A (VT8377A)", "KN133 (VT8362)", "KN266", "KT133 (VT8363)",
                    "KT133A (VT8363A)", "KT133E (VT8363E)", "KT266 (VT8366)", "KT266A (VT8366A)", "KT333 (VT8367)",
                    "KT400 (VT8368)", "KT400A (VT8377A)", "KT600 (VT8377)", "KT880 (VT8379)", "M1533", "MagiK 1 (M1647)",
                    "nForce 220-D", "nForce 415-D", "nForce 420-D", "nForce2 400", "nForce2 IGP", "nForce2 SPP",
                    "nForce2 Ultra 400", "unknown"})
        ' This is one of the single-name entries. Because keys compare without case, "am1" and "
        ' AM1 " reach it too, and so they also feed the one-candidate fallback.
        dict.Add("AM1", New String() {"Kabini FCH"})
        ' "AM2" and "AM2+" are separate keys. Trim does not drop the plus sign, and the comparer
        ' does not treat one key as a prefix of the other, so "AM2+" never falls back to this
        ' list.
        dict.Add("AM2", New String() {"480X (RD480)", "570X (RD570)", "580X (RD580)", "690G (RS690)", "690V (RS690)", "740G",
                    "761GX", "770", "780G", "CrossFire Xpress 3200 (RD580)", "GeForce 6100", "GeForce 6150",
                    "GeForce 6150LE", "GeForce 6150SE", "K8M800", "K8M890", "K8M890CE", "K8T890", "K8T900", "M1697", "M690 (RS690M)",
                    "nForce 4 (-4x)", "nForce 4 SLI", "nForce 4 Ultra", "nForce 500",
                    "nForce 500 SLI", "nForce 500 Ultra", "nForce 520", "nForce 520 LE", "nForce 550", "nForce 560",
                    "nForce 560 SLI", "nForce 570 LT SLI", "nForce 570 SLI", "nForce 570 Ultra", "nForce 590 SLI",
                    "nForce 630a", "nForce 710a (GeForce 8100)", "nForce 720a (GeForce 8200)",
                    "nForce 730a (GeForce 8300)", "nForce Professional 3600", "Radeon Xpress 1150 (RS485)",
                    "Radeon Xpress 200 (RS480)", "RS780"})
        dict.Add("AM2+", New String() {"740G", "756", "760G", "770", "780G", "780V", "785G", "790FX", "790GX", "790X", "GeForce 6100", "GeForce 6150", "GeForce 6150SE",
                    "GeForce 8300", "M1689", "M1695", "M1697", "nForce 3 250", "nForce 520",
                    "nForce 550", "nForce 560", "nForce 560 SLI", "nForce 570 SLI", "nForce 570 Ultra",
                    "nForce 590 SLI", "nForce 630a", "nForce 630i", "nForce 710a (GeForce 8100)",
                    "nForce 720a (GeForce 8200)", "nForce 720D", "nForce 730a (GeForce 8300)", "nForce 740a SLI",
                    "nForce 750a SLI", "nForce 780a SLI", "nForce 980a SLI"})
        dict.Add("AM3", New String() {"480X (RD480)", "690V (RS690)", "740G", "760G", "770", "780G", "785G", "785GX", "790FX", "790GX", "790X", "870", "880G", "890FX", "890GX", "970", "990FX",
                        "GeForce 6100", "GeForce 6150", "nForce 3 250", "nForce 520", "nForce 630a",
                        "nForce 710a (GeForce 8100)", "nForce 720a (GeForce 8200)", "nForce 720D",
                        "nForce 750a SLI", "nForce 980a SLI"})
        dict.Add("AM3+", New String() {"760", "760G", "770", "780G", "785G", "870", "880G", "890FX", "890GX", "970", "990FX", "990X", "nForce 630a", "nForce 720D"})
        dict.Add("AM4", New String() {"A320", "A520", "B350", "B450", "B550", "Ryzen SoC", "X300", "X370", "X470", "X570", "Z490 (AMD)"})
        ' Thirteen names, so a caller passing "AM5" gets the fallback only from a PCI match, never
        ' from the catalogue.
        dict.Add("AM5", New String() {"A620", "B450", "B550", "B650", "B650E", "B840", "B850", "X600", "X670", "X670Extreme", "X870", "X870E", "Z890"})
        dict.Add("ASB2", New String() {"785GX", "M690 (RS690M)"})
        dict.Add("BGA FT1", New String() {"A40", "A45", "A50M", "A55", "Hudson-M1", "K12"})
        dict.Add("BGA FT3", New String() {"A68H", "K12", "K16", "Kabini FCH"})
        dict.Add("BGA FT4", New String() {"Carrizo FCH", "K15"})
        ' This single name "Ryzen SoC" is also the only name under "FL1", "FP11", "FP7", "FP8",
        ' "FT6" and "SP4r2". Each of those sockets therefore yields "Ryzen SoC" through the
        ' fallback, while "FP5" and "FP6" list more than one name and yield none.
        dict.Add("BGA FT5", New String() {"Ryzen SoC"})
        dict.Add("BGA1023", New String() {"480X (RD480)", "HM67", "HM70", "HM75", "HM76", "HM77", "NM70", "QM67", "QM77", "QM87", "QS67", "QS77", "UM77", "unknown"})
        dict.Add("BGA1090", New String() {"Gemini Lake SoC"})
        dict.Add("BGA1168", New String() {"Broadwell", "H81", "H87", "Haswell",
                    "HM65", "HM76", "HM77", "HM770", "HM86", "HM87",
                    "Lynx Point-LP", "QM77", "QM87", "QS77", "Skylake SoC", "UM77", "unknown"})
        dict.Add("BGA1170", New String() {"Bay Trail", "Braswell", "Broadwell"})
        dict.Add("BGA1224", New String() {"HM76", "HM87", "QM77"})
        dict.Add("BGA1234", New String() {"Broadwell", "HM76", "HM86", "QM87", "unknown"})
        ' "BGA1264" and "BGA1781" each hold only "Alder Lake SoC" and so feed the fallback.
        ' "BGA1744" lists two names and does not.
        dict.Add("BGA1264", New String() {"Alder Lake SoC"})
        dict.Add("BGA1288", New String() {"3200", "945GM/E", "C216"})
        dict.Add("BGA1296", New String() {"Apollo Lake SoC"})
        dict.Add("BGA1338", New String() {"Jasper Lake SoC"})
        dict.Add("BGA1356", New String() {"Broadwell", "Coffee Lake SoC", "HM170", "HM86", "HM87", "Kaby Lake SoC", "Q170", "Skylake SoC", "unknown", "Whiskey Lake SoC"})
        dict.Add("BGA1364", New String() {"Broadwell", "C232", "H97", "Haswell", "HM170", "HM86", "HM87", "Lynx Point-LP", "QM87", "Skylake SoC", "unknown"})
        dict.Add("BGA1380", New String() {"Bay Trail", "Braswell", "Cherry Trail"})
        dict.Add("BGA1440", New String() {"CM236", "CM238", "CM246", "Coffee Lake SoC",
                    "Comet Lake SoC", "H470", "HM170", "HM175", "HM370",
                    "HM470", "HM570", "HM70", "Kaby Lake SoC", "Q170",
                    "Raptor Lake SoC", "Skylake SoC", "unknown",
                    "Whiskey Lake SoC", "WM490", "Z170"})
        dict.Add("BGA1449", New String() {"Tiger Lake SoC"})
        dict.Add("BGA1515", New String() {"Coffee Lake SoC", "Kaby Lake SoC", "Skylake SoC", "unknown", "Whiskey Lake SoC"})
        dict.Add("BGA1516", New String() {"WildCat Lake Soc"})
        dict.Add("BGA1526", New String() {"Comet Lake SoC", "Ice Lake SoC"})
        dict.Add("BGA1528", New String() {"Comet Lake SoC", "Kaby Lake SoC", "Whiskey Lake SoC"})
        dict.Add("BGA1598", New String() {"Tiger Lake SoC"})
        dict.Add("BGA1667", New String() {"Broadwell"})
        dict.Add("BGA1744", New String() {"Alder Lake SoC", "Raptor Lake SoC"})
        dict.Add("BGA1781", New String() {"Alder Lake SoC"})
        dict.Add("BGA1787", New String() {"Alder Lake SoC",
                        "HM570", "Tiger Lake SoC", "WM590", "Z590"})
        dict.Add("BGA1964", New String() {"Alder Lake SoC", "HM770", "Raptor Lake SoC"})
        dict.Add("BGA2049", New String() {"Arrow Lake SoC", "Meteor Lake SoC"})
        dict.Add("BGA2114", New String() {"Arrow Lake SoC"})
        dict.Add("BGA2270", New String() {"HM175"})
        ' Keys compare without case, but values are returned with their own casing, so this entry
        ' yields "Lunar Lake Soc" exactly as written.
        dict.Add("BGA2833", New String() {"Lunar Lake Soc"})
        dict.Add("BGA352", New String() {"CS5530"})
        dict.Add("BGA400", New String() {"CN700"})
        dict.Add("BGA437", New String() {"845G", "945GC", "945GSE", "ION"})
        dict.Add("BGA441", New String() {"US15W"})
        dict.Add("BGA474", New String() {"Aladdin IV", "Transmeta SoC", "unknown"})
        dict.Add("BGA479", New String() {"855GME", "910GML", "915GMS"})
        ' "BGA479", "BGA479 (M)" and "BGA479 (P)" are three separate keys. "BGA479(M)", written
        ' without the space, matches none of them and gives an empty array.
        dict.Add("BGA479 (M)", New String() {"662", "671", "945G", "945GM/E"})
        dict.Add("BGA479 (P)", New String() {"GM45", "GM965", "GS45", "nForce 730i", "PM45"})
        dict.Add("BGA481", New String() {"CS5530", "Geode IMC"})
        dict.Add("BGA495", New String() {"440BX", "440MX", "815E", "815EM", "Aladdin Pro II"})
        dict.Add("BGA559", New String() {"82801IR", "NM10"})
        dict.Add("BGA592", New String() {"Braswell"})
        dict.Add("BGA615", New String() {"440BX", "440ZX"})
        dict.Add("BGA663", New String() {"945GMS"})
        dict.Add("BGA841", New String() {"CN400"})
        dict.Add("C32", New String() {"SR5650", "SR5670", "SR5690"})
        dict.Add("EBGA368", New String() {"CLE266 (VT8622/3)", "PLE133 (VT8601A)"})
        ' A one-letter key holding five names. A caller passing "f" reaches it, and no fallback
        ' applies.
        dict.Add("F", New String() {"nForce 680a SLI", "nForce Professional 2200", "nForce Professional 3400", "nForce Professional 3600", "unknown"})
        ' This key is separate from "BGA1170". Here the list has the single name "Braswell", so
        ' the fallback applies, while "BGA1170" lists three names and does not.
        dict.Add("FCBGA 1170", New String() {"Braswell"})
        dict.Add("FCBGA 2540", New String() {"Panther Lake Soc"})
        dict.Add("FL1", New String() {"Ryzen SoC"})
        dict.Add("FM1", New String() {"A55", "A75", "K12"})
        dict.Add("FM2", New String() {"A55", "A68H", "A75", "A85X"})
        dict.Add("FM2+", New String() {"A55", "A58", "A68H", "A70M", "A75", "A78", "A88X", "K15", "K16"})
        dict.Add("FP11", New String() {"Ryzen SoC"})
        dict.Add("FP2", New String() {"A68H", "A76M", "K15"})
        dict.Add("FP3", New String() {"A76M", "A88X"})
        dict.Add("FP4", New String() {"Carrizo FCH", "K15", "K16", "Kabini FCH"})
        dict.Add("FP5", New String() {"Carrizo FCH", "Ryzen SoC"})
        dict.Add("FP6", New String() {"Carrizo FCH", "K15", "Ryzen SoC"})
        dict.Add("FP7", New String() {"Ryzen SoC"})
        dict.Add("FP8", New String() {"Ryzen SoC"})
        ' Parentheses and digits are part of the key, so only "Fr6 (1207)" in any case reaches the
        ' single name "SR5690". "Fr6" alone does not.
        dict.Add("Fr6 (1207)", New String() {"SR5690"})
        dict.Add("FS1", New String() {"A55", "A60M", "A68H", "A70M", "A88X", "K12", "K15", "unknown"})
        dict.Add("FT6", New String() {"Ryzen SoC"})
        ' The whole text, parenthetical included, must match. A caller that passes just "G1" finds
        ' no key.
        dict.Add("G1 (rPGA 988A)", New String() {"GL40", "HM55", "HM57", "HM65", "HM67", "HM70", "HM77", "HM86", "HM87",
                    "Lynx Point-LP", "PM55", "QM57", "QM67", "QM87", "QS57", "unknown"})
        dict.Add("G2 (rPGA 988B)", New String() {"3200", "B75", "H61", "H77",
                    "HM55", "HM65", "HM67", "HM70", "HM75", "HM76", "HM77", "HM86", "HM87",
                    "ID1E5D", "NM70", "Q77", "QM67", "QM77", "QM87", "QS67", "QS77",
                    "Sandy Bridge", "UM77", "unknown"})
        dict.Add("G3 (rPGA 946B/947)", New String() {"Broadwell", "H87", "HM67", "HM76", "HM77", "HM86", "HM87", "Lynx Point-LP", "Q87", "QM77", "QM87", "unknown"})
        dict.Add("G34", New String() {"SR5670", "SR5690"})
        dict.Add("Integrated (CPU)", New String() {"945GC", "Hudson-M1", "NM10"})
        dict.Add("ISA", New String() {"Vortex86DX"})
        dict.Add("LGA1150", New String() {"B85", "C222", "C224", "C226",
                    "H61", "H77", "H81", "H87", "H97",
                    "HM87", "Lynx Point-LP", "Q77", "Q87", "QM77", "QM87", "unknown",
                    "Z77", "Z87", "Z97"})
        dict.Add("LGA1151", New String() {"B150", "B250", "B360", "B365",
                    "C206", "C232", "C236", "C242", "C246",
                    "Coffee Lake SoC", "H110", "H170", "H270", "H310", "H370", "H61", "HM170", "Q150", "Q170", "Q270", "Q67", "Skylake SoC",
                    "Z170", "Z270"})
        ' The space and the "v2" suffix make this a different key from "LGA1151". The two lists
        ' are independent and overlap only by content.
        dict.Add("LGA1151 v2", New String() {"B250", "B360", "B365",
                             "C236", "C242", "C246",
                             "Coffee Lake SoC", "H110", "H310", "H370", "Q170", "Q270", "Q370",
                             "W580", "Z270", "Z370", "Z390", "Z68"})
        dict.Add("LGA1155", New String() {"B65", "B75", "C202", "C204", "C206", "C216", "C232",
                    "H61", "H67", "H77", "HM65", "HM67", "HM77", "HM87", "P67", "Q65", "Q67",
                    "Q75", "Q77", "QM77", "unknown", "Z68", "Z75", "Z77"})
        dict.Add("LGA1156", New String() {"3420", "3450", "H270", "H55", "H57", "H61", "P55", "P67", "Q57"})
        dict.Add("LGA1200", New String() {"B460", "B560", "B760", "C252", "C256", "Comet Lake SoC",
                             "H310", "H410", "H470", "H510", "H570", "H770", "HM570", "Q270",
                             "Q370", "Q470", "Q570", "Q670", "Raptor Lake SoC", "W480", "W580", "W680",
                             "W790", "Z370", "Z490", "Z590"})
        dict.Add("LGA1356", New String() {"C602", "Coffee Lake SoC", "H61", "HM70",
                    "Ice Lake SoC", "Kaby Lake SoC", "Skylake SoC",
                    "Whiskey Lake SoC", "X79"})
        dict.Add("LGA1366", New String() {"5500", "5520", "X58"})
        dict.Add("LGA1567", New String() {"7500"})
        dict.Add("LGA1700", New String() {"Alder Lake SoC", "B560", "B650", "B660", "B760", "C262", "H410", "H610", "H670", "H770",
                    "HM770", "KX-7000 SoC", "Q670", "R680E", "Raptor Lake SoC",
                    "W480", "W680", "W790", "Z690", "Z790", "Z890"})
        dict.Add("LGA1851", New String() {"Arrow Lake SoC", "B860", "HM870", "Q870", "Z890"})
        dict.Add("LGA2011", New String() {"B75", "C222", "C602", "C604", "C606", "C612",
                    "H61", "Q75", "X79"})
        ' "LGA2011-1" holds only "C602" and so yields it through the fallback, while "LGA2011"
        ' lists nine names and yields nothing.
        dict.Add("LGA2011-1", New String() {"C602"})
        dict.Add("LGA2011-3", New String() {"B85", "C602", "C606", "C610", "C612", "C621", "H81",
                    "HM55", "P55", "Q87", "X299", "X79", "X99"})
        dict.Add("LGA2066", New String() {"C422", "X299"})
        dict.Add("LGA3647", New String() {"C621", "C622", "C624"})
        dict.Add("LGA4189", New String() {"C612", "C620A", "C621", "C621A"})
        dict.Add("LGA4677", New String() {"C741", "Ice Lake SoC", "W790"})
        dict.Add("LGA4710", New String() {"W890", "Xeon 6000 SOC"})
        ' A single name, so the fallback applies. "LGA4710" lists the same name plus "W890" and
        ' does not.
        dict.Add("LGA7529", New String() {"Xeon 6000 SOC"})
        dict.Add("LGA771", New String() {"3200", "5000P", "5000V", "5000X", "5100", "5400"})
        dict.Add("LGA775", New String() {"3200", "649", "661FX", "661GX", "662", "671", "672",
                    "845E", "845GV", "848P", "865G", "865GV", "865P", "865PE",
                    "875P", "915G", "915GL", "915GV", "915P", "915PL", "915PM", "925X", "925XE", "945G",
                    "945GC", "945GM/E", "945GZ", "945P", "945PL", "945PM", "946GZ", "955X", "975X",
                    "B43", "E7221", "E7230", "E7320", "G31", "G33", "G35", "G41", "G43", "G45", "G965", "GeForce 9300", "GeForce 9400", "GM45",
                    "nForce 4 SLI Intel Edition", "nForce 4 SLI x16 Intel Edition", "nForce 4 Ultra", "nForce 570 SLI", "nForce 590 SLI",
                    "nForce 610i", "nForce 630a", "nForce 630i", "nForce 650i SLI", "nForce 650i Ultra",
                    "nForce 680i LT SLI", "nForce 680i SLI", "nForce 720a (GeForce 8200)",
                    "nForce 730i", "nForce 740i SLI", "nForce 750i SLI", "nForce 780i SLI",
                    "nForce 790i SLI", "nForce 790i Ultra SLI", "P31", "P35", "P43", "P45", "P4M800", "P4M800Pro", "P4M890", "P4M900", "P965", "PM800", "PM880", "PT800",
                    "PT880", "PT880 Pro", "PT880 Ultra", "PT890", "Q33", "Q35", "Q43", "Q45", "Q965", "Quadro FX470", "Radeon 380 IGP",
                    "Radeon Xpress 1150 (Intel)", "Radeon Xpress 1250 (RS600)", "Radeon Xpress 3200 (RD600)", "X38", "X48"})
        dict.Add("M (478)", New String() {"648", "661FX", "671", "672", "845GE", "845GL", "865P", "875P", "915GM",
                    "943GML", "945GM/E", "945GMS", "945GT", "945P",
                    "945PM", "975X", "E7520", "GL40", "GL960", "GM965", "P43",
                    "P4M800", "P4M890",
                    "P4M900", "PM45", "PM965", "Radeon Xpress 1150 (Intel)",
                    "Radeon Xpress 1250 (RS600)", "unknown"})
        ' "MCA" and "MMC" each hold only "440BX", so either socket yields "440BX" through the
        ' fallback.
        dict.Add("MCA", New String() {"440BX"})
        dict.Add("MMC", New String() {"440BX"})
        dict.Add("NanoBGA2", New String() {"CN700", "CN896", "P4M900", "PLE133 (VT8601A)", "VX800", "VX900"})
        dict.Add("P (478)", New String() {"671", "672", "945GM/E", "945GMS", "945PM", "GeForce 320M",
                    "GeForce 9100M-G", "GeForce 9300", "GeForce 9400", "GL40", "GL960",
                    "GM45", "GM965", "GS45", "ION", "nForce 720a (GeForce 8200)", "nForce 730i",
                    "nForce 8200M", "P4M890", "PM45", "PM965", "Q45", "Radeon Xpress 1150 (Intel)",
                    "Radeon Xpress 1250 (RS600)", "X38"})
        dict.Add("PGA132", New String() {"82C391/392"})
        ' "QFP-299" holds only "BCM2835" and feeds the fallback, while "SoC" lists "BCM2835" with
        ' "unknown" and does not.
        dict.Add("QFP-299", New String() {"BCM2835"})
        dict.Add("QFP100", New String() {"82C391/392", "M1217"})
        dict.Add("S1g1", New String() {"780G", "785G", "785GX", "GeForce 6100", "GeForce 6150",
                    "GeForce 9100M-G", "K8M890CE", "M690 (RS690M)", "M780G", "M880G",
                    "nForce 4 (-4x)", "nForce 560", "nForce 720a (GeForce 8200)",
                    "Radeon Xpress 200 (RS480)", "Radeon Xpress 200M (RS480M)"})
        dict.Add("S1g2", New String() {"780G", "CrossFire Xpress 3200 (RD580)", "GeForce 6100",
                    "GeForce 9100M-G", "M690 (RS690M)", "M780G", "nForce 710a (GeForce 8100)",
                    "Radeon Xpress 1150 (RS485)"})
        dict.Add("S1g3", New String() {"785GX"})
        dict.Add("S1g4", New String() {"785G", "785GX", "SB820M", "unknown"})
        dict.Add("Slot 1", New String() {"430LX", "440BX", "440EX", "440LX", "440ZX",
                    "620", "635", "810", "810-DC100", "810E", "815E", "820", "840",
                    "Aladdin Pro II", "Apollo Pro (VT82C691)", "Apollo Pro 133 (VT82C693A)",
                    "Apollo Pro 133A (VT82C694X)", "Apollo Pro+ (VT82C693)"})
        dict.Add("Slot 2", New String() {"440GX", "450NX", "840", "ServerSet III LE"})
        dict.Add("Slot A", New String() {"751", "KX133 (VT8371)"})
        dict.Add("SoC", New String() {"BCM2835", "unknown"})
        dict.Add("SP3", New String() {"Ryzen SoC", "TRX40", "unknown"})
        dict.Add("SP4r2", New String() {"Ryzen SoC"})
        dict.Add("SP5", New String() {"EPYC 9000 SoC", "Ryzen SoC", "unknown"})
        ' The key mixes case, but lookups ignore case, so "STR5" and "str5" both find it. It has
        ' two names and no fallback.
        dict.Add("sTR5", New String() {"TRX50", "WRX90"})
        dict.Add("sTRX4", New String() {"TRX40"})
        dict.Add("sWRX8", New String() {"WRX80"})
        dict.Add("TR4", New String() {"X399"})
        ' A caller passing "unknown" as the socket gets a one-element array. With no PCI match,
        ' GetChipsetInfo then passes "unknown" as the chip name, and OLD_GetChipsetInfo does the
        ' same beside its fixed label.
        dict.Add("unknown", New String() {"unknown"})

        ' The dictionary reaches only the shared field. Every public path hands out copies or
        ' freshly built arrays, never this instance or its arrays.
        Return dict
    End Function

    ''' <summary>
    ''' Maps Intel PCI device codes, as four upper-case hex digits, to a family name. Only codes
    ''' listed here let an Intel device count as a chipset.
    ''' </summary>
    Private Shared Function BuildChipNames() As Dictionary(Of String, String)
        ' Keys ignore case so that AddIds accepts codes in either case. ReadInfo upper-cases the
        ' device code before looking it up, so "a2c5" and "A2C5" land on the same entry either
        ' way.
        Dim dict As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ' Example: an Intel id with DEV_27ac is upper-cased to "27AC" and finds "945P/945G
        ' family".
        AddIds(dict, "945P/945G family", "2770", "2774", "2778", "27A0", "27AC")
        AddIds(dict, "965/P965 family", "29A0", "29A4", "29A8", "2A00", "2A10")
        AddIds(dict, "X38/X48", "29E0")
        AddIds(dict, "P45/G45 family", "2E20")
        ' Twelve codes share this family name. Each becomes its own key, and all of them map to
        ' the same name text.
        AddIds(dict, "G3x/P3x family", "29B0", "29C0", "29D0", "2A40", "2E00", "2E10", "2E30", "2E40", "2E90", "2E91", "2E92", "2E93")
        AddIds(dict, "5 Series (P55/H55/Q57)", "3B00", "3B02", "3B06", "3B09", "3B0A", "3B0B", "3B0D", "3B0F")
        AddIds(dict, "6 Series (H61/H67/P67/Z68)", "1C00", "1C02", "1C04", "1C08", "1C10", "1C14", "1C16", "1C1C", "1C20", "1C22", "1C24", "1C26", "1C2D")
        AddIds(dict, "7 Series (B75/H77/Z77/Q77)", "1E00", "1E02", "1E04", "1E06", "1E08", "1E0E", "1E10", "1E12", "1E14", "1E16", "1E18", "1E1E", "1E20", "1E22", "1E24")
        AddIds(dict, "8 Series (H81/B85/H87/Z87)", "8C40", "8C41", "8C42", "8C44", "8C46", "8C4A", "8C4B", "8C4C", "8C4D", "8C4E", "8C50", "8C52", "8C54", "8C56", "8C5C")
        AddIds(dict, "9 Series (H97/Z97)", "8CC0", "8CC1", "8CC2", "8CC3", "8CC4", "8CC6", "8CC7", "8CC8", "8CCA", "8CCB", "8CCD", "8CCE")
        ' Sixteen consecutive codes, A140 through A14F, each mapped to the same family name.
        AddIds(dict, "100 Series (H110/B150/H170/Z170/Q170)", "A140", "A141", "A142", "A143", "A144", "A145", "A146", "A147", "A148", "A149", "A14A", "A14B", "A14C", "A14D", "A14E", "A14F")
        AddIds(dict, "200 Series (B250/H270/Z270)", "A2C0", "A2C1", "A2C2", "A2C3", "A2C4", "A2C5", "A2C6", "A2C7", "A2C8", "A2CA", "A2CB", "A2CC", "A2CD", "A2CE", "A2CF")
        AddIds(dict, "300 Series (H310/B360/Z370/Z390)", "A300", "A301", "A302", "A303", "A304", "A305", "A306", "A307", "A308", "A309", "A30A", "A30C", "A30D", "A30E", "A30F")
        AddIds(dict, "400 Series (H410/B460/Z490)", "A3C8", "A3C9", "A3CA", "A3CB", "A3CC", "A3CD", "A3CE", "A3D0", "A3D1", "A3D2", "A3D3", "A3D4", "A3D5")
        ' Eleven codes, 4385 through 438F. Only the exact four-digit form is stored, so a device
        ' code outside this run gives no match even if it is close.
        AddIds(dict, "500 Series (H510/B560/Z590)", "4385", "4386", "4387", "4388", "4389", "438A", "438B", "438C", "438D", "438E", "438F")
        AddIds(dict, "600 Series (H610/B660/Z690)", "7A04", "7A05", "7A06", "7A07", "7A08", "7A09", "7A0A", "7A0B", "7A0C", "7A0D", "7A0E", "7A0F", "7A10", "7A11", "7A12")
        AddIds(dict, "700 Series (B760/Z790)", "7A80", "7A81", "7A82", "7A83", "7A84", "7A85", "7A86", "7A87", "7A88", "7A89", "7A8A", "7A8B")
        ' Eight codes, 7F00 through 7F07. This is the last call, so if it listed a code already
        ' added above, AddIds would keep the earlier name and ignore this one.
        AddIds(dict, "800 Series (Intel)", "7F00", "7F01", "7F02", "7F03", "7F04", "7F05", "7F06", "7F07")

        Return dict
    End Function

    ''' <summary>
    ''' ParamArray lets each call list any number of codes after the name. A call with no codes
    ''' leaves the dictionary unchanged because the loop body never runs.
    ''' </summary>
    Private Shared Sub AddIds(d As Dictionary(Of String, String), name As String, ParamArray ids() As String)
        ' The codes are walked in the order given. Order matters only when the same code appears
        ' twice, in one call or across calls, because the first occurrence decides the name.
        For i As Integer = 0 To ids.Length - 1
            ' When an id appears under two names, the first name added wins. Later duplicates are
            ' ignored rather than thrown, and ids compare without regard to case.
            If Not d.ContainsKey(ids(i)) Then d.Add(ids(i), name)
        Next
    End Sub

    ''' <summary>
    ''' VendorName is private and ReadInfo is its only caller. ReadInfo returns before this call for
    ''' every vendor except 8086, 1022 and 10DE, so only those three cases are reached here. The
    ''' code ReadInfo passes is already upper-case.
    ''' </summary>
    Private Shared Function VendorName(ven As String) As String
        ' The code is upper-cased first, so "10de" and "10DE" give the same name. An unknown code
        ' is returned as "PCI vendor " followed by the original text.
        Select Case ven.ToUpperInvariant()
            Case "8086" : Return "Intel"
            ' 1022 and 1002 give different labels. Only 1022 also has device codes that ReadInfo
            ' accepts.
            Case "1022" : Return "AMD"
            Case "10DE" : Return "NVIDIA"
            Case "1106" : Return "VIA Technologies"
            Case "1039" : Return "SiS"
            Case "10B9" : Return "ALi / ULi"
            Case "1002" : Return "ATI / AMD"
            Case "1B21" : Return "ASMedia"
            Case "1D17" : Return "Zhaoxin"
            ' Example: "abcd" falls through every case after upper-casing and returns "PCI vendor
            ' abcd", keeping the text as it was given.
            Case Else : Return "PCI vendor " & ven
        End Select
    End Function

    ''' <summary>
    ''' Turns one PCI instance id into a CpuChipset, or returns Nothing when the id is not a
    ''' recognised chipset device. The socket argument takes no part in the result.
    ''' </summary>
    Private Shared Function ReadInfo(id As String, socket As String) As CpuChipset
        ' The lazy .*? ties DEV_ to the first occurrence after VEN_. Exactly four hex digits are
        ' taken for each code, and case is ignored. An id without both parts gives Nothing, so the
        ' caller moves on to the next device.
        Dim m As Match = Regex.Match(id, "VEN_([0-9A-F]{4}).*?DEV_([0-9A-F]{4})", RegexOptions.IgnoreCase)
        ' Example: an id such as "PCI\SOMETHING" has no "VEN_xxxx ... DEV_xxxx" pair, so the regex
        ' fails and the device is skipped.
        If Not m.Success Then Return Nothing

        ' Both codes are upper-cased here, so the literal codes in the Select Case lists and in
        ' ChipNames match whether the id used upper or lower case. This does not depend on the
        ' project's string comparison setting.
        Dim ven As String = m.Groups(1).Value.ToUpperInvariant()
        Dim dev As String = m.Groups(2).Value.ToUpperInvariant()

        ' SUBSYS_ and REV_ are optional. When either is missing, the matching field in the result
        ' is an empty string.
        Dim ms As Match = Regex.Match(id, "SUBSYS_([0-9A-F]{8})", RegexOptions.IgnoreCase)
        ' Only the first two hex digits after "REV_" are taken. A revision written with more
        ' digits is cut to two.
        Dim mr As Match = Regex.Match(id, "REV_([0-9A-F]{2})", RegexOptions.IgnoreCase)

        ' An empty chipName is the no-match signal tested after the vendor branches. Each branch
        ' either sets a name or leaves it empty.
        Dim chipName As String = ""
        ' Intel device codes are resolved through ChipNames. Any Intel PCI device not listed
        ' there, such as a bridge of an unlisted series, gives no match, and the scan continues.
        If ven = "8086" Then
            ' The check and the read both use the ignore-case comparer of ChipNames. Example: dev
            ' "2E20" gives "P45/G45 family", while an Intel code absent from the table leaves
            ' chipName empty.
            If ChipNames.ContainsKey(dev) Then chipName = ChipNames(dev)
        Else
            ' Non-Intel vendors are matched against fixed code lists written inline instead of a
            ' dictionary. A vendor with no Case here leaves chipName empty.
            Select Case ven
                Case "1022"
                    Select Case dev
                        ' A comma list in a Case matches if dev equals any listed code. Because
                        ' dev was upper-cased, codes with letters, such as "143A", match ids
                        ' written in either case.
                        Case "9600", "9900", "143A", "780B", "780E", "790B", "790E", "15D0", "15D1", "15D2", _
                            "15D3", "1630", "1631", "1632", "1633", "1480", _
                            "1481", "1482", "1483", "14D8", "14D9", "14DA", _
                            "14DB", "7901"
                            ' Every listed AMD device code yields the same generic name. The
                            ' actual device code survives only in the DeviceId field.
                            chipName = "AMD chipset"
                    End Select
                ' The NVIDIA list is the sixteen consecutive codes 0260 through 026F. A device
                ' code outside that run leaves chipName empty.
                Case "10DE"
                    Select Case dev
                        Case "0260", "0261", "0262", "0263", "0264", "0265", _
                            "0266", "0267", "0268", "0269", "026A", "026B", _
                            "026C", "026D", "026E", "026F"
                            ' Likewise, every listed NVIDIA code maps to one generic name.
                            chipName = "nForce chipset"
                    End Select
            End Select
        End If

        ' A vendor other than 8086, 1022 or 10DE never gets a chip name here, so its devices are
        ' always skipped.
        If chipName = "" Then Return Nothing
        ' IIf is an ordinary function, so both branches are evaluated even when a match failed.
        ' Groups(1).Value is then an empty string, so nothing throws. The Object that IIf returns
        ' is implicitly converted back to String for the constructor.
        Return New CpuChipset("ven_" & ven.ToLowerInvariant(), VendorName(ven), id,
                             IIf(ms.Success, "subsys_" & ms.Groups(1).Value.ToLowerInvariant(), ""),
                             IIf(mr.Success, "rev_" & mr.Groups(1).Value.ToLowerInvariant(), ""), chipName)
    End Function


    ''' <summary>
    ''' Same scan as GetChipsetInfo. It differs in two ways: the socket fallback fills the vendor
    ''' text with a fixed label, and when nothing is found it returns Nothing instead of an empty
    ''' CpuChipset.
    ''' </summary>
    Public Shared Function OLD_GetChipsetInfo(Optional socket As String = "") As CpuChipset
        ' Opens one device information list. The handle must be destroyed exactly once, and the
        ' Finally below does that on every path that reaches the Try.
        Dim hDevInfo As IntPtr = SetupDiGetClassDevs(IntPtr.Zero, Nothing, IntPtr.Zero, DIGCF_PRESENT Or DIGCF_ALLCLASSES)
        ' -1 is the invalid handle value. Returning before the Try means the destroy call in
        ' Finally only ever receives a valid list handle.
        If hDevInfo = New IntPtr(-1) Then Return Nothing

        ' All work on the list sits inside this Try, so an exception thrown while parsing an id or
        ' building a result still reaches the Finally.
        Try
            ' The zero-based member index for SetupDiEnumDeviceInfo. It counts every present
            ' device of every class, not only PCI ones.
            Dim idx As Integer = 0
            ' Nothing means no device has produced a chipset yet. The first match fills it, and
            ' only an Intel match may replace it.
            Dim bestMatch As CpuChipset = Nothing

            ' The loop has no condition of its own. It ends through Exit Do, on enumeration
            ' failure or an Intel match, or through an exception.
            Do
                ' A new structure is made for each index, and cbSize must be set before every
                ' enumeration call. Marshal.SizeOf gives 28 in a 32-bit process and 32 in a 64-bit
                ' one, because Reserved is pointer-sized and aligned.
                Dim devInfoData As New SP_DEVINFO_DATA() With {.cbSize = Marshal.SizeOf(GetType(SP_DEVINFO_DATA))}
                ' False here means the index has passed the last device, or the call failed.
                ' Either way the scan stops and keeps whatever bestMatch already holds.
                If Not SetupDiEnumDeviceInfo(hDevInfo, idx, devInfoData) Then
                    Exit Do
                End If

                ' Starts at zero for each device, so if the size query sets nothing the device is
                ' skipped by the check below.
                Dim requiredSize As Integer = 0
                ' This is a size query with no buffer. Its False return is expected here and
                ' deliberately ignored; only requiredSize is used.
                SetupDiGetDeviceInstanceId(hDevInfo, devInfoData, Nothing, 0, requiredSize)

                ' A zero size means the query reported no length. No buffer is allocated, and the
                ' device is passed over.
                If requiredSize > 0 Then
                    ' The buffer is sized from the size query plus two characters of slack.
                    ' sb.Capacity is passed as the buffer length, which counts characters, not
                    ' bytes.
                    Dim sb As New StringBuilder(requiredSize + 2)
                    ' requiredSize goes in ByRef again and may be overwritten, but it is not read
                    ' afterwards. Example: a query result of 60 gives a StringBuilder whose
                    ' Capacity is 62, and 62 is passed as the size.
                    If SetupDiGetDeviceInstanceId(hDevInfo, devInfoData, sb, sb.Capacity, requiredSize) Then
                        ' ToString gives the text that SetupAPI wrote into the buffer. For a PCI
                        ' device this is an id of the form
                        ' "PCI\VEN_xxxx&DEV_xxxx&SUBSYS_xxxxxxxx&REV_xx\..." that ReadInfo parses.
                        Dim deviceId As String = sb.ToString()
                        ' Only PCI-enumerated devices are considered. Ids from other enumerators,
                        ' such as USB or ACPI, are skipped before any parsing.
                        If deviceId.StartsWith("PCI\", StringComparison.OrdinalIgnoreCase) Then
                            ' socket is passed along, but ReadInfo ignores it, so the id alone
                            ' decides whether this device counts.
                            Dim info As CpuChipset = ReadInfo(deviceId, socket)
                            ' Nothing means the id was not a recognised chipset device, and the
                            ' loop moves on to the next index.
                            If info IsNot Nothing Then
                                ' Preference: Intel Chipset (8086), or the first found.
                                If bestMatch Is Nothing OrElse info.ManufacturerCode = "ven_8086" Then
                                    ' Example: an AMD match at index 3 fills bestMatch and the
                                    ' scan goes on. An Intel match at index 7 then replaces it and
                                    ' ends the loop. With an NVIDIA match at index 2 and an AMD
                                    ' match at index 5, the NVIDIA one is kept.
                                    bestMatch = info
                                End If
                                ' Only an Intel match ends the scan, so devices after it are never
                                ' examined. A non-Intel match is kept only if it came first, and
                                ' any later Intel match replaces it.
                                If info.ManufacturerCode = "ven_8086" Then
                                    ' Exit Do leaves only the loop. Control continues at the
                                    ' bestMatch check, and the device list is released when the
                                    ' method returns.
                                    Exit Do
                                End If
                            End If
                        End If
                    End If
                End If
                ' The index rises until SetupDiEnumDeviceInfo returns False, which ends the loop
                ' when the set is exhausted.
                idx += 1
            Loop

            ' Any PCI match, Intel or not, is returned as it is. The socket is consulted only when
            ' the scan found nothing.
            If bestMatch IsNot Nothing Then Return bestMatch

            ' The socket is trimmed and compared without case. The default "" and a Nothing socket
            ' both give an empty array here.
            Dim chips() As String = GetChipsetsForSocket(socket)
            ' The socket fallback applies only when the socket maps to exactly one chipset. A
            ' socket with several candidates, an unknown socket or Nothing gives an empty array,
            ' and the result is then Nothing. Example: "AM1" yields "Kabini FCH", while "AM4"
            ' lists eleven names and yields nothing.
            If chips.Length = 1 Then
                ' Only the vendor-name position and the chip-name position are filled. The fixed
                ' Spanish label marks the result as coming from the socket catalogue, which
                ' GetChipsetInfo instead shows by leaving the vendor empty.
                Return New CpuChipset("", "No identificado (fallback por socket; catalogo)", "", "", "", chips(0))
            End If

            ' Reached when the socket maps to several names or none. The Finally still destroys
            ' the list before the caller receives Nothing.
            Return Nothing
        Finally
            ' This runs on every exit from the Try, including the Returns, an early Exit Do and
            ' exceptions, so the device list is always released.
            SetupDiDestroyDeviceInfoList(hDevInfo)
        End Try
    End Function


    ''' <summary>
    ''' Scans every present device for a chipset, falling back to the socket catalogue. The optional socket
    ''' is trimmed and compared without regard to case. The default "" matches no key, so without a
    ''' socket only a PCI match gives a chipset name.
    ''' </summary>
    Public Shared Function GetChipsetInfo(Optional socket As String = "") As CpuChipset
        ' Uses the same flags and null class GUID as OLD_GetChipsetInfo, so both methods walk the
        ' same device set in the same order.
        Dim hDevInfo As IntPtr = SetupDiGetClassDevs(IntPtr.Zero, Nothing, IntPtr.Zero, DIGCF_PRESENT Or DIGCF_ALLCLASSES)
        ' Checked before entering the Try, so the Finally never receives the invalid value -1. The
        ' caller gets Nothing only from this line.
        If hDevInfo = New IntPtr(-1) Then Return Nothing
        ' Everything after a valid handle is inside this Try. Returns, exceptions and the Intel
        ' Exit Do all pass through the Finally.
        Try
            ' The enumeration index starts at zero and counts every present device, including
            ' those that are later skipped as non-PCI.
            Dim idx As Integer = 0
            ' Keeps the first match of any vendor until an Intel match replaces it. Nothing means
            ' no match yet.
            Dim bestMatch As CpuChipset = Nothing
            ' The loop runs until the enumeration call fails or an Intel match is found. There is
            ' no other exit condition.
            Do
                ' Building the structure inside the loop also resets ClassGuid, DevInst and
                ' Reserved, so nothing from the previous device carries into this call.
                Dim devInfoData As New SP_DEVINFO_DATA() With {.cbSize = Marshal.SizeOf(GetType(SP_DEVINFO_DATA))}
                ' A False return ends the scan. The usual cause is an index past the last device.
                If Not SetupDiEnumDeviceInfo(hDevInfo, idx, devInfoData) Then
                    Exit Do
                End If
                ' Zero before each query, so a query that sets nothing leaves the device unsized
                ' and skipped.
                Dim requiredSize As Integer = 0
                ' With no buffer and a size of zero, the call only reports the needed length in
                ' characters through requiredSize. Its Boolean result is not checked.
                SetupDiGetDeviceInstanceId(hDevInfo, devInfoData, Nothing, 0, requiredSize)
                ' An unsized device is passed over without a second call.
                If requiredSize > 0 Then
                    ' As in OLD_GetChipsetInfo, the buffer gets two characters of slack, and its
                    ' capacity in characters is passed as the size.
                    Dim sb As New StringBuilder(requiredSize + 2)
                    ' Only a successful second call leads to parsing. A failed call skips this
                    ' device, and the index still advances below.
                    If SetupDiGetDeviceInstanceId(hDevInfo, devInfoData, sb, sb.Capacity, requiredSize) Then
                        ' The instance id text as SetupAPI wrote it, before any case change.
                        ' ReadInfo keeps this exact text in its result.
                        Dim deviceId As String = sb.ToString()
                        ' The prefix test ignores case, so "pci\" ids pass too. Every other
                        ' enumerator is skipped before any regex work.
                        If deviceId.StartsWith("PCI\", StringComparison.OrdinalIgnoreCase) Then
                            ' socket is handed on but plays no part in ReadInfo's result.
                            Dim info As CpuChipset = ReadInfo(deviceId, socket)
                            ' Nothing from ReadInfo means this device is not a recognised chipset,
                            ' and the scan continues.
                            If info IsNot Nothing Then
                                ' Preference: Intel Chipset (8086), or the first found.
                                If bestMatch Is Nothing OrElse info.ManufacturerCode = "ven_8086" Then
                                    ' Example: NVIDIA at index 2 and AMD at index 5 keep NVIDIA.
                                    ' Adding Intel at index 9 replaces NVIDIA with the Intel
                                    ' match.
                                    bestMatch = info
                                End If
                                ' A non-Intel match never stops the loop, so on a board without a
                                ' listed Intel device every present device is examined.
                                If info.ManufacturerCode = "ven_8086" Then
                                    ' Leaves the loop at the first Intel match. Later devices,
                                    ' including other Intel ones, are never read.
                                    Exit Do
                                End If
                            End If
                        End If
                    End If
                End If
                ' Skipped devices, whether non-PCI, unsized, failed or unmatched, still advance
                ' the index here, so the loop cannot stall on one device.
                idx += 1
            Loop
            ' A PCI match always wins over the socket catalogue, even a non-Intel one found before
            ' the scan ended.
            If bestMatch IsNot Nothing Then Return bestMatch
            ' With the default "" socket this gives an empty array, so only the all-empty result
            ' below can follow.
            Dim chips() As String = GetChipsetsForSocket(socket)
            ' Only the last constructor argument is filled, in the position where ReadInfo passes
            ' the chip name. The vendor, id, subsystem and revision fields stay empty, so callers
            ' can tell a catalogue answer from a PCI match.
            If chips.Length = 1 Then
                ' Example: GetChipsetInfo("FL1") on a machine with no listed PCI chipset passes
                ' "Ryzen SoC" as the chip name, with every other argument "".
                Return New CpuChipset("", "", "", "", "", chips(0))
            End If
            ' Once the device list has opened, this method returns a CpuChipset with every field
            ' empty rather than Nothing. Nothing is returned only when SetupDiGetClassDevs fails.
            Return New CpuChipset("", "", "", "", "", "")
        Finally
            ' Runs whether the method returns a match, a catalogue answer or the empty result, or
            ' throws. The handle is not used after this call.
            SetupDiDestroyDeviceInfoList(hDevInfo)
        End Try
    End Function


    ' Compatibilidad legacy
    Public Shared ReadOnly Property CPUChipset As String
        Get
            ' Each read runs a full device enumeration with no socket. The value is not cached, so
            ' repeated reads cost a SetupAPI scan each time.
            Return GetChipsetInfo().Chipset
        End Get
    End Property

    ''' <summary>
    ''' Runs a full enumeration on every read without a socket, so only a PCI match or the all-empty
    ''' CpuChipset can come back.
    ''' </summary>
    Public Shared ReadOnly Property ChipsetDetails As CpuChipset
        Get
            ' Each read runs a fresh scan and builds a new CpuChipset, so two reads can differ if
            ' devices change in between. A caller that needs the value more than once can hold the
            ' result and avoid repeated scans.
            Return GetChipsetInfo()
        End Get
    End Property

End Class
