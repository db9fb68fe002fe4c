' Holds the application's persisted options and a compact form of a luminaire sign. Settings is a
' flat set of defaults, with every property except Locked_LuminaireSigns tagged with
' JsonConfigAttrib, and several defaults taken from GenDef constants rather than literals.
' SimplifiedSign flattens a LuminaireSign into coordinates scaled back to 100 percent floor-plan
' size, a name and its luminaire. ConvertToLuminaireSign rebuilds a full sign by finding the
' luminaire with the same address among the master panel's gateways. The parameterless constructor
' lets a deserializer create the object and then fill its properties.
Imports App

Namespace DradeTor
<Serializable()>
Public Class Settings
    <JsonConfigAttrib()>
    Public Property CommunicationLogging As Boolean = False
    <JsonConfigAttrib()>
    Public Property ReportLowRssiAsFault As Boolean = False
    <JsonConfigAttrib()>
    Public Property LowRssiLimit As Integer = GenDef._DEFAULT_RSSI_LEVEL_LIMIT_TO_REPORT
    <JsonConfigAttrib()>
    Public Property ReportHighEventsPercentAsFault As Boolean = False
    <JsonConfigAttrib()>
    Public Property AutoLampTest_CmdResendIntervalSeconds = 60
    <JsonConfigAttrib()>
    Public Property FunctionTest_Interval_Day As Integer = 2 '"1-Month;2-Week"
    <JsonConfigAttrib()>
    Public Property FunctionTest_Interval_Time As DateTime = New DateTime(2017, 2, 3, 7, 0, 0)
    <JsonConfigAttrib()>
    Public Property CapacityTest1_Enabled As Boolean
    <JsonConfigAttrib()>
    Public Property CapacityTest1_Day As DateTime = New DateTime(2017, 1, 1, 7, 0, 0)
    <JsonConfigAttrib()>
    Public Property CapacityTest1_Time As DateTime = New DateTime(2017, 1, 1, 7, 0, 0)
    <JsonConfigAttrib()>
    Public Property CapacityTest2_Enabled As Boolean
    <JsonConfigAttrib()>
    Public Property CapacityTest2_Day As DateTime = New DateTime(2017, 1, 1, 7, 0, 0)
    <JsonConfigAttrib()>
    Public Property CapacityTest2_Time As DateTime = New DateTime(2017, 1, 1, 7, 0, 0)
    <JsonConfigAttrib()>
    Public Property NotifySettings As New NotificationSettings

    <JsonConfigAttrib()>
    Public Property HOW_MANY_TIMES_BATTERY_CUTOFF_DEBOUNCE As Integer = GenDef._DEFAULT_BATTERY_CUTOFF_DEBOUNCE
    <JsonConfigAttrib()>
    Public Property HOW_MANY_TIMES_FAULT_DEBOUNCE As Integer = GenDef._DEFAULT_FAULT_DEBOUNCE
    <JsonConfigAttrib()>
    Public Property HOW_MANY_TIMES_EMERGENCY_DEBOUNCE As Integer = GenDef._DEFAULT_EMERGENCY_DEBOUNCE
    <JsonConfigAttrib()>
    Public Property HOW_MANY_TIMES_TEST_DEBOUNCE As Integer = GenDef._DEFAULT_TEST_DEBOUNCE
    <JsonConfigAttrib()>
    Public Property TIMEOUT_COUNTER_LIMIT As Integer = GenDef._DEFAULT_TIMEOUT_COUNTER_LIMIT
    Public Property Locked_LuminaireSigns As Boolean = True
    <JsonConfigAttrib()>
    Public Property Scheduled_Mail_General_Reports_On As Boolean = False
    <JsonConfigAttrib()>
    Public Property Scheduled_Mail_General_Reports_Interval_Choice As Integer = 0
    <JsonConfigAttrib()>
    Public Property Scheduled_Mail_General_Reports_Was_Sent As Boolean = False
    <JsonConfigAttrib()>
    Public Property ReportTinyMeshEventsMsgDetail08or10 As Boolean = False
    <JsonConfigAttrib()>
    Public Property MaxDevicesPerGateway As Integer = 100
    <JsonConfigAttrib()>
    Public Property ReportEventsWrongData As Boolean = False
    <JsonConfigAttrib()>
    Public Property TabletScreenBrightnessInEmergency As Byte = 20
    <JsonConfigAttrib()>
    Public Property notFullScreen As Boolean = False

End Class

<Serializable()> Public Class SimplifiedSign

    <JsonConfigAttrib()>
    Public Property Coordinates As Point
    <JsonConfigAttrib()>
    Public Property Name As String
    <JsonConfigAttrib()>
    Public Property Luminaire As WLessLuminaire

    ''' <summary>
    ''' Converts Luminaire Sign to Simple Sign
    ''' </summary>
    ''' <param name="lumSign"></param>
    Public Sub New(ByRef lumSign As LuminaireSign)
        ' x and y stay 0 when the sign's parent is not a SchemeScreen, so such signs get the
        ' origin as their coordinates.
        Dim x As Integer, y As Integer

        Dim parentAsScheme = TryCast(lumSign.Parent, SchemeScreen)

        If parentAsScheme IsNot Nothing Then
            ' Dividing by percent/100 undoes the current zoom. A sign at X=300 on a plan shown at
            ' 150 percent stores 300 / 1.5 = 200, and the Double result is rounded when it is
            ' assigned to the Integer.
            x = lumSign.Location.X / (FrmMain.GetCurrentFloorPlanSizePercent(parentAsScheme) / 100)
            y = lumSign.Location.Y / (FrmMain.GetCurrentFloorPlanSizePercent(parentAsScheme) / 100)
        End If

        Coordinates = New Point(x, y)
        Name = lumSign.Name
        Luminaire = lumSign.Luminaire
    End Sub

    ''' <summary>
    ''' Create empty SimplifiedSign, that later can be filled by Json deserializer
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Create Luminaire sign based on detailed SimplifiedSign element
    ''' Converting Luminaire to extended WlessLuminaire by searching it in MasterPanel and it's gateways
    ''' </summary>
    ''' <returns></returns>
    Public Function ConvertToLuminaireSign() As LuminaireSign

        ' Gateways are searched in order, and the first luminaire with the same Address wins. Its
        ' full WLessLuminaire replaces the stored one, which is used here only for its address.
        For Each gateway In EventTextMapper.MasterPanel1.Gateways
            Dim extendedLum As WLessLuminaire = gateway.WLessLuminairies.Find(Function(l) l.Address = Me.Luminaire.Address)

            If extendedLum IsNot Nothing Then
                ' Coordinates are assigned to Location as stored, without applying the current
                ' floor-plan percentage.
                Return New LuminaireSign(extendedLum) With {.Location = Me.Coordinates, .Name = Me.Name}
            End If
        Next

        ' Nothing means no gateway holds a luminaire with this address, so callers must check the
        ' result.
        Return Nothing
    End Function

End Class
End Namespace
