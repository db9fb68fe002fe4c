' Declares the delegate signatures FrmMain uses to wrap its own methods as callable objects,
' covering event logging, luminaire, extender, wireless I/O and gateway rows, counters, tablet
' status and messages, plus an enumeration of luminaire list filters. Nothing here runs; each
' delegate only fixes the parameter list a target method must match.
Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Takes the luminaire object itself, whereas EventWithDetailsDelegate carries its name and RF
    ''' address as strings and EventLogDelegate only the RF address.
    ''' </summary>
    Private Delegate Sub LuminaireEventDelegate(ByVal st As GenDef.eventCategoryType, ByVal lumin As WLessLuminaire, ByVal source As GenDef.eventSource, ByVal desc As GenDef.eventDescription)
    Private Delegate Sub EventWithDetailsDelegate(ByVal st As GenDef.eventCategoryType, ByVal luminName As String, ByVal RFAddr As String, ByVal source As GenDef.eventSource, ByVal desc As GenDef.eventDescription)
    Private Delegate Sub BooleanFlagDelegate(ByVal flag As Boolean)

    ''' <summary>
    ''' Public, unlike most delegates here, so code outside FrmMain can also name these two types.
    ''' </summary>
    Public Delegate Sub ShowToastDelegate(ByVal _notification As String)
    Public Delegate Sub UpdateLuminOnlineIfNeededDelegate(ByVal lumin As WLessLuminaire)
    Private Delegate Sub CounterUpdateDelegate(ByVal luminCode As Integer, ByVal eventCode As Integer, ByVal eventTime As DateTime, ByVal isDimmed As Boolean)
    Private Delegate Sub SimpleActionDelegate()
    Private Delegate Sub CountdownUpdater(ByVal luminCode As Integer, ByVal eventTime As DateTime)
    Private Delegate Sub CounterUpdater(ByVal luminCode As Integer, ByVal eventCode As Integer, ByVal eventTime As DateTime, ByVal isDimmed As Boolean)

    ''' <summary>
    ''' Values are explicit integers, so a filter can be stored or compared as a number; None is 0,
    ''' the default of any unset LuminaireFilter variable.
    ''' </summary>
    Private Enum LuminaireFilter As Integer
        None = 0
        Online = 1
        Offline = 2
        WithAnyFault = 3
        WithLampFault = 4
        WithBatteryFault = 5
        OnTest = 6
        InEmergency = 7
        NotInTest = 8
        NotLampTestMade = 9
    End Enum

    Private Delegate Sub TabletStatusDelegate(ByVal status As EvralorTabletManager.EvralorTabletStatus)
    Private Delegate Sub CompletionDelegate()
    Private Delegate Sub ExtenderDelegate(ByVal extender As Extender)
    ''' <summary>
    ''' The three Add...Invoker delegates share one shape, a gateway first and an online flag last,
    ''' differing only in the device type passed between them.
    ''' </summary>
    Private Delegate Sub AddExtenderInvoker(ByVal gateway As Gateway, ByVal extender As Extender, ByVal online As Boolean)
    Private Delegate Sub AddLuminaireInvoker(ByVal gateway As Gateway, ByVal luminaire As WLessLuminaire, ByVal online As Boolean)
    Private Delegate Sub AddWirelessIOInvoker(ByVal gateway As Gateway, ByVal wirelessIO As WirelessIO, ByVal online As Boolean)
    Private Delegate Sub WirelessIORowUpdater(ByVal wirelessIO As WirelessIO)
    Private Delegate Sub AddGatewayRowInvoker(ByVal row As DataGridViewRow)
    Private Delegate Sub EventLogDelegate(ByVal st As GenDef.eventCategoryType, ByVal luminRFAddr As String, ByVal source As GenDef.eventSource, ByVal desc As GenDef.eventDescription)
    Private Delegate Sub MessageDelegate(ByVal message As String)
End Class
End Namespace
