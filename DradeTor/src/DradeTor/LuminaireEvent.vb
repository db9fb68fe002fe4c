' Plain record of an event type with start and end dates.
Namespace DradeTor
Public Class LuminaireEvent
    Public Property EventType As String
    Public Property Start_Date As Date
    Public Property End_Date As Date
End Class
End Namespace
