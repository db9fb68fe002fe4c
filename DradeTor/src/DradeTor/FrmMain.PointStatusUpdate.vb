' Merges a newly received status record into the stored status of a network point, which is an
' extender, a wireless I/O module or a luminaire, and turns the raw flags into debounced fault and
' normal events. ApplyStatusUpdate branches on the point type and copies the link statistics
' first. It then runs each condition through a per-point counter, which must reach a configured
' threshold before the fault is latched and logged, and must fall back to zero before the clearing
' event is logged. For extenders and luminaires, a latched SPI communication fault ends the update
' early. Exceptions are shown as a toast and written to the errors log instead of propagating.
Option Compare Text

#Region "Imports"

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports FTD2XX_NET
Imports NamedPipeWrapper
Imports Newtonsoft.Json
Imports SimpleWifi.Win32.Interop


Imports App

#End Region

Namespace DradeTor
Partial Public Class FrmMain


#Region "Memory Management"


#End Region


#Region "Validate Point Data"

#Region "Link GUI with point data"

  ''' <summary>
  ''' p and s arrive untyped and are cast by objPointType. If either object does not match the
  ''' declared type, TryCast yields Nothing. The first member access on it then throws, and the
  ''' Catch at the end handles the error, so the stored status stays unchanged.
  ''' </summary>
  Private Sub ApplyStatusUpdate(p As Object,
                                s As Object,
                                objPointType As PointType)

    Try

    ' Extender branch: it copies link data, debounces the SPI error, checks the event-to-status
    ' ratio, then copies the identity fields.
    If objPointType = PointType.Extender Then

      Dim ThePoint As Extender = TryCast(p, Extender)
      Dim ThePointStatus As ExtenderStatus = TryCast(s, ExtenderStatus)

      ' The stored status is created on the first update so that the field copies below have a
      ' target.
      If ThePoint.Status Is Nothing Then ThePoint.Status = New ExtenderStatus()

      ' Link statistics are copied before any fault check, so they stay current even when a
      ' latched SPI fault ends the update below.
      With ThePoint.Status
        .RSSI = ThePointStatus.RSSI
        .NetworkLevel = ThePointStatus.NetworkLevel
        .HopCounter = ThePointStatus.HopCounter
        .MessageCounter = ThePointStatus.MessageCounter
        .LatencyCounter = ThePointStatus.LatencyCounter
        .Last_status_received_timestamp = ThePointStatus.Last_status_received_timestamp
      End With

      ' Debounce pattern used throughout: with a threshold of 3, three flagged updates take the
      ' counter 1, 2, 3. At 3 it is clamped to 4 and the fault is latched with one event. Clean
      ' updates then step it 4, 3, 2, 1, 0, and only at zero is the flag cleared and a normal
      ' event logged. Mixed updates move the counter up and down, so isolated glitches neither
      ' raise nor clear a fault.
      If ThePointStatus.Resolved_SPI_Comm_Error Then
        ThePoint.SPI_Comm_Error_Debounce += 1
        If ThePoint.SPI_Comm_Error_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
          ' Clamping to threshold + 1 bounds the counter, so recovery always takes threshold + 1
          ' clean updates however long the fault lasted.
          ThePoint.SPI_Comm_Error_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
          ' The event is logged only on the False-to-True transition, so further flagged updates
          ' at the clamp add no duplicate fault rows.
          If ThePoint.Status.SPI_Comm_Error = False Then
            ThePoint.Status.SPI_Comm_Error = True
            AddEventRow(eventCategoryType.FAULT_EVENT, ThePoint.Address,
                       ThePoint.Name, "", eventSource.SOURCE_EXTENDER,
                       eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR)
          End If
        End If
      Else
        ' The guard keeps the counter from going below zero during long runs of clean updates.
        If ThePoint.SPI_Comm_Error_Debounce <> 0 Then
          ThePoint.SPI_Comm_Error_Debounce -= 1
        End If
        ' The zero test runs even when the counter was already zero. A flag that is still set is
        ' therefore cleared on the next clean update.
        If ThePoint.SPI_Comm_Error_Debounce = 0 Then
          If ThePoint.Status.SPI_Comm_Error = True Then
            ThePoint.Status.SPI_Comm_Error = False
            AddEventRow(eventCategoryType.NORMAL_EVENT, ThePoint.Address,
                       ThePoint.Name, "", eventSource.SOURCE_EXTENDER,
                       eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR)
          End If
        End If
      End If

      ' While the SPI fault is latched, the ratio check, the identity copy and the
      ' scheduled-config refresh are all skipped for this update.
      If ThePoint.Status.SPI_Comm_Error = True Then Exit Sub

      ' The ratio is evaluated only after more than 20 statuses, which also keeps the division
      ' away from zero. For example, 5 events over 21 statuses gives 0.238, which counts as high,
      ' while 4 over 21 gives 0.19, which counts as normal.
      If MasterPanel1.Settings.ReportHighEventsPercentAsFault = True AndAlso
         ThePoint.StatusCounter > 20 Then
        If (ThePoint.EventsCounter / ThePoint.StatusCounter) >= 0.2 Then
          ThePoint.High_Events_to_Status_Percentage_Debounce += 1
          If ThePoint.High_Events_to_Status_Percentage_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
            ThePoint.High_Events_to_Status_Percentage_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
            ' This latch lives on the point itself, not on its Status object, so replacing Status
            ' does not reset it.
            If ThePoint.HasHighEventsToStatusPercentage = False Then
              ThePoint.HasHighEventsToStatusPercentage = True
              AddEventRow(eventCategoryType.FAULT_EVENT, ThePoint.Address,
                         ThePoint.Name, "", eventSource.SOURCE_EXTENDER,
                         eventDescription.HIGH_EVENTS_PERCENTAGE)
            End If
          End If
        Else
          If ThePoint.High_Events_to_Status_Percentage_Debounce <> 0 Then
            ThePoint.High_Events_to_Status_Percentage_Debounce -= 1
          End If
          If ThePoint.High_Events_to_Status_Percentage_Debounce = 0 Then
            If ThePoint.HasHighEventsToStatusPercentage = True Then
              ThePoint.HasHighEventsToStatusPercentage = False
              AddEventRow(eventCategoryType.NORMAL_EVENT, ThePoint.Address,
                         ThePoint.Name, "", eventSource.SOURCE_EXTENDER,
                         eventDescription.HIGH_EVENTS_PERCENTAGE)
            End If
          End If
        End If
      End If

      ' In the extender branch, the identity and version fields are copied on every update that
      ' passes the SPI check. The other branches copy them only when Module_Version_Hex is
      ' present.
      With ThePoint.Status
        .Version_High_Hex = ThePointStatus.Version_High_Hex
        .Version_Low_Hex = ThePointStatus.Version_Low_Hex
        .Module_Version_Hex = ThePointStatus.Module_Version_Hex
        .Module_Type_And_Flags_Hex = ThePointStatus.Module_Type_And_Flags_Hex
        .TimeToSend_Hex = ThePointStatus.TimeToSend_Hex
        .SID3_Hex = ThePointStatus.SID3_Hex
        .SID2_Hex = ThePointStatus.SID2_Hex
        .SID1_Hex = ThePointStatus.SID1_Hex
        .SID0_Hex = ThePointStatus.SID0_Hex
        .RFChannel_Hex = ThePointStatus.RFChannel_Hex

        .RC1181_FW_Version_high_Hex = ThePointStatus.RC1181_FW_Version_high_Hex
        .RC1181_FW_Version_low_Hex = ThePointStatus.RC1181_FW_Version_low_Hex
      End With

      ' The refresh runs after the new fields are in place, so it sees this update's values.
      ThePoint.Update_NetConfigUpdateScheduled_status()

    ElseIf objPointType = PointType.WirelessIO Then

      ' Wireless I/O branch: it has no SPI check, so it always runs to the end unless an exception
      ' occurs.
      Dim ThePoint As WirelessIO = TryCast(p, WirelessIO)
      Dim ThePointStatus As WirelessIOStatus = TryCast(s, WirelessIOStatus)

      ' As with the extender, the status object is created on first use before the link fields are
      ' copied into it.
      If ThePoint.Status Is Nothing Then ThePoint.Status = New WirelessIOStatus()
      With ThePoint.Status
        .RSSI = ThePointStatus.RSSI
        .NetworkLevel = ThePointStatus.NetworkLevel
        .HopCounter = ThePointStatus.HopCounter
        .MessageCounter = ThePointStatus.MessageCounter
        .LatencyCounter = ThePointStatus.LatencyCounter
        .Last_status_received_timestamp = ThePointStatus.Last_status_received_timestamp
      End With

      ' Same ratio debounce as the extender, but logged with the wireless I/O source.
      If MasterPanel1.Settings.ReportHighEventsPercentAsFault = True AndAlso
         ThePoint.StatusCounter > 20 Then
        If (ThePoint.EventsCounter / ThePoint.StatusCounter) >= 0.2 Then
          ThePoint.High_Events_to_Status_Percentage_Debounce += 1
          If ThePoint.High_Events_to_Status_Percentage_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
            ThePoint.High_Events_to_Status_Percentage_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
            If ThePoint.HasHighEventsToStatusPercentage = False Then
              ThePoint.HasHighEventsToStatusPercentage = True
              AddEventRow(eventCategoryType.FAULT_EVENT, ThePoint.Address,
                         ThePoint.Name, "", eventSource.SOURCE_WIRELESS_IO,
                         eventDescription.HIGH_EVENTS_PERCENTAGE)
            End If
          End If
        Else
          If ThePoint.High_Events_to_Status_Percentage_Debounce <> 0 Then
            ThePoint.High_Events_to_Status_Percentage_Debounce -= 1
          End If
          If ThePoint.High_Events_to_Status_Percentage_Debounce = 0 Then
            If ThePoint.HasHighEventsToStatusPercentage = True Then
              ThePoint.HasHighEventsToStatusPercentage = False
              AddEventRow(eventCategoryType.NORMAL_EVENT, ThePoint.Address,
                         ThePoint.Name, "", eventSource.SOURCE_WIRELESS_IO,
                         eventDescription.HIGH_EVENTS_PERCENTAGE)
            End If
          End If
        End If
      End If

      With ThePoint.Status
        ' StatusHex and the type/flags byte are taken from every update, whether or not the
        ' version block below is present.
        .StatusHex = ThePointStatus.StatusHex
        .Module_Type_And_Flags_Hex = ThePointStatus.Module_Type_And_Flags_Hex

        ' A status without Module_Version_Hex leaves the previously stored identity fields
        ' untouched rather than blanking them.
        If Not ThePointStatus.Module_Version_Hex Is Nothing Then
          .TimeToSend_Hex = ThePointStatus.TimeToSend_Hex
          .Module_Version_Hex = ThePointStatus.Module_Version_Hex
          .SID3_Hex = ThePointStatus.SID3_Hex
          .SID2_Hex = ThePointStatus.SID2_Hex
          .SID1_Hex = ThePointStatus.SID1_Hex
          .SID0_Hex = ThePointStatus.SID0_Hex
          .RFChannel_Hex = ThePointStatus.RFChannel_Hex

          .RC1181_FW_Version_high_Hex = ThePointStatus.RC1181_FW_Version_high_Hex
          .RC1181_FW_Version_low_Hex = ThePointStatus.RC1181_FW_Version_low_Hex
        End If

        ' These inputs are copied directly, without a debounce and without events.
        .Input_2_Detected = ThePointStatus.Input_2_Detected
        .Relay_1_Armed = ThePointStatus.Relay_1_Armed
        .Relay_2_Armed = ThePointStatus.Relay_2_Armed
        .Supply_From_DC = ThePointStatus.Supply_From_DC

        ' Rising-edge detection: the stored value is still the old one here, because it is
        ' overwritten only on the lines after these checks. An emergency is logged once, when
        ' Input_1 goes from False to True. No event is logged when it falls, and no debounce is
        ' applied. Moving the assignments above this check would stop the events from firing.
        If Not (.Input_1_Detected) AndAlso ThePointStatus.Input_1_Detected Then
          AddSourcedEvent(eventCategoryType.EMERGENCY_EVENT, ThePoint.Address, ThePoint.Name,
                     eventSource.SOURCE_WIRELESS_IO, eventDescription.EMERGENCY)
        End If

        ' The VCC fault uses the same edge test: one fault event when VCC_NOK turns on, and
        ' nothing when it turns off.
        If Not (.VCC_NOK) AndAlso ThePointStatus.VCC_NOK Then
          AddSourcedEvent(eventCategoryType.FAULT_EVENT, ThePoint.Address, ThePoint.Name,
                     eventSource.SOURCE_WIRELESS_IO, eventDescription.VCC_FAULT)
        End If

        ' These assignments must come after both edge checks, since the checks compare against the
        ' old values.
        .VCC_NOK = ThePointStatus.VCC_NOK
        .Input_1_Detected = ThePointStatus.Input_1_Detected
      End With

      ThePoint.Update_NetConfigUpdateScheduled_status()

    Else
      ' Any type other than Extender or WirelessIO is handled as a luminaire.
      Dim ThePoint As WLessLuminaire = TryCast(p, WLessLuminaire)
      Dim ThePointStatus As LuminaireStatus = TryCast(s, LuminaireStatus)

      ' The link statistics are copied before the SPI check, so they are refreshed even when the
      ' update ends early.
      If ThePoint.Status Is Nothing Then ThePoint.Status = New LuminaireStatus()
      With ThePoint.Status
        .RSSI = ThePointStatus.RSSI
        .NetworkLevel = ThePointStatus.NetworkLevel
        .HopCounter = ThePointStatus.HopCounter
        .MessageCounter = ThePointStatus.MessageCounter
        .LatencyCounter = ThePointStatus.LatencyCounter
        .Last_status_received_timestamp = ThePointStatus.Last_status_received_timestamp
      End With

      ' The SPI debounce matches the extender branch, but events go through AddLuminaireEvent,
      ' which takes the point object.
      If ThePointStatus.Resolved_SPI_Comm_Error Then
        ThePoint.SPI_Comm_Error_Debounce += 1
        If ThePoint.SPI_Comm_Error_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
          ThePoint.SPI_Comm_Error_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
          If ThePoint.Status.SPI_Comm_Error = False Then
            ThePoint.Status.SPI_Comm_Error = True
            AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR)
          End If
        End If
      Else
        If ThePoint.SPI_Comm_Error_Debounce <> 0 Then
          ThePoint.SPI_Comm_Error_Debounce -= 1
        End If
        If ThePoint.SPI_Comm_Error_Debounce = 0 Then
          If ThePoint.Status.SPI_Comm_Error = True Then
            ThePoint.Status.SPI_Comm_Error = False
            AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR)
          End If
        End If
      End If

      ' With the SPI fault latched, every luminaire check below is frozen, and so are the
      ' measurement fields and the refresh. Their counters keep their current values.
      If ThePoint.Status.SPI_Comm_Error = True Then Exit Sub


      ' Lamp fault, debounced with the shared fault threshold.
      If ThePointStatus.Lamp_Fault = True Then
        ThePoint.Lamp_Fault_Debounce += 1
        If ThePoint.Lamp_Fault_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
          ThePoint.Lamp_Fault_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
          If ThePoint.Status.Lamp_Fault = False Then
            ThePoint.Status.Lamp_Fault = True
            AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.LAMP_FAULT_)
          End If
        End If
      Else
        If ThePoint.Lamp_Fault_Debounce <> 0 Then
          ThePoint.Lamp_Fault_Debounce -= 1
        End If
        If ThePoint.Lamp_Fault_Debounce = 0 Then
          If ThePoint.Status.Lamp_Fault = True Then
            ThePoint.Status.Lamp_Fault = False
            AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.LAMP_FAULT_)
          End If
        End If
      End If

      ' Battery capacity fault, debounced with the shared fault threshold.
      If ThePointStatus.Battery_Capacity_Fault = True Then
        ThePoint.Battery_Capacity_Fault_Debounce += 1
        If ThePoint.Battery_Capacity_Fault_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
          ThePoint.Battery_Capacity_Fault_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
          If ThePoint.Status.Battery_Capacity_Fault = False Then
            ThePoint.Status.Battery_Capacity_Fault = True
            AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.BATTERY_CAPACITY_)
          End If
        End If
      Else
        If ThePoint.Battery_Capacity_Fault_Debounce <> 0 Then
          ThePoint.Battery_Capacity_Fault_Debounce -= 1
        End If
        If ThePoint.Battery_Capacity_Fault_Debounce = 0 Then
          If ThePoint.Status.Battery_Capacity_Fault = True Then
            ThePoint.Status.Battery_Capacity_Fault = False
            AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.BATTERY_CAPACITY_)
          End If
        End If
      End If

      ' Battery fault: reads the Resolved_ flag and latches Status.BATTERY_FAULT.
      If ThePointStatus.Resolved_BATTERY_FAULT_FLAG Then
        ThePoint.Battery_Fault_Debounce += 1
        If ThePoint.Battery_Fault_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
          ThePoint.Battery_Fault_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
          If ThePoint.Status.BATTERY_FAULT = False Then
            ThePoint.Status.BATTERY_FAULT = True
            AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.BATTERY)
          End If
        End If
      Else
        If ThePoint.Battery_Fault_Debounce <> 0 Then
          ThePoint.Battery_Fault_Debounce -= 1
        End If
        If ThePoint.Battery_Fault_Debounce = 0 Then
          If ThePoint.Status.BATTERY_FAULT = True Then
            ThePoint.Status.BATTERY_FAULT = False
            AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.BATTERY)
          End If
        End If
      End If

      ' Charger fault, debounced with the shared fault threshold.
      If ThePointStatus.Charger_Fault Then
        ThePoint.Charger_Fault_Debounce += 1
        If ThePoint.Charger_Fault_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
          ThePoint.Charger_Fault_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
          If ThePoint.Status.Charger_Fault = False Then
            ThePoint.Status.Charger_Fault = True
            AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.CHARGER)
          End If
        End If
      Else
        If ThePoint.Charger_Fault_Debounce <> 0 Then
          ThePoint.Charger_Fault_Debounce -= 1
        End If
        If ThePoint.Charger_Fault_Debounce = 0 Then
          If ThePoint.Status.Charger_Fault = True Then
            ThePoint.Status.Charger_Fault = False
            AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.CHARGER)
          End If
        End If
      End If

      ' Val returns 0 for empty or non-numeric text, so the model check is skipped when no model
      ' is reported. In that case the wrong-luminaire counter keeps its value.
      If Val(ThePointStatus.Luminary_Model) <> 0 Then
        ' Option Compare Text makes this string comparison case-insensitive. A model that differs
        ' only in letter case counts as a match.
        If ThePointStatus.Luminary_Model <> ToStandardLabel(ThePoint.Model.Code) Then
          ThePoint.Wrong_Luminaire_Debounce += 1
          If ThePoint.Wrong_Luminaire_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
            ThePoint.Wrong_Luminaire_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
            If ThePoint.Status.Has_Wrong_Luminaire_Type = False Then
              ThePoint.Status.Has_Wrong_Luminaire_Type = True
              AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                         eventDescription.WRONG_LUMINARY)
            End If
          End If
        Else
          If ThePoint.Wrong_Luminaire_Debounce <> 0 Then
            ThePoint.Wrong_Luminaire_Debounce -= 1
          End If
          If ThePoint.Wrong_Luminaire_Debounce = 0 Then
            If ThePoint.Status.Has_Wrong_Luminaire_Type = True Then
              ThePoint.Status.Has_Wrong_Luminaire_Type = False
              ' The clearing event uses CORRECT_LUMINARY rather than repeating WRONG_LUMINARY.
              AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                         eventDescription.CORRECT_LUMINARY)
            End If
          End If
        End If
      End If


      ' The low-RSSI check runs only when the setting is on and ThePointStatus.RSSI evaluates as
      ' True. Otherwise its counter and flag are left as they are.
      If MasterPanel1.Settings.ReportLowRssiAsFault Then
        If ThePointStatus.RSSI Then
          ' The low/not-low decision is delegated to the status object, which is given both the
          ' setting and the configured limit.
          If ThePointStatus.IsRssiLevelLow(MasterPanel1.Settings.ReportLowRssiAsFault, MasterPanel1.Settings.LowRssiLimit) Then
            ThePoint.Low_RSSI_Debounce += 1
            If ThePoint.Low_RSSI_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
              ThePoint.Low_RSSI_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
              If ThePoint.Status.HasLowRSSI = False Then
                ThePoint.Status.HasLowRSSI = True
                AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                           eventDescription.LOW_RSSI)
              End If
            End If
          Else
            If ThePoint.Low_RSSI_Debounce <> 0 Then
              ThePoint.Low_RSSI_Debounce -= 1
            End If
            If ThePoint.Low_RSSI_Debounce = 0 Then
              If ThePoint.Status.HasLowRSSI = True Then
                ThePoint.Status.HasLowRSSI = False
                AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                           eventDescription.LOW_RSSI)
              End If
            End If
          End If
        End If
      End If

      ' Same ratio debounce as the other branches, logged through AddLuminaireEvent.
      If MasterPanel1.Settings.ReportHighEventsPercentAsFault = True AndAlso
           ThePoint.StatusCounter > 20 Then
        If (ThePoint.EventsCounter / ThePoint.StatusCounter) >= 0.2 Then
          ThePoint.High_Events_to_Status_Percentage_Debounce += 1
          If ThePoint.High_Events_to_Status_Percentage_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE Then
            ThePoint.High_Events_to_Status_Percentage_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE + 1
            If ThePoint.HasHighEventsToStatusPercentage = False Then
              ThePoint.HasHighEventsToStatusPercentage = True
              AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                         eventDescription.HIGH_EVENTS_PERCENTAGE)
            End If
          End If
        Else
          If ThePoint.High_Events_to_Status_Percentage_Debounce <> 0 Then
            ThePoint.High_Events_to_Status_Percentage_Debounce -= 1
          End If
          If ThePoint.High_Events_to_Status_Percentage_Debounce = 0 Then
            If ThePoint.HasHighEventsToStatusPercentage = True Then
              ThePoint.HasHighEventsToStatusPercentage = False
              AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                         eventDescription.HIGH_EVENTS_PERCENTAGE)
            End If
          End If
        End If
      End If

      ' Mains fault uses its own emergency threshold and logs an EMERGENCY_EVENT when latched. The
      ' clearing event reuses the EMERGENCY description with the NORMAL category.
      If ThePointStatus.Mains_Fault Then
        ThePoint.InEmergency_Debounce += 1
        If ThePoint.InEmergency_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_EMERGENCY_DEBOUNCE Then
          ThePoint.InEmergency_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_EMERGENCY_DEBOUNCE + 1
          If Not (ThePoint.Status.Mains_Fault) Then
            ThePoint.Status.Mains_Fault = True
            AddLuminaireEvent(eventCategoryType.EMERGENCY_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.EMERGENCY)
          End If
        End If
      Else
        If ThePoint.InEmergency_Debounce <> 0 Then
          ThePoint.InEmergency_Debounce -= 1
        End If
        If ThePoint.InEmergency_Debounce = 0 Then
          If ThePoint.Status.Mains_Fault Then
            ThePoint.Status.Mains_Fault = False
            AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.EMERGENCY)
          End If
        End If
      End If

      ' Battery cut-off has its own threshold setting but is logged as an ordinary fault.
      If ThePointStatus.Resolved_BATTERY_CUT_OFF_STATUS Then
        ThePoint.CutOff_Debounce += 1
        If ThePoint.CutOff_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_BATTERY_CUTOFF_DEBOUNCE Then
          ThePoint.CutOff_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_BATTERY_CUTOFF_DEBOUNCE + 1
          If ThePoint.Status.BATTERY_CUT_OFF_STATUS = False Then
            ThePoint.Status.BATTERY_CUT_OFF_STATUS = True
            AddLuminaireEvent(eventCategoryType.FAULT_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.BATTERY_CUT_OFF)
          End If
        End If
      Else
        If ThePoint.CutOff_Debounce <> 0 Then
          ThePoint.CutOff_Debounce -= 1
        End If
        If ThePoint.CutOff_Debounce = 0 Then
          If ThePoint.Status.BATTERY_CUT_OFF_STATUS = True Then
            ThePoint.Status.BATTERY_CUT_OFF_STATUS = False
            AddLuminaireEvent(eventCategoryType.NORMAL_EVENT, ThePoint, eventSource.SOURCE_LUMINAIRE,
                       eventDescription.BATTERY_CUT_OFF)
          End If
        End If
      End If

      ' The lamp test is debounced with the test threshold, but only the flag changes; no event is
      ' logged in either direction.
      If ThePointStatus.Lamp_Test_Running Then
        ThePoint.In_Lamp_Test_Debounce += 1
        If ThePoint.In_Lamp_Test_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_TEST_DEBOUNCE Then
          ThePoint.In_Lamp_Test_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_TEST_DEBOUNCE + 1
          If ThePoint.Status.Lamp_Test_Running = False Then
            ThePoint.Status.Lamp_Test_Running = True
          End If
        End If
      Else
        If ThePoint.In_Lamp_Test_Debounce <> 0 Then
          ThePoint.In_Lamp_Test_Debounce -= 1
        End If
        If ThePoint.In_Lamp_Test_Debounce = 0 Then
          If ThePoint.Status.Lamp_Test_Running = True Then
            ThePoint.Status.Lamp_Test_Running = False
          End If
        End If
      End If

      ' The battery test follows the same flag-only debounce as the lamp test.
      If ThePointStatus.Battery_Test_Running Then
        ThePoint.In_Battery_Test_Debounce += 1
        If ThePoint.In_Battery_Test_Debounce >= MasterPanel1.Settings.HOW_MANY_TIMES_TEST_DEBOUNCE Then
          ThePoint.In_Battery_Test_Debounce = MasterPanel1.Settings.HOW_MANY_TIMES_TEST_DEBOUNCE + 1
          If ThePoint.Status.Battery_Test_Running = False Then
            ThePoint.Status.Battery_Test_Running = True
          End If
        End If
      Else
        If ThePoint.In_Battery_Test_Debounce <> 0 Then
          ThePoint.In_Battery_Test_Debounce -= 1
        End If
        If ThePoint.In_Battery_Test_Debounce = 0 Then
          If ThePoint.Status.Battery_Test_Running = True Then
            ThePoint.Status.Battery_Test_Running = False
          End If
        End If
      End If

      ' Mode flags and raw measurements are copied on every update without a debounce.
      With ThePoint.Status
        .In_Forced_Emergency = ThePointStatus.ForcedEmergency
        .Maintained = ThePointStatus.Maintained
        .Battery_Charging = ThePointStatus.Battery_Charging
        .Battery_Voltage_Hex = ThePointStatus.Battery_Voltage_Hex
        .Charge_Current_Hex = ThePointStatus.Charge_Current_Hex
        .Lamp_Current_Hex = ThePointStatus.Lamp_Current_Hex
        .Autonomy_Hex = ThePointStatus.Autonomy_Hex

        ' The identity block is copied only when Module_Version_Hex is present, keeping the last
        ' known values otherwise. This includes the model bytes.
        If Not ThePointStatus.Module_Version_Hex Is Nothing Then
          .Module_Version_Hex = ThePointStatus.Module_Version_Hex
          .Module_Type_And_Flags_Hex = ThePointStatus.Module_Type_And_Flags_Hex

          .RC1181_FW_Version_high_Hex = ThePointStatus.RC1181_FW_Version_high_Hex
          .RC1181_FW_Version_low_Hex = ThePointStatus.RC1181_FW_Version_low_Hex

          .SID3_Hex = ThePointStatus.SID3_Hex
          .SID2_Hex = ThePointStatus.SID2_Hex
          .SID1_Hex = ThePointStatus.SID1_Hex
          .SID0_Hex = ThePointStatus.SID0_Hex
          .RFChannel_Hex = ThePointStatus.RFChannel_Hex
          .Luminary_Model_Low_Hex = ThePointStatus.Luminary_Model_Low_Hex
          .Luminary_Model_High_And_Flags_Hex = ThePointStatus.Luminary_Model_High_And_Flags_Hex
          .Version_High_Hex = ThePointStatus.Version_High_Hex
          .Version_Low_Hex = ThePointStatus.Version_Low_Hex
          .TimeToSend_Hex = ThePointStatus.TimeToSend_Hex
        End If

        ' A status without Dimming_Level_Hex keeps the previously stored dimming level.
        If Not ThePointStatus.Dimming_Level_Hex Is Nothing Then
          .Dimming_Level_Hex = ThePointStatus.Dimming_Level_Hex
        End If
      End With
      ' The refresh runs after the luminaire fields are updated, so it sees this update's values.
      ThePoint.Update_NetConfigUpdateScheduled_status()
    End If

    Catch ex As Exception
      ' Changes made before the exception stay in place. For example, a flag latched just before a
      ' failed event write remains set, and the later steps of this update are skipped.
      ShowToast(ex.Message)
      LogWriter1.WriteToErrorsLog("", ex.Message & vbNewLine & ex.StackTrace)
    End Try

  End Sub

#End Region

#End Region


End Class
End Namespace
