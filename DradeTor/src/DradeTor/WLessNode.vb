' Plain data holder for a wireless node: its UID, point type, registration flag and name.
Namespace DradeTor
Public Class WLessNode
    Public Property UID As UInteger
    Public Property NodeType As GenDef.PointType
    Public Property Registered As Boolean
    Public Property Name As String
End Class
End Namespace
