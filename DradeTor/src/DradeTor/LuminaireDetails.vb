' Groups twelve auto-implemented String properties describing a sensor and its power and alarm
' settings, with no logic; instances are marked Serializable.
Namespace DradeTor
<Serializable>
Public Class LuminaireDetails
    Public Property Created_at As String
    Public Property Sensor_mode As String
    Public Property Time_between_measurements As String
    Public Property Number_of_records As String
    Public Property Sensor_status As String
    Public Property Powered_from As String
    Public Property Battery As String
    Public Property Sensor_type As String
    Public Property High_alarm As String
    Public Property Low_alarm As String
    Public Property WiFi_signal_strength As String
    Public Property Last_update As String
End Class
End Namespace
