' Builds the catalogues of luminaire, gateway, extender and wireless I/O models from
' semicolon-separated resource text, keeps the form's summary counters and title-bar signs in step
' with the counts reported by MasterPanel1, and switches tbcMainTabs between views. The Update
' methods copy each count to the overlays on the home, luminaires and system-test views, and
' several of them use a title-bar label's Visible property as a remembered state, so events are
' logged and commands sent only when that state flips. SendCommandToAllIO reads the fault and
' emergency sign labels to pick the value it sends, so its callers set those labels before calling
' it. Forced-emergency handling is split between UpdateOtherDevices_IN_Emergency_Sum, which counts
' SecondsLampStillInForcedEmergency up, and Handle_Forced_Emergency, which resets that counter or
' sends a single delayed Stop Test once it passes 90.
Option Compare Text

#Region "Imports"

Imports FTD2XX_NET
Imports NamedPipeWrapper
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Microsoft.Win32
Imports System.Management
Imports System.Net.Sockets
Imports App

#End Region

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one LuminaireModel per non-blank line of the selected resource to LumModels; the
    ''' list is not cleared here, so each call adds a full set again. Any exception, such as one
    ''' from a line with no ';', is shown as a toast and logged, and it stops the remaining lines
    ''' while the models already added stay in the list.
    ''' </summary>
    Private Sub LoadLuminaires()
        Dim ModelsText As String
        Dim ModelLines As List(Of String)
        Dim Brand As Short
        Try
            ' Brand is set to 1, so the Case 1 resource is the one read; the other cases are
            ' reached only if this value changes.
            Brand = 1
            Select Case Brand
                Case 0
                    ModelsText = LocalizedImages.Luminaires_Evralor
                Case 1
                    ModelsText = LocalizedImages.Luminaires
                Case Else
                    ModelsText = LocalizedImages.Luminaires
            End Select
            ' Lines are split on Environment.NewLine only, and RemoveEmptyEntries drops blank
            ' lines so they never reach the parser.
            ModelLines = ModelsText.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).ToList
            For Each ModelLine As String In ModelLines
                Dim Code, Duration, Maintained, Description, MaxLampCurrent As String
                ' Sep1 to Sep5 are the 0-based positions of the first five ';' characters; each
                ' search starts just past the previous one.
                Dim Sep1 As Integer = ModelLine.IndexOf(";")
                Dim Sep2 As Integer = ModelLine.IndexOf(";", Sep1 + 1)
                Dim Sep3 As Integer = ModelLine.IndexOf(";", Sep2 + 1)
                Dim Sep4 As Integer = ModelLine.IndexOf(";", Sep3 + 1)
                Dim Sep5 As Integer = ModelLine.IndexOf(";", Sep4 + 1)
                ' Mid is 1-based, which is why the starts use +2. For "A1;3;M;x;Desc;0.5" the
                ' separators sit at 2, 4, 6, 8 and 13, giving Code "A1", Duration "3", Maintained
                ' "M", Description "Desc" and MaxLampCurrent "0.5".
                Code = Mid(ModelLine, 1, Sep1)
                Duration = Mid(ModelLine, Sep1 + 2, Sep2 - (Sep1 + 1))
                ' Only the first character of the third field is kept, and the fourth field,
                ' between Sep3 and Sep4, is not read at all.
                Maintained = Mid(ModelLine, Sep2 + 2, 1)
                Description = Mid(ModelLine, Sep4 + 2, Sep5 - (Sep4 + 1)).Trim()
                MaxLampCurrent = Mid(ModelLine, Sep5 + 2).Trim()
                Dim Model As New LuminaireModel
                Model.Code = Code
                Model.Description = Description
                Model.Maintained = Maintained
                Model.Duration = Duration
                Model.MaxLampCurrent = MaxLampCurrent
                LumModels.Add(Model)
            Next
        Catch ex As Exception
            ' Errors are reported to the user and written to the errors log under
            ' _ModuleCodeGateway; the other loaders and FillInsertFloorPlanForm handle errors the
            ' same way.
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(_ModuleCodeGateway, ex.Message & " - " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as LoadLuminaires with three fields per line: code, connection type, and the rest
    ''' of the line as the description, which may itself contain ';'. Substring is 0-based, so a
    ''' line with fewer than two ';' gives a negative index or length and throws into the catch.
    ''' </summary>
    Private Sub LoadGateways()
        Dim ModelsText As String
        Dim ModelLines As List(Of String)
        Dim Brand As Short
        Try
            Brand = 1
            Select Case Brand
                Case 0
                    ModelsText = LocalizedImages.Gateways_Evralor
                Case 1
                    ModelsText = LocalizedImages.Gateways
                Case Else
                    ModelsText = LocalizedImages.Gateways
            End Select
            ModelLines = ModelsText.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).ToList
            For Each ModelLine As String In ModelLines
                Dim Code, ConnectionType, Description As String
                Dim Sep1 As Integer = ModelLine.IndexOf(";")
                Dim Sep2 As Integer = ModelLine.IndexOf(";", Sep1 + 1)
                Code = ModelLine.Substring(0, Sep1)
                ' The length Sep2 - Sep1 - 1 covers only the characters strictly between the two
                ' separators: for "G1;ABC;Desc" Sep1 is 2 and Sep2 is 6, so Substring(3, 3) gives
                ' "ABC".
                ConnectionType = ModelLine.Substring(Sep1 + 1, Sep2 - Sep1 - 1)
                Description = ModelLine.Substring(Sep2 + 1)
                Dim Model As New GatewayModel
                Model.Code = Code
                Model.ConnectionType = ConnectionType
                Model.Description = Description
                GatewayModels.Add(Model)
            Next
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(_ModuleCodeGateway, ex.Message & " - " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Each line has two fields: the text before the first ';' is the code, and everything after
    ''' it, including any further ';', is the description. A line with no ';' makes Sep1 -1, and
    ''' Substring(0, -1) throws, which ends the loop through the catch.
    ''' </summary>
    Private Sub LoadExtenders()
        Dim ModelsText As String
        Dim ModelLines As List(Of String)
        Dim Brand As Short
        Try
            ModelsText = LocalizedImages.Extenders
            Brand = 1
            Select Case Brand
                Case 0
                    ModelsText = LocalizedImages.Extenders_Evralor
                Case 1
                    ModelsText = LocalizedImages.Extenders
                Case Else
                    ModelsText = LocalizedImages.Extenders
            End Select
            ModelLines = ModelsText.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).ToList
            For Each ModelLine As String In ModelLines
                Dim Code, Description As String
                Dim Sep1 As Integer = ModelLine.IndexOf(";")
                Code = ModelLine.Substring(0, Sep1)
                Description = ModelLine.Substring(Sep1 + 1)
                Dim Model As New ExtenderModel
                Model.Code = Code
                Model.Description = Description
                ExtenderModels.Add(Model)
            Next
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(_ModuleCodeGateway, ex.Message & " - " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Parses the two-field lines exactly as LoadExtenders does and appends them to
    ''' WirelessIOModels, again without clearing the list first.
    ''' </summary>
    Private Sub LoadWirelessIOs()
        Dim ModelsText As String
        Dim ModelLines As List(Of String)
        Dim Brand As Short
        Try
            ModelsText = LocalizedImages.WirelessIO_Honeywell
            Brand = 1
            Select Case Brand
                Case 0
                    ModelsText = LocalizedImages.WirelessIO_Evralor
                Case 1
                    ModelsText = LocalizedImages.WirelessIO_Honeywell
                Case Else
                    ModelsText = LocalizedImages.WirelessIO_Honeywell
            End Select
            ModelLines = ModelsText.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).ToList
            For Each ModelLine As String In ModelLines
                Dim Code, Description As String
                Dim Sep1 As Integer = ModelLine.IndexOf(";")
                Code = ModelLine.Substring(0, Sep1)
                Description = ModelLine.Substring(Sep1 + 1)
                Dim Model As New WirelessIOModel
                Model.Code = Code
                Model.Description = Description
                WirelessIOModels.Add(Model)
            Next
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(_ModuleCodeGateway, ex.Message & " - " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Maps DeviceCode to a category string through Select Case. Under Option Compare Text the
    ''' string matching ignores case, and a code that matches no list falls through to Case Else.
    ''' </summary>
    Private Function GetDeviceCategory(DeviceCode As String) As String
        Dim Category As String
        Select Case DeviceCode
            Case "", ""
                Category = ""
            Case "", ""
                Category = ""
            Case "", ""
                Category = ""
            Case ""
                Category = ""
            Case "", "", "", "", "", "", ""
                Category = ""
            Case "", ""
                Category = ""
            Case "", "", ""
                Category = ""
            Case "", "", ""
                Category = ""
            Case Else
                Category = ""
        End Select
        Return Category
    End Function

    ''' <summary>
    ''' Pushes the single luminaire total from MasterPanel1 to the overlays on the home, luminaires
    ''' and system-test views, so all three show the same figure.
    ''' </summary>
    Public Sub UpdateLuminairesSum()
        Dim LumSum = MasterPanel1.LuminairesCount
        ovlHomeLumsSum.Value = LumSum
        ovlLuminairesLumsSum.Value = LumSum
        ovlSystemTestAllPoints.Value = LumSum
    End Sub

    ''' <summary>
    ''' Each count is read once from MasterPanel1 and written to both the luminaires overlay and the
    ''' system-test overlay.
    ''' </summary>
    Public Sub UpdateOnlineLuminairesSum()
        Dim OnlineLumSum = MasterPanel1.OnlineLuminairesCount
        ovlLuminairesLumsOnline.Value = OnlineLumSum
        ovlSystemTestOnlinePoints.Value = OnlineLumSum
    End Sub

    Public Sub UpdateOfflineLuminairesSum()
        Dim OfflineLumSum = MasterPanel1.OfflineLuminairesCount
        ovlLuminairesLumsOffline.Value = OfflineLumSum
        ovlSystemTestOfflinePoints.Value = OfflineLumSum
    End Sub

    ''' <summary>
    ''' The title bar is recomputed on every call rather than latched: the online text on green
    ''' while any gateway is online, and the offline text on red otherwise.
    ''' </summary>
    Public Sub UpdateAtLeastOneGatewayOnlineSign()
        If MasterPanel1.AtLeastOneGatewayIsOnline Then
            lblTitleBarOnlineSign.Text = online
            lblTitleBarOnlineSign.BackColor = Color.LawnGreen
        Else
            lblTitleBarOnlineSign.Text = offline
            lblTitleBarOnlineSign.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Two totals drive the fault sign: the luminaires with any fault, and the number of entries in
    ''' Get_Latest_AnyDeviceWithFault_List, which is shown only on the home view. Either total above
    ''' zero counts as a fault.
    ''' </summary>
    Public Sub UpdateWithAnyFault_And_AllFaults_LuminairesSum()

        Dim AnyFaultLumSum = MasterPanel1.AnyFaultLuminairesCount
        ovlHomeLumsAllFault.Value = AnyFaultLumSum
        ovlLuminairesLumsAllFault.Value = AnyFaultLumSum
        ovlSystemTestAnyFaultPoints.Value = AnyFaultLumSum

        Dim AllFaultsSum = Get_Latest_AnyDeviceWithFault_List.Count
        ovlHomeAllFaults.Value = AllFaultsSum


        ' lblTitleBarFaultSign.Visible holds the remembered state, so the wireless I/O update and
        ' the tablet alarm change only on a transition, not on every call.
        If AnyFaultLumSum > 0 Or AllFaultsSum > 0 Then

            If lblTitleBarFaultSign.Visible = False Then
                ' The sign is made visible before SendCommandToAllIO runs because that method
                ' reads it to choose the value it sends.
                lblTitleBarFaultSign.Visible = True
                SendCommandToAllIO() 'because if gateway or another device has previous emergency, it remains in emergency after a POR to Wireless IO
            End If

            ' The tablet alarm is changed only while the tablet manager reports IsActive.
            If EvralorTabletManager1.IsActive Then
                'on Alarm sound & LED
                If (EvralorTabletManager1.Get_Buzzer_LED_Mode And &HF0) = 0 Then
                    ' The high nibble of the buzzer/LED mode is the alarm setting, and the low
                    ' nibble is written back unchanged. For a mode of &H03 the high nibble is 0,
                    ' so the alarm is set to Buzzer with 3 kept. A mode of &H23 is left alone.
                    ' RequestStatus then asks for the updated state.
                    Dim VibratorAlarmMode As Byte = EvralorTabletManager1.Get_Buzzer_LED_Mode And &HF
                    EvralorTabletManager1.Set_Buzzer_LED_Mode(MsgPipeSrvEvralor.YesNo_Alarm.Buzzer, VibratorAlarmMode)
                    EvralorTabletManager1.RequestStatus()
                End If
            End If

        Else

            If lblTitleBarFaultSign.Visible = True Then
                ' On the falling edge the sign is hidden first, again so SendCommandToAllIO sends
                ' the no-fault value.
                lblTitleBarFaultSign.Visible = False
                SendCommandToAllIO()

                If EvralorTabletManager1.IsActive Then
                    ' The alarm is turned off only when its high nibble equals YesNo_Alarm.Buzzer,
                    ' so any other alarm setting is left untouched.
                    If (EvralorTabletManager1.Get_Buzzer_LED_Mode And &HF0) = MsgPipeSrvEvralor.YesNo_Alarm.Buzzer Then
                        Dim VibratorAlarmMode As Byte = EvralorTabletManager1.Get_Buzzer_LED_Mode And &HF
                        EvralorTabletManager1.Set_Buzzer_LED_Mode(MsgPipeSrvEvralor.YesNo_Alarm.None, VibratorAlarmMode)
                        EvralorTabletManager1.RequestStatus()
                    End If
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' Battery-fault and lamp-fault counts go to the luminaires and system-test overlays only, and
    ''' no title-bar sign here depends on them.
    ''' </summary>
    Public Sub UpdateWithBatteryFaultLuminairesSum()
        Dim BatteryFaultLumSum = MasterPanel1.BatteryFaultLuminairesCount
        ovlLuminairesLumsBatteryFault.Value = BatteryFaultLumSum
        ovlSystemTestBatteryFaultPoints.Value = BatteryFaultLumSum

    End Sub

    Public Sub UpdateWithLampFaultLuminairesSum()
        Dim LampFaultLumSum = MasterPanel1.LampFaultLuminairesCount
        ovlLuminairesLumsLampFault.Value = LampFaultLumSum
        ovlSystemTestLampFaultPoints.Value = LampFaultLumSum

    End Sub

    Public Sub UpdateOnTestLuminairesSum()
        Dim OnTestLumSum = MasterPanel1.OnTestLuminairesCount
        ovlHomeLumsOnTest.Value = OnTestLumSum
        ovlLuminairesLumsOnTest.Value = OnTestLumSum
        ovlSystemTestInTestPoints.Value = OnTestLumSum

        ' lblTitleBarInTestSign.Visible acts as the latch. One TEST_EVENT is logged when the first
        ' luminaire enters test, and one NORMAL_EVENT with the same AT_LEAST_1_IN_TEST description
        ' is logged when the count returns to zero.
        If OnTestLumSum > 0 Then
            If lblTitleBarInTestSign.Visible = False Then
                lblTitleBarInTestSign.Visible = True
                AddSystemEvent(eventCategoryType.TEST_EVENT, _ModuleCodeGateway, eventSource.SOURCE_SYSTEM, eventDescription.AT_LEAST_1_IN_TEST)

            End If
        Else
            If lblTitleBarInTestSign.Visible = True Then
                lblTitleBarInTestSign.Visible = False
                AddSystemEvent(eventCategoryType.NORMAL_EVENT, _ModuleCodeGateway, eventSource.SOURCE_SYSTEM, eventDescription.AT_LEAST_1_IN_TEST)
            End If
        End If

    End Sub

    ''' <summary>
    ''' InForcedandEmergencyLumsCount feeds the overlays and raises the sign, while
    ''' InEmergencyOtherDevicesCount only controls when the sign may be cleared.
    ''' </summary>
    Public Sub UpdateInEmergencyLuminairesSum()
        Dim InEmergencyLumSum = MasterPanel1.InForcedandEmergencyLumsCount
        Dim InEmergencyOtherDevicesSum = MasterPanel1.InEmergencyOtherDevicesCount

        ovlHomeLumsInEmergency.Value = InEmergencyLumSum
        ovlLuminairesLumsInEmergency.Value = InEmergencyLumSum
        ovlSystemTestInEmergencyPoints.Value = InEmergencyLumSum

        If InEmergencyLumSum > 0 Then
            If lblTitleBarInEmergencySign.Visible = False Then
                ' Visible is set before SendCommandToAllIO so that the emergency value is the one
                ' sent to every I/O.
                lblTitleBarInEmergencySign.Visible = True
                AddSystemEvent(eventCategoryType.EMERGENCY_EVENT, _ModuleCodeGateway, eventSource.SOURCE_SYSTEM, eventDescription.AT_LEAST_1_IN_EMERGENCY) 'key value on dictionary !
                SendCommandToAllIO() 'because if gateway or another device has previous emergency, it remains in emergency after a POR to Wireless IO
            End If
        Else
            ' The sign is cleared only when no luminaire and no other device is in emergency;
            ' while other devices stay in emergency, the sign stays on even at a zero luminaire
            ' count.
            If InEmergencyOtherDevicesSum <= 0 Then
                If lblTitleBarInEmergencySign.Visible = True Then
                    lblTitleBarInEmergencySign.Visible = False
                    AddSystemEvent(eventCategoryType.NORMAL_EVENT, _ModuleCodeGateway, eventSource.SOURCE_SYSTEM, eventDescription.EMERGENCY) 'key value on dictionary ! value "Emergency", key "Normal Operation"
                    SendCommandToAllIO()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the rising edge of other-device emergency and advances the counter that
    ''' Handle_Forced_Emergency checks.
    ''' </summary>
    Public Sub UpdateOtherDevices_IN_Emergency_Sum()
        Dim InEmergencyOtherDevicesSum = MasterPanel1.InEmergencyOtherDevicesCount
        Dim InForcedEmergencyLumSum = MasterPanel1.ForcedEmergencyLuminairesCount
        If InEmergencyOtherDevicesSum > 0 Then
            If lblTitleBarInForcedEmergencySign.Visible = False Then
                ' lblTitleBarInForcedEmergencySign.Visible latches the state, so the broadcast
                ' Stop Test and the EMERGENCY_EVENT are issued once per rise.
                lblTitleBarInForcedEmergencySign.Visible = True
                SendCommand(Nothing, Command._STOP_TEST, "00000000", 1, False, ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0) 'send Stop Test to all Wireless IO
                AddSystemEvent(eventCategoryType.EMERGENCY_EVENT, _ModuleCodeGateway, eventSource.SOURCE_WIRELESS_IO, eventDescription.EMERGENCY) 'key value on dictionary !
            End If
        Else
            'no wireless (i/o forced to emergency available), if any luminaire still in emergency due to this event, just set the flag for triggering all luminaires still in emergency check
            If InForcedEmergencyLumSum > 0 Then
                ' The counter grows by one per call and stops at 200. Handle_Forced_Emergency
                ' later sets it to 201, which this check also keeps from growing again.
                If SecondsLampStillInForcedEmergency < 200 Then
                    SecondsLampStillInForcedEmergency += 1
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Decides from InEmergencyOtherDevicesCount whether forced emergency is still active. When it
    ''' has ended, the method stops the running task or clears a still-visible sign, then sends one
    ''' delayed Stop Test based on SecondsLampStillInForcedEmergency.
    ''' </summary>
    Public Sub Handle_Forced_Emergency()
        If MasterPanel1.InEmergencyOtherDevicesCount > 0 Then
            'FORCED EMRG due to other devices
            If SystemForcedEmergencyTaskRunning = False Then
                ' The counter is reset to 0 while some luminaires are not yet forced, for example
                ' 12 luminaires with 9 forced. It is left unchanged when all luminaires are forced
                ' or a forced task is running.
                If MasterPanel1.LuminairesCount > MasterPanel1.ForcedEmergencyLuminairesCount Then
                    'if we have luminaires not in e.d. emergency go to pos emerg more than one time in consecutive changes before e.d. emergency start
                    SecondsLampStillInForcedEmergency = 0
                End If
            End If
        Else
            If SystemForcedEmergencyTaskRunning = True Then

                ' Stop Test goes out before the token is cancelled, and the counter is zeroed, so
                ' the delayed check below does nothing on this call.
                SendCommand(Nothing, Command._STOP_TEST, "00000000", 1, False, ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0) 'cancel all lums in pre emergency
                SystemForcedEmergencyTaskCancellationToken.Cancel()
                SecondsLampStillInForcedEmergency = 0

                lblTitleBarInForcedEmergencySign.Visible = False

                AddSystemEvent(eventCategoryType.NORMAL_EVENT, _ModuleCodeGateway, eventSource.SOURCE_SYSTEM, eventDescription.EMERGENCY) 'key value on dictionary ! value "Emergency", key "Normal Operation"

            Else

                ' Without a running task, the same clean-up happens only while the sign is still
                ' visible, so it runs once per episode.
                If lblTitleBarInForcedEmergencySign.Visible = True Then
                    SendCommand(Nothing, Command._STOP_TEST, "00000000", 1, False, ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0) 'send Stop Test to all Wireless IO
                    lblTitleBarInForcedEmergencySign.Visible = False
                    AddSystemEvent(eventCategoryType.NORMAL_EVENT, _ModuleCodeGateway, eventSource.SOURCE_SYSTEM, eventDescription.EMERGENCY) 'key value on dictionary ! value "Emergency", key "Normal Operation"
                    SecondsLampStillInForcedEmergency = 0
                End If
            End If
            ' Fires only for counter values 91 to 199. After 91 increments with luminaires still
            ' forced, the next call sends one broadcast Stop Test and moves the counter to 201,
            ' which is above both this range and the increment cap.
            If SecondsLampStillInForcedEmergency < 200 Then
                If SecondsLampStillInForcedEmergency > 90 Then
                    SendCommand(Nothing, Command._STOP_TEST, "00000000", 1, False, ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0) 'send Stop Test to all Wireless IO

                    SecondsLampStillInForcedEmergency = 201 'so no more stop test @ each second is sent ...
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sends _SET_BLINK_MODE to every registered wireless I/O on every registered gateway, with
    ''' each address formatted by GatewayAddressHexStringFormat. The I/Os of an unregistered gateway
    ''' are skipped entirely.
    ''' </summary>
    Public Sub SendCommandToAllIO()
        For Each CurrentGateway In MasterPanel1.Gateways
            If CurrentGateway.Registered Then
                For Each CurrentIO In CurrentGateway.WirelessIOs
                    If CurrentIO.Registered Then
                        ' The last argument is picked from the two title-bar signs: emergency and
                        ' fault give 128, emergency alone gives 132, fault alone gives 130, and
                        ' neither gives 134.
                        If lblTitleBarInEmergencySign.Visible Then 'always send the last value, no time to control which was the last state
                            If lblTitleBarFaultSign.Visible Then
                                SendCommand(Nothing, Command._SET_BLINK_MODE, CurrentIO.Address.ToString(GatewayAddressHexStringFormat), 1, False,
                                        ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 128)
                            Else
                                SendCommand(Nothing, Command._SET_BLINK_MODE, CurrentIO.Address.ToString(GatewayAddressHexStringFormat), 1, False,
                                    ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 132)
                            End If
                        Else
                            If lblTitleBarFaultSign.Visible Then
                                SendCommand(Nothing, Command._SET_BLINK_MODE, CurrentIO.Address.ToString(GatewayAddressHexStringFormat), 1, False,
                                        ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 130)
                            Else
                                SendCommand(Nothing, Command._SET_BLINK_MODE, CurrentIO.Address.ToString(GatewayAddressHexStringFormat), 1, False,
                                        ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 134)
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Derived as the total minus the luminaires with a lamp test made, so 10 luminaires with 7
    ''' tested shows 3.
    ''' </summary>
    Public Sub UpdateNotLampTestMadeLuminairesSum()
        Dim NotLampTestMadeLumSum = MasterPanel1.LuminairesCount - MasterPanel1.LampTestMadeLuminairesCount
        ovlLuminairesLumsNotLampTestMade.Value = NotLampTestMadeLumSum
    End Sub

    Public Sub UpdateNotFullyChargedLuminairesSum()
        Dim NotFullyChargedLumSum = MasterPanel1.NotInFullyChargedLuminairesCount
        ovlSystemTestNotFullyChargedPoints.Value = NotFullyChargedLumSum
    End Sub

    ''' <summary>
    ''' Only ever raises the overlay. Val reads the leading number of the current value (0 if there
    ''' is none), and the value is replaced only when the new count is larger, so a count of 5
    ''' followed by 3 leaves 5 shown.
    ''' </summary>
    Public Sub UpdateLampTestMadeLuminairesSum()
        Dim LampTestMadeLumSum = MasterPanel1.LampTestMadeLuminairesCount
        If Val(ovlSystemTestLampTestMadePoints.Value) < LampTestMadeLumSum Then
            ovlSystemTestLampTestMadePoints.Value = LampTestMadeLumSum
        End If
    End Sub

    ''' <summary>
    ''' Applies the same only-increase rule as UpdateLampTestMadeLuminairesSum to the
    ''' forced-emergency count.
    ''' </summary>
    Public Sub UpdateInForcedEmergencyLuminairesSum()
        Dim InForcedEmergencyLumSum = MasterPanel1.ForcedEmergencyLuminairesCount
        If Val(ovlSystemTestInForcedEmergencyPoints.Value) < InForcedEmergencyLumSum Then
            ovlSystemTestInForcedEmergencyPoints.Value = InForcedEmergencyLumSum
        End If

    End Sub

    ''' <summary>
    ''' Counts only gateways with Registered set and writes the same figure to the home overlay and
    ''' to the gateways list label.
    ''' </summary>
    Public Sub UpdateGatewaysSum()
        Dim GatewaysSum = MasterPanel1.Gateways.FindAll(Function(x) x.Registered = True).Count
        ovlHomeGatewaysSum.Value = GatewaysSum
        lblGatewaysListSumValue.Text = GatewaysSum
    End Sub

    Public Sub UpdateOfflineGatewaysSum()
        Dim OfflineGatewaysSum = MasterPanel1.GatewaysOfflineCount
        ovlHomeGatewaysAllFaults.Value = OfflineGatewaysSum
    End Sub

    Private Sub ShowHomeTab() Handles btnShowHomeView.Click
        tbcMainTabs.SelectedTab = tabHome
    End Sub

    Private Sub ShowLuminairesListTab() Handles btnShowLuminairesView.Click
        tbcMainTabs.SelectedTab = tabLuminairesList
    End Sub

    ''' <summary>
    ''' The tab is selected before ShowLuminaireDetails fills it with the chosen luminaire.
    ''' </summary>
    Private Sub ShowLumDetailsTab(iSelectedLum As WLessLuminaire)

        tbcMainTabs.SelectedTab = tabLumDetails
        ShowLuminaireDetails(iSelectedLum)

    End Sub

    Private Sub ShowFloorPlansTab() Handles btnShowFloorPlansView.Click
        tbcMainTabs.SelectedTab = tabFloorPlans
    End Sub

    Private Sub ShowLanguagesTab()

        tbcMainTabs.SelectedTab = tabLanguages

    End Sub

    Private Sub ShowInsertPointTypeTab()

        tbcMainTabs.SelectedTab = tabInsertPointSelectType

    End Sub

    ''' <summary>
    ''' With no PointObject, a new point of kind iType is being added, which needs at least one
    ''' registered gateway. The check comes before any tab change, so on failure the view stays
    ''' where it was.
    ''' </summary>
    Private Sub ShowInsertPoint(Optional PointObject As Object = Nothing,
                                Optional iType As DeviceKind = DeviceKind.Luminaire)

        If PointObject Is Nothing Then 'don't test if we have available gateway when adding existing luminaires or device
            If MasterPanel1.Gateways.FindAll(Function(x) x.Registered = True).Count < 1 Then
                MessageBox.Show(msgCannotAddPointWithoutGateway, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        'save the selected tab to the btnInsertPointCancel tag & go to the insert point view
        'the tag holds the type of insert point
        tabInsertPoint.Tag = iType
        ' This must be captured before SelectedTab changes on the next line; otherwise cancel
        ' would return to the insert view itself.
        btnInsertPointCancel.Tag = tbcMainTabs.SelectedTab 'to come back to the previous tab when clicking btnInsertPointCancel
        tbcMainTabs.SelectedTab = tabInsertPoint

        ' Existing points are dispatched by runtime type to the matching loader. Any other object
        ' still opens the insert view, but it loads nothing and leaves the title unchanged.
        If PointObject IsNot Nothing Then
            'We are dealing with existing luminaire or existing extender or existing wirelessIO
            If TypeOf PointObject Is WLessLuminaire Then
                LoadLuminaireIntoInsertPoint(PointObject)
            Else
                Dim Lum = TryCast(PointObject, Extender)
                If Lum IsNot Nothing Then
                    LoadExtenderIntoInsertPoint(Lum)
                Else
                    Dim IO = TryCast(PointObject, WirelessIO)
                    If IO IsNot Nothing Then
                        LoadWirelessIOIntoInsertPoint(IO)
                    End If
                End If
            End If
        Else
            ' For a new point only the title is set from iType; OtherDevice and unrecognised kinds
            ' share the generic title.
            If iType = DeviceKind.Luminaire Then
                lblInsertPointTitle.Text = lblInsertPointLuminaire_TitleText
            ElseIf iType = DeviceKind.Extender Then
                lblInsertPointTitle.Text = lblInsertPointExtender_TitleText
            ElseIf iType = DeviceKind.WirelessIO Then
                lblInsertPointTitle.Text = lblInsertPointWirelessIO_TitleText
            ElseIf iType = DeviceKind.OtherDevice Then
                lblInsertPointTitle.Text = lblInsertPointTitleText 'is modified when saving point
            Else
                lblInsertPointTitle.Text = lblInsertPointTitleText
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form is filled only for an exact TabPage, because the GetType comparison rejects
    ''' subclasses. A Nothing argument opens the view without filling anything.
    ''' </summary>
    Private Sub ShowInsertFloorPlanTab(Optional iTabPage As TabPage = Nothing)

        tbcMainTabs.SelectedTab = tabInsertFloorPlan

        If iTabPage IsNot Nothing Then
            If iTabPage.GetType Is GetType(TabPage) Then
                FillInsertFloorPlanForm(iTabPage)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares the insert view for editing an existing floor plan: the page is kept in
    ''' tabInsertFloorPlan.Tag, the name is copied, the size group is locked, and the add button
    ''' text becomes save.
    ''' </summary>
    Private Sub FillInsertFloorPlanForm(iTabPage As TabPage)
        Dim Title As String
        Try
            ' First throws when the page holds no SchemeScreen, which lands in the catch before
            ' any field of the form has been changed.
            Dim CurrentScheme As SchemeScreen = iTabPage.Controls.OfType(Of SchemeScreen).First
            Dim ErrorText = _ModuleCodeGateway

            tabInsertFloorPlan.Tag = iTabPage

            txtoskInsertFloorPlanName.Text = CurrentScheme.Name

            gboxInsertFloorPlanSize.Enabled = False 'we are modyfing and NOT adding a new floor plan

            ' Without a background image, the existing-background option is disabled so it cannot
            ' be selected.
            If CurrentScheme.BackgroundImage Is Nothing Then
                rbInsertFloorPlanBGnone.Checked = True
                rbInsertFloorPlanBGexisting.Enabled = False
            Else
                rbInsertFloorPlanBGexisting.Enabled = True
                rbInsertFloorPlanBGexisting.Checked = True
            End If

            ' InsertFloorPlanTitleFMT receives the edit-floor overlay's ValueName as argument 0
            ' and the scheme name as argument 1.
            Title = String.Format(InsertFloorPlanTitleFMT, ovlFloorPlansEditFloor.ValueName, CurrentScheme.Name)
            lblInsertFloorPlanTitle.Text = Title

            btnInsertFloorPlanAdd.Text = save

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(_ModuleCodeGateway, ex.Message & " - " & ex.StackTrace)
        End Try
    End Sub

    Private Sub ShowAdminLoginTab()

        tbcMainTabs.SelectedTab = tabAdminLogin

    End Sub

    ''' <summary>
    ''' Each visit hides the manufacturer menu button and restarts _unlockClickCount at 0, so clicks
    ''' from an earlier visit do not carry over.
    ''' </summary>
    Private Sub ShowSettingsTab() Handles btnShowSettings.Click

        tbcMainTabs.SelectedTab = tabSettings
        btnSettingsManufacturerMenu.Visible = False
        _unlockClickCount = 0

    End Sub

    Private Sub ShowFileTab()
        tbcMainTabs.SelectedTab = tabFile

    End Sub

    Private Sub ShowGatewaysTab() Handles btnShowGatewaysView.Click


        tbcMainTabs.SelectedTab = tabGateways


    End Sub

    ''' <summary>
    ''' With Nothing the view opens as it is; an existing gateway is loaded into it after the tab
    ''' has been selected.
    ''' </summary>
    Private Sub ShowInsertGatewayTab(Optional iGateway As Gateway = Nothing)


        tbcMainTabs.SelectedTab = tabInsertGateway

        'We are dealing with existing Gateway
        If iGateway IsNot Nothing Then
            LoadGatewayIntoForm(iGateway)
        End If

    End Sub

    Private Sub ShowEventsTab() Handles btnShowEvents.Click

        tbcMainTabs.SelectedTab = tabEvents


    End Sub

    ''' <summary>
    ''' The luminaire, which may be Nothing, is passed in tabAllCommands.Tag for the code on that
    ''' tab to read.
    ''' </summary>
    Private Sub ShowAllCommandsTab(Optional SelectedLum As WLessLuminaire = Nothing)

        tabAllCommands.Tag = SelectedLum

        tbcMainTabs.SelectedTab = tabAllCommands


    End Sub

    ''' <summary>
    ''' Handles the toast close button and both user-level controls, so clicking any of them opens
    ''' the all-faults view.
    ''' </summary>
    Private Sub ShowAllFaultsTab() Handles btnToastClose.Click, lblUserLevel.Click, picboxUserLevel.Click

        tbcMainTabs.SelectedTab = tabAllFaults

    End Sub


    ''' <summary>
    ''' Clicking the home luminaire-total overlay opens the auto detection view.
    ''' </summary>
    Private Sub ShowAutoDetectionTab() Handles ovlHomeLumsSum.Click

        tbcMainTabs.SelectedTab = tabAutoDetection

    End Sub
End Class
End Namespace
