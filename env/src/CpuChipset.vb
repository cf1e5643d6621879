''' <summary>
''' One chipset found by CpuChipsetDetector: the PCI vendor code ("ven_8086") and its name, the
''' device instance id, "subsys_..." and "rev_..." (empty when the id has none) and the chipset
''' name. The socket fallback leaves every field but Chipset empty.
''' </summary>
Public Class CpuChipset
    Public ReadOnly Property ManufacturerCode As String
    Public ReadOnly Property Manufacturer As String
    Public ReadOnly Property DeviceId As String
    Public ReadOnly Property Subsystem As String
    Public ReadOnly Property Revision As String
    Public ReadOnly Property Chipset As String

    Public Sub New(manufacturerCode As String, manufacturer As String, deviceId As String, subsystem As String, revision As String, chipset As String)
        Me.ManufacturerCode = manufacturerCode
        Me.Manufacturer = manufacturer
        Me.DeviceId = deviceId
        Me.Subsystem = subsystem
        Me.Revision = revision
        Me.Chipset = chipset
    End Sub
End Class
