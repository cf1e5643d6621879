''' <summary>
''' The bus a storage device hangs from, numbered as Windows numbers STORAGE_BUS_TYPE and as
''' MSFT_PhysicalDisk reports BusType, so a value read from either is used as it comes.
''' </summary>
Public Class StorageBus
    Public Enum STORAGE_BUS_TYPE As Byte
        BusTypeUnknown = 0
        BusTypeScsi = 1
        BusTypeAtapi = 2
        BusTypeAta = 3
        BusType1394 = 4
        BusTypeSsa = 5
        BusTypeFibre = 6
        BusTypeUsb = 7
        BusTypeRAID = 8
        BusTypeiScsi = 9
        BusTypeSas = 10
        BusTypeSata = 11
        BusTypeSd = 12
        BusTypeMmc = 13
        BusTypeVirtual = 14
        BusTypeFileBackedVirtual = 15
        BusTypeSpaces = 16
        BusTypeNvme = 17
        BusTypeSCM = 18
        BusTypeUfs = 19
        BusTypeNvmeof = 20
    End Enum
End Class
