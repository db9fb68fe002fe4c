' Empty marker attributes; the resolver's type argument selects which marked properties serialize.
Namespace DradeTor
Public Class JsonPersistenceAttrib
    Inherits Attribute

    Public Sub New()
    End Sub
End Class


Public Class JsonConfigAttrib
    Inherits Attribute

    Public Sub New()
    End Sub
End Class
End Namespace
