Namespace DradeTor
''' <summary>
''' The kind of point that the insert-point tab adds when its Tag holds no device.
''' </summary>
Public Enum DeviceKind
    Luminaire
    Extender
    WirelessIO
    OtherDevice
    RssiTester
End Enum
End Namespace
