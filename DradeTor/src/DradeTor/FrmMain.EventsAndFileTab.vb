' Implements the main form's file, info, network, event-log and notification handlers. Opening,
' creating and saving project files go through dialogs, then reset or reload MasterPanel1, the
' status and event managers, and refresh the view. Each event added from any thread is moved to
' the UI thread, shown as a grid row whose Tag holds the ReceivedEvent, stored in EventsManager1,
' and passed to NotifyIfNeeded. That method can start the local beep and blink timers, flash the
' window, drive the EvralorTabletManager1 buzzer and LED, and send mail. The grid rows' Tags are
' later read back to show details and to export the log.
Option Compare Text

Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Text
Imports App
Imports DradeTor.WindowsApi
Imports Newtonsoft.Json

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'ALLOWS TO REDUCE USED RAM MEMORY

    Private Sub OnOpenFileClick(sender As Object, e As EventArgs) Handles ovlFileOpen.Click

        ' Any exception from the dialog, validation or loading is shown as a toast and written to
        ' the errors log, so the handler never throws to the UI.
        Try
            Dim openFileDialog1 As New OpenFileDialog
            openFileDialog1.FileName = rs.NoFileName
            openFileDialog1.Filter = GenDef._AppConfigFilesFilter
            ' Nothing in the project changes unless the user confirms the dialog and the file
            ' passes ValidateConfigFile.
            Dim result = openFileDialog1.ShowDialog()
            If result = DialogResult.OK Then
                Dim isValid As Boolean = ValidateConfigFile(openFileDialog1.FileName)
                If Not isValid Then
                    MsgBox(rs.FileNotLoadedMessage)
                Else
                    ' The window style follows the notFullScreen setting: a normal fixed 3D border
                    ' when it is set, otherwise maximized with no border.
                    If MasterPanel1.Settings.notFullScreen Then
                        Me.WindowState = FormWindowState.Normal
                        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
                        MasterPanel1.Settings.notFullScreen = True
                    Else
                        Me.WindowState = FormWindowState.Maximized
                        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    End If

                    'the PersistentStatusManager object should contain the same information used in the Ixneria2 file (the file can be either produced from the status info embedded in the Ixneria3 file or come from the real Ixneria2 file)
                    PersistentStatusManager1.TryToLoadStatusIxneria2File(openFileDialog1.FileName)
                    'EventsManager object should contain the events loaded from the T3 file (or from the events.json file, but this is not available without the real IXNERIA)
                    EventsManager1.TryToLoadEventsIxneria3File(openFileDialog1.FileName)

                    ' The flag is raised before RefreshMainView, so the refresh already sees it
                    ' set.
                    USBgateway_scan_through_timer_flag = True
                    'refresh the main view
                    Call RefreshMainView()

                    'If raspberry board is activated, then
                    If EvralorTabletManager1.IsActive Then
                        ' reset the events log
                        'Clear the datagrid view with the events list which is displayed in the home view
                        DGVevents.Rows.Clear()
                        'Clear the list of all events
                        EventsManager1.ClearAllEvents()
                        'Log "clear" event
                        Me.AddSystemEvent(GenDef.eventCategoryType.INFO, rs.NoText, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.EVENTS_CLEARED)
                        ' When EvralorTabletManager1 is active, the log is reset in the same order
                        ' as OnClearEventsClick. The INFO event logged just before this never
                        ' triggers a notification, because NotifyIfNeeded ignores INFO.
                        btnAckn.PerformClick()
                        txtLastNotification.Text = rs.NoFileName
                        txtLastNotification.Tag = Nothing
                        picboxLastNotification.Tag = Nothing

                        ' Mode (0, 0) is the same idle mode SetBeepState sends when it disables
                        ' notifications and the fault sign is hidden. RequestStatus then asks the
                        ' board for its state so the GUI colours follow.
                        EvralorTabletManager1.Set_Buzzer_LED_Mode(0, 0) 'when events were cleared or file was loaded, the buzzer stops
                        EvralorTabletManager1.RequestStatus()

                    End If

                End If
            End If

        Catch ex As Exception
            ' Errors are reported the same way as in every other handler in this form: a toast for
            ' the user and the message plus stack trace in the errors log.
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(rs.NoText, ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Starts a new project after the user has decided what happens to unsaved changes and has
    ''' chosen where the new project is stored.
    ''' </summary>
    Private Sub OnNewFileClick(sender As Object, e As EventArgs) Handles ovlFileNew.Click

        Try
            ' Unsaved changes are dropped only after a Yes. The new project's file is chosen
            ' before anything is reset, so cancelling the dialog leaves the current project as it
            ' was.
            If Not IsSameConfig(LastSaved_Config, Generate_Config_StringToSave()) AndAlso
                MessageBox.Show(msgAreYouSureDiscardAndNewFile, titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' The same config-file filter as Open and Save As, so the dialog only offers project
            ' files.
            SaveFile.Filter = GenDef._AppConfigFilesFilter
            If SaveFile.ShowDialog() <> DialogResult.OK Then Exit Sub

            ' The reset happens only after a file is chosen, so cancelling earlier leaves floor
            ' plans and settings untouched.
            MasterPanel1.ResetToDefaults()
            ' Floor plan tabs are cleared separately from MasterPanel1, so the screen does not
            ' keep tabs from the discarded project.
            tbcFloorPlans.TabPages.Clear()
            ' The default project is written to the chosen file at once, so the new project exists
            ' on disk before the view is refreshed.
            SaveProjectFile(SaveFile.FileName)
            Call RefreshMainView()

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(rs.NoText, ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

    Private Sub OnSaveFileClick(sender As Object, e As EventArgs) Handles ovlFileSaveFile.Click
        ' A project that has no file yet is saved through Save As.
        If String.IsNullOrEmpty(CurrentWorkingFilePath) Then
            OnSaveFileAsClick(sender, e)
        Else
            SaveProjectFile(CurrentWorkingFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a target file every time, even when the project already has one.
    ''' </summary>
    Private Sub OnSaveFileAsClick(sender As Object, e As EventArgs) Handles ovlFileSaveFileAs.Click

        Try
            SaveFile.Filter = GenDef._AppConfigFilesFilter
            If SaveFile.ShowDialog() = DialogResult.OK Then
                ' SaveProjectFile makes the new file the current and most recent one.
                SaveProjectFile(SaveFile.FileName)
            End If

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(rs.NoText, ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Return to the home tab from the file tab.
    ''' </summary>
    Private Sub OnFileGoBackClick(sender As Object, e As EventArgs) Handles btnFileGoBack.Click
        ShowHomeTab()
    End Sub

    ''' <summary>
    ''' Return to the home tab from the info tab.
    ''' </summary>
    Private Sub OnInfoGoBackClick(sender As Object, e As EventArgs) Handles btnInfoGoBack.Click
        ShowHomeTab()
    End Sub

    ''' <summary>
    ''' Stores the trimmed technician info on MasterPanel1 and disables the button once the value is
    ''' stored.
    ''' </summary>
    Private Sub OnInfoTechInfoSetClick(sender As Object, e As EventArgs) Handles btnInfoTechInfoSet.Click 'SALVARE LA NUOVA INFO TECH
        MasterPanel1.TechInfo = txtoskInfoTechInfoValue.Text.Trim
        btnInfoTechInfoSet.Enabled = False
    End Sub

    ''' <summary>
    ''' Stores the trimmed technician telephone on MasterPanel1 and disables the button in the same
    ''' way.
    ''' </summary>
    Private Sub OnInfoTechTelephoneSetClick(sender As Object, e As EventArgs) Handles btnInfoTechTelephoneSet.Click 'SALVARE IL NUOVO NUMERO DEL TECHNICIAN TEL
        MasterPanel1.TechTelephone = txtoskInfoTechTelephoneValue.Text.Trim
        btnInfoTechTelephoneSet.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds one DGVnetworkInterfaces row per IPv4 address of each wireless or Ethernet interface,
    ''' giving interface type, address and formatted MAC. It returns an empty list when nothing
    ''' matches and Nothing when an exception is caught, so callers must handle both.
    ''' </summary>
    Private Function GetNetworkInterfaceRows() As List(Of DataGridViewRow)

        Try

            Dim netInterfaceType As String = String.Empty
            Dim netInterfaceAddress As String = String.Empty
            Dim netInterfaceMacAddress As String = String.Empty

            Dim netInterfaceList As List(Of DataGridViewRow) = New List(Of DataGridViewRow) 'lista di tutte le network (cablate e wireless) collegate e avviabili

            Dim hostAddressList = Dns.GetHostAddresses(Environment.ExpandEnvironmentVariables(Dns.GetHostName()))

            ' GetIsNetworkAvailable is checked for every interface. When no network is available,
            ' the loop adds nothing and the list comes back empty.
            For Each netInterface As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If NetworkInterface.GetIsNetworkAvailable() Then

                    ' Under Option Compare Text, this comparison with the loopback type name
                    ' ignores case.
                    If netInterface.NetworkInterfaceType.ToString() <> rs.LoopbackInterfaceType Then

                        ' Only Wireless80211 and Ethernet interfaces are listed. Other types, such
                        ' as tunnels, are skipped.
                        If netInterface.NetworkInterfaceType = System.Net.NetworkInformation.NetworkInterfaceType.Wireless80211 OrElse netInterface.NetworkInterfaceType = System.Net.NetworkInformation.NetworkInterfaceType.Ethernet Then
                            For Each ip As UnicastIPAddressInformation In netInterface.GetIPProperties().UnicastAddresses
                                ' Only IPv4 (InterNetwork) addresses are listed, so the address
                                ' always splits into dotted octets at the next check.
                                If ip.Address.AddressFamily = AddressFamily.InterNetwork Then

                                    ' Addresses whose first octet equals rs.LinkLocalFirstOctet are skipped,
                                    ' compared case-insensitively as text.
                                    If ip.Address.ToString().Split(CChar("."))(0) <> rs.LinkLocalFirstOctet Then

                                        netInterfaceType = netInterface.NetworkInterfaceType.ToString()

                                        ' PhysicalAddress.ToString yields the hex digits with no
                                        ' separators, which the loop below splits into pairs.
                                        netInterfaceMacAddress = netInterface.GetPhysicalAddress().ToString
                                        Dim cnt As Integer = 0
                                        ' Inserts the separator rs.MacAddressSeparator after every two
                                        ' characters, shifting each insert by the number already
                                        ' made. For example, a 12-character address gets inserts
                                        ' at 2, 5, 8, 11 and 14, giving six pairs with no leading
                                        ' or trailing separator. An empty address skips the loop.
                                        For i = 2 To netInterfaceMacAddress.Length - 1 - 1 Step 2
                                            netInterfaceMacAddress = netInterfaceMacAddress.Insert(i + cnt, rs.MacAddressSeparator)
                                            cnt += 1
                                        Next

                                        netInterfaceAddress = ip.Address.ToString()

                                        ' CreateCells takes its column layout from
                                        ' DGVnetworkInterfaces, so cells 0, 1 and 2 are that
                                        ' grid's type, address and MAC columns.
                                        Dim row As DataGridViewRow = New DataGridViewRow()
                                        row.CreateCells(Me.DGVnetworkInterfaces)
                                        row.Cells(0).Value = netInterfaceType
                                        row.Cells(1).Value = netInterfaceAddress
                                        row.Cells(2).Value = netInterfaceMacAddress
                                        row.Height = DGVnetworkInterfaces.RowTemplate.Height

                                        netInterfaceList.Add(row)
                                    End If
                                End If
                            Next

                        End If

                    End If

                End If
            Next

            Return netInterfaceList

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(rs.NoText, ex.Message & vbCrLf & ex.StackTrace)
        End Try

        ' Reached only after an exception has been reported.
        Return Nothing
    End Function

    ''' <summary>
    ''' Numbers each row header through PaintRowHeaderNumber. Errors are caught and reported here
    ''' instead of leaving the paint handler.
    ''' </summary>
    Private Sub OnNetworkRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DGVnetworkInterfaces.RowPostPaint
        Try
            PaintRowHeaderNumber(Me.DGVnetworkInterfaces, e)

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(rs.NoText, ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Return from the point type chooser to the other-options tab.
    ''' </summary>
    Private Sub OnPointTypesGoBackClick(sender As Object, e As EventArgs) Handles btnPointTypesGoBack.Click
        ShowOtherOptionsTab()
    End Sub

    ''' <summary>
    ''' Each point type button opens the insert-point view with no existing point (Nothing) and its
    ''' own DeviceKind.
    ''' </summary>
    Private Sub OnLuminaireClick(sender As Object, e As EventArgs) Handles ovlPointTypeLuminaire.Click
        ShowInsertPoint(Nothing, DeviceKind.Luminaire)
    End Sub

    Private Sub OnExtenderClick(sender As Object, e As EventArgs) Handles ovlPointTypeExtender.Click
        ShowInsertPoint(Nothing, DeviceKind.Extender)
    End Sub

    Private Sub OnWirelessIOClick(sender As Object, e As EventArgs) Handles ovlPointTypeWirelessIO.Click
        ShowInsertPoint(Nothing, DeviceKind.WirelessIO)
    End Sub

    ''' <summary>
    ''' Makes the last event row the first one shown. The guard matters because the grid rejects a
    ''' negative first-displayed index when it has no rows.
    ''' </summary>
    Private Sub ScrollEventsToBottom()
        If DGVevents.RowCount > 0 Then
            DGVevents.FirstDisplayedScrollingRowIndex = DGVevents.RowCount - 1
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the details grid as exactly five labelled rows (address, name, source, gateway,
    ''' zone) with empty values. ShowEventDetails2 later writes into cell 1 of these rows by index,
    ''' so the row order here must match it.
    ''' </summary>
    Private Sub ClearEventDetails()
        lblEventDetailsDescription.Text = rs.NoText
        picboxEventDetails.Image = Nothing
        lblEventDetailsTime.Text = rs.NoText
        DGVeventDetails.Rows.Clear()
        DGVeventDetails.Rows.Add(5)
        DGVeventDetails.Rows(0).Cells(0).Value = evtDetailsAddress
        DGVeventDetails.Rows(0).Cells(1).Value = rs.NoText
        DGVeventDetails.Rows(1).Cells(0).Value = evtDetailsName
        DGVeventDetails.Rows(1).Cells(1).Value = rs.NoText
        DGVeventDetails.Rows(2).Cells(0).Value = evtDetailsSource
        DGVeventDetails.Rows(2).Cells(1).Value = rs.NoText
        DGVeventDetails.Rows(3).Cells(0).Value = evtDetailsGateway
        DGVeventDetails.Rows(3).Cells(1).Value = rs.NoText
        DGVeventDetails.Rows(4).Cells(0).Value = evtDetailsZone
        DGVeventDetails.Rows(4).Cells(1).Value = rs.NoText
    End Sub

    ''' <summary>
    ''' Logs an event raised by a luminaire, filling in the gateway that holds it, then stores the
    ''' event and decides on a notification.
    ''' </summary>
    Private Sub AddLuminaireEvent(newEventCategory As GenDef.eventCategoryType, newEventLuminaire As WLessLuminaire, newEventSource As GenDef.eventSource, newEventDescription As GenDef.eventDescription)

        ' When called from a non-UI thread, it re-invokes itself synchronously on the grid's
        ' thread with the same arguments and exits. The rest of the body therefore runs only on
        ' the UI thread.
        If DGVevents.InvokeRequired() Then
            'specify the method to invoke here; since you are calling a method, use the AddressOf modifier 
            'specify the parameters for the method here
            DGVevents.Invoke(New LuminaireEventDelegate(AddressOf AddLuminaireEvent), New Object() {newEventCategory, newEventLuminaire, newEventSource, newEventDescription})
            Exit Sub
        End If

        Dim newEventGateway As String = rs.NoText

        ' If several gateways hold this address, the last one wins. If none does, the gateway
        ' stays rs.NoText.
        For Each gtw In MasterPanel1.Gateways
            Dim lstLums = gtw.WLessLuminairies
            If lstLums.FindIndex(Function(x)
                                     Return x.Address = newEventLuminaire.Address
                                 End Function) > -1 Then
                newEventGateway = gtw.Name
            End If

        Next

        ' The address is shown in I18n.DISPLAY_ADDRESSES_FORMAT and the zone as text. The event's
        ' own Timestamp fills the time column here.
        Dim newEventObj = New ReceivedEvent(newEventCategory, newEventSource, newEventDescription,
                                            newEventLuminaire.Address.ToString(I18n.DISPLAY_ADDRESSES_FORMAT), newEventLuminaire.Name, newEventGateway, CStr(newEventLuminaire.Zone))


        Dim newRow As New DataGridViewRow()
        newRow.CreateCells(Me.DGVevents)

        newRow.Cells(Col_EventDateTime.Index).Value = newEventObj.Timestamp
        ' Category, source and description cells show localized text, while their Tags keep the
        ' raw enum values.
        newRow.Cells(Col_EventCategory.Index).Value = GetCategoryTextByLanguage(newEventObj.Category, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventCategory.Index).Tag = newEventObj.Category
        newRow.Cells(Col_EventName.Index).Value = newEventObj.Name
        newRow.Cells(Col_EventSource.Index).Value = GetSourceTextForCulture(newEventObj.Source, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventSource.Index).Tag = newEventObj.Source
        newRow.Cells(Col_EventDescription.Index).Value = GetEventDescriptionByLanguage(newEventObj.Description, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventDescription.Index).Tag = newEventObj.Description
        newRow.Height = DGVevents.RowTemplate.Height
        ' The row Tag carries the whole ReceivedEvent. OnEventCellClick and SaveEventsToFile read
        ' it back with TryCast.
        newRow.Tag = newEventObj

        ' The row is added before the event is stored and before any notification, so it is on
        ' screen when the alert fires.
        DGVevents.Rows.Add(newRow)

        EventsManager1.StoreNewEvent(newEventObj)


        NotifyIfNeeded(newEventObj)


    End Sub

    ''' <summary>
    ''' Only FAULT_EVENT, NORMAL_EVENT and EMERGENCY_EVENT can notify, each behind its own
    ''' NotifySettings flag. Any other category, INFO included, never notifies. For example, an
    ''' EMERGENCY_EVENT with Emergency_notify off shows nothing and sends no mail.
    ''' </summary>
    Public Sub NotifyIfNeeded(newEventObj As ReceivedEvent)

        Dim changed As Boolean

        Select Case newEventObj.Category
            Case GenDef.eventCategoryType.FAULT_EVENT
                If MasterPanel1.Settings.NotifySettings.Fault_notify Then
                    ShowLastNotification(newEventObj)
                    changed = True
                End If
            Case GenDef.eventCategoryType.NORMAL_EVENT
                If MasterPanel1.Settings.NotifySettings.Normal_notify Then
                    ShowLastNotification(newEventObj)
                    changed = True
                End If
            Case GenDef.eventCategoryType.EMERGENCY_EVENT
                If MasterPanel1.Settings.NotifySettings.Emergency_notify Then
                    ShowLastNotification(newEventObj)
                    changed = True
                End If
        End Select

        ' Beep-and-blink and the mail run only after a last-notification display has happened for
        ' this event.
        If changed = True Then
            callBeepAndBlink(newEventObj)
            MasterPanel1_SendNotificationMail(newEventObj)
        End If

    End Sub

    ''' <summary>
    ''' Shows the event as the last notification and keeps it in the text box Tag. It also enables
    ''' acknowledgement, flashes the main window, and starts beeping and blinking.
    ''' </summary>
    Private Sub ShowLastNotification(newEvent As ReceivedEvent)

        txtLastNotification.Text = newEvent.ToLastNotificationString
        txtLastNotification.Tag = newEvent
        picboxLastNotification.Image = LocalizedImages.ringing_bell_black_red
        btnAckn.Enabled = True

        ' FlashWindow needs the process's main window handle, not a control handle.
        Dim applicationHandler As IntPtr = Process.GetCurrentProcess().MainWindowHandle
        FlashWindow(applicationHandler, True, True, 5)

        SetBeepState(True, newEvent)

        SetBlinking(True)

    End Sub

    ''' <summary>
    ''' Turns the local beep timer and the EvralorTabletManager1 buzzer and LED on or off. When
    ''' enabling, only a fault event, or no event at all, lets the local timer run.
    ''' </summary>
    Private Sub SetBeepState(enabled As Boolean, Optional event_ As ReceivedEvent = Nothing)

        ' The local timer changes only when the requested state differs from the current one. A
        ' later non-fault event therefore does not stop a beep that is already running.
        If beepTimer.Enabled <> enabled Then
            Dim cv As Boolean = enabled
            'BEEP-BUZZER HAPPENS ONLY FOR FAULTS
            If cv AndAlso event_ IsNot Nothing AndAlso event_.Category <> GenDef.eventCategoryType.FAULT_EVENT Then
                cv = False
            End If

            beepTimer.Enabled = cv
        End If

        If EvralorTabletManager1.IsActive Then
            If enabled Then
                Dim buzz As Byte = 0
                ' The LED byte is always &H40 when enabling. Only the buzz byte varies.
                Dim led As Byte = &H40 'Normal event has LED=1(normal), Buzz=0(on-off), Precedence=0(highest)

                If MasterPanel1.Settings.NotifySettings.Buzzer_notify Then
                    'Faults has LED=1(normal), Buzz=2(continuous buzz), Precedence=0(highest)
                    buzz = &H2
                Else
                    buzz = 0
                End If

                ' The event's category overrides the default chosen above. A fault with
                ' Buzzer_notify on sends (&H40, &H2), while a non-fault event always sends (&H40,
                ' 0). With no event, the result is &H2 or 0, depending on Buzzer_notify.
                If event_ IsNot Nothing Then
                    If event_.Category = GenDef.eventCategoryType.FAULT_EVENT Then
                        If MasterPanel1.Settings.NotifySettings.Buzzer_notify Then
                            buzz = &H2
                        End If
                    Else
                        buzz = 0
                    End If
                End If

                'send set-mode command to the raspberry
                EvralorTabletManager1.Set_Buzzer_LED_Mode(led, buzz)

            Else
                ' When disabling, mode &H10 is sent while the title-bar fault sign is visible,
                ' otherwise (0, 0).
                Dim disableMode As Integer = &H10

                If lblTitleBarFaultSign.Visible Then
                    EvralorTabletManager1.Set_Buzzer_LED_Mode(disableMode, 0)
                Else
                    EvralorTabletManager1.Set_Buzzer_LED_Mode(0, 0)  'default
                End If
            End If

            EvralorTabletManager1.RequestStatus() 'to update the colors on the GUI, if not automatically done
        End If

    End Sub

    ''' <summary>
    ''' Runs on a timer thread. Each tick starts a new thread for BeepOnce, because Console.Beep
    ''' blocks for its whole duration. Buzzer_notify is checked on every tick, so clearing it
    ''' silences the beep without stopping the timer.
    ''' </summary>
    Private Sub OnBeepTimerElapsed(sender As Object, e As System.Timers.ElapsedEventArgs)

        If MasterPanel1.Settings.NotifySettings.Buzzer_notify Then
            Dim thrd As New Threading.Thread(AddressOf BeepOnce)
            thrd.Start()
        End If

    End Sub

    Private Sub BeepOnce()

        ' Beeps at 4000 Hz for beepDurationMs milliseconds, blocking only this worker thread.
        Console.Beep(4000, beepDurationMs) 'first param: frequency in Hz; second param: time

    End Sub

    ''' <summary>
    ''' Starts or stops blinkTimer, changing it only when the state differs.
    ''' </summary>
    Private Sub SetBlinking(enabled As Boolean)

        If blinkTimer.Enabled <> enabled Then
            blinkTimer.Enabled = enabled
        End If

    End Sub

    ''' <summary>
    ''' The colour comes from the parity of the wall-clock second, not from a tick count, so it
    ''' changes once per second whatever the timer interval is. For example, second 14 gives a red
    ''' background with white text, and second 15 gives WhiteSmoke with red text.
    ''' </summary>
    Private Sub OnBlinkTick(sender As Object, e As EventArgs)

        If DateTime.Now.Second Mod 2 = 0 Then
            txtLastNotification.BackColor = Color.Red
            txtLastNotification.ForeColor = Color.White
        Else
            txtLastNotification.BackColor = Color.WhiteSmoke
            txtLastNotification.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Logs a system event that has no address, gateway or zone, using the same UI-thread
    ''' marshalling, row layout, storing and notification steps as AddLuminaireEvent.
    ''' </summary>
    Private Sub AddSystemEvent(newEventCategory As GenDef.eventCategoryType, newEventName As String, newEventSource As GenDef.eventSource, newEventDescription As GenDef.eventDescription)

        If DGVevents.InvokeRequired() Then
            'specify the method to invoke here; since you are calling a method, use the AddressOf modifier 
            'specify the parameters for the method here
            DGVevents.Invoke(New EventLogDelegate(AddressOf AddSystemEvent), New Object() {newEventCategory, newEventName, newEventSource, newEventDescription})
            Exit Sub
        End If

        Dim newEventObj = New ReceivedEvent(newEventCategory,
                                            newEventSource, newEventDescription,
                                            rs.NoText, newEventName, rs.NoText, rs.NoText)

        Dim newRow As New DataGridViewRow()
        newRow.CreateCells(Me.DGVevents)

        Dim dtfi As DateTimeFormatInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        Dim s As String = DateTime.Now.ToString(dtfi)
        ' The time column shows a fresh DateTime.Now in the current culture's format instead of
        ' the event object's Timestamp.
        newRow.Cells(Col_EventDateTime.Index).Value = DateTime.Now.ToString(dtfi)
        newRow.Cells(Col_EventCategory.Index).Value = GetCategoryTextByLanguage(newEventObj.Category, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventCategory.Index).Tag = newEventObj.Category
        newRow.Cells(Col_EventName.Index).Value = newEventObj.Name
        newRow.Cells(Col_EventSource.Index).Value = GetSourceTextForCulture(newEventObj.Source, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventSource.Index).Tag = newEventObj.Source
        newRow.Cells(Col_EventDescription.Index).Value = GetEventDescriptionByLanguage(newEventObj.Description, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventDescription.Index).Tag = newEventObj.Description
        newRow.Height = DGVevents.RowTemplate.Height
        newRow.Tag = newEventObj

        DGVevents.Rows.Add(newRow)

        EventsManager1.StoreNewEvent(newEventObj)

        NotifyIfNeeded(newEventObj)

    End Sub

    ''' <summary>
    ''' Like AddSystemEvent, but the caller supplies an id that becomes the event's UID.
    ''' ShowEventDetails2 uses that UID to try to locate a luminaire.
    ''' </summary>
    Private Sub AddSourcedEvent(newEventCategory As GenDef.eventCategoryType, newEventId As String, newEventName As String, newEventSource As GenDef.eventSource, newEventDescription As GenDef.eventDescription)

        If DGVevents.InvokeRequired() Then
            'specify the method to invoke here; since you are calling a method, use the AddressOf modifier 
            'specify the parameters for the method here
            DGVevents.Invoke(New EventWithDetailsDelegate(AddressOf AddSourcedEvent), New Object() {newEventCategory, newEventId, newEventName, newEventSource, newEventDescription})
            Exit Sub
        End If

        Dim newEventObj = New ReceivedEvent(newEventCategory,
                                            newEventSource, newEventDescription,
                                            newEventId, newEventName, rs.NoText, rs.NoText)

        Dim newRow As New DataGridViewRow()
        newRow.CreateCells(Me.DGVevents)


        Dim dtfi As DateTimeFormatInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        Dim s As String = DateTime.Now.ToString(dtfi)
        ' As in AddSystemEvent, the displayed time is DateTime.Now formatted in the current
        ' culture.
        newRow.Cells(Col_EventDateTime.Index).Value = DateTime.Now.ToString(dtfi)
        newRow.Cells(Col_EventCategory.Index).Value = GetCategoryTextByLanguage(newEventObj.Category, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventCategory.Index).Tag = newEventObj.Category
        newRow.Cells(Col_EventName.Index).Value = newEventObj.Name
        newRow.Cells(Col_EventSource.Index).Value = GetSourceTextForCulture(newEventObj.Source, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventSource.Index).Tag = newEventObj.Source
        newRow.Cells(Col_EventDescription.Index).Value = GetEventDescriptionByLanguage(newEventObj.Description, SettingsModule.Settings.Language)
        newRow.Cells(Col_EventDescription.Index).Tag = newEventObj.Description
        newRow.Height = DGVevents.RowTemplate.Height
        newRow.Tag = newEventObj

        DGVevents.Rows.Add(newRow)

        EventsManager1.StoreNewEvent(newEventObj)

        NotifyIfNeeded(newEventObj)

    End Sub

    ''' <summary>
    ''' Numbers the event grid's row headers. Errors are caught and reported like in the network
    ''' grid handler.
    ''' </summary>
    Private Sub OnEventRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DGVevents.RowPostPaint
        Try
            PaintRowHeaderNumber(Me.DGVevents, e)

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(rs.NoText, ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) and on rows without a ReceivedEvent Tag are ignored.
    ''' </summary>
    Private Sub OnEventCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVevents.CellClick

        'Return if a row is not selected, e.g. header row
        If e.RowIndex >= 0 Then
            'Return if no data is associated to the event-row:
            Dim thisEventObj = TryCast(DGVevents.Rows(e.RowIndex).Tag, ReceivedEvent)

            If thisEventObj IsNot Nothing Then
                'Otherwise, fillin the details view:
                ShowEventDetails(thisEventObj)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Same behaviour as OnEventCellClick, for clicks on a cell's content.
    ''' </summary>
    Private Sub OnEventCellActivated(sender As Object, e As DataGridViewCellEventArgs) Handles DGVevents.CellContentClick

        'Return if a row is not selected, e.g. header row
        If e.RowIndex >= 0 Then
            'Return if no data is associated to the event-row:
            Dim thisEventObj = TryCast(DGVevents.Rows(e.RowIndex).Tag, ReceivedEvent)

            If thisEventObj IsNot Nothing Then
                'Otherwise, fillin the details view:
                ShowEventDetails(thisEventObj)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the grid first and then the stored events, so both are empty before the
    ''' EVENTS_CLEARED record is logged as the first new row. Being INFO, that record raises no
    ''' notification.
    ''' </summary>
    Private Sub OnClearEventsClick(sender As Object, e As EventArgs) Handles btnEventsListClear.Click

        'Clear the datagrid view with the events list which is displayed in the home view
        DGVevents.Rows.Clear()
        EventsManager1.ClearAllEvents()
        Me.AddSystemEvent(GenDef.eventCategoryType.INFO, rs.NoText, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.EVENTS_CLEARED)
        ' Acknowledges any pending notification, then resets the last-notification text and the
        ' Tags that held the acknowledged event.
        btnAckn.PerformClick()
        txtLastNotification.Text = rs.NoFileName
        txtLastNotification.Tag = Nothing
        picboxLastNotification.Tag = Nothing

    End Sub

    ''' <summary>
    ''' Asks for a text file and exports the log there.
    ''' </summary>
    Private Sub OnSaveEventsClick(sender As Object, e As EventArgs) Handles btnEventsListExport.Click

        Dim sfd As New SaveFileDialog
        sfd.AddExtension = True
        sfd.DefaultExt = rs.TextFileExtension
        sfd.FileName = rs.NoFileName
        sfd.Filter = rs.TextFileFilter
        'save current events data to a file
        If sfd.ShowDialog() = DialogResult.OK Then
            ' SaveEventsToFile catches its own exceptions, so the cursor is always restored
            ' afterwards.
            Me.Cursor = Cursors.WaitCursor
            SaveEventsToFile(sfd.FileName)
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Writes one line per event row, using ReceivedEvent.ToString, in grid order. Rows without a
    ''' ReceivedEvent Tag are counted and reported, not written.
    ''' </summary>
    Private Sub SaveEventsToFile(arg_filepath)

        Try

            Dim strBuff As New StringBuilder()
            Dim count = 0

            Dim jsonSerializeSetting As New JsonSerializerSettings With {
                .ReferenceLoopHandling = ReferenceLoopHandling.Serialize
            }

            For i = 0 To DGVevents.Rows.Count - 1
                Dim thisReceivedEvent = TryCast(DGVevents.Rows(i).Tag, ReceivedEvent)
                If thisReceivedEvent Is Nothing Then
                    count = count + 1
                    Continue For
                End If
                strBuff.AppendLine(thisReceivedEvent.ToString())

            Next

            ' Creates the target directory when it does not exist yet.
            If Directory.Exists(Path.GetDirectoryName(arg_filepath)) = False Then
                Directory.CreateDirectory(Path.GetDirectoryName(arg_filepath))
            End If

            Dim fstr_canc As New FileStream(arg_filepath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            Dim str As New StreamWriter(fstr_canc, System.Text.Encoding.Default)
            str.Close()
            fstr_canc.Close()

            ' FileMode.Create truncates an existing file, so the export always replaces earlier
            ' contents. The text is written in the system's default encoding.
            Using fstr As New FileStream(arg_filepath, FileMode.Create, FileAccess.Write)
                Using str2 As New StreamWriter(fstr, System.Text.Encoding.Default)
                    str2.Write(strBuff.ToString())
                End Using
            End Using

            ' The skipped-row count is shown before the success message, and only when at least
            ' one row was skipped.
            If count > 0 Then
                MessageBox.Show(msgEventsSaveFaults & vbCrLf & vbCrLf & count)
            End If

            MessageBox.Show(msgEventsSavedOk & vbCrLf & vbCrLf & arg_filepath)


        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(rs.NoText, ex.Message & vbCrLf & ex.StackTrace)
        End Try


    End Sub

    ''' <summary>
    ''' Fills the details tab from an event and keeps the event in the tab's Tag. It relies on the
    ''' five rows built by ClearEventDetails being present, and writes into them by index in the
    ''' same order.
    ''' </summary>
    Private Sub ShowEventDetails2(selectedEvent As ReceivedEvent)

        tabEventDetails.Tag = selectedEvent
        ' NORMAL_EVENT shows the checked icon and FAULT_EVENT the error icon. Any other category
        ' clears the picture.
        If selectedEvent.Category = GenDef.eventCategoryType.NORMAL_EVENT Then
            picboxEventDetails.Image = LocalizedImages.CheckedCheckbox_48
        ElseIf selectedEvent.Category = GenDef.eventCategoryType.FAULT_EVENT Then
            picboxEventDetails.Image = LocalizedImages.Error_48
        Else
            picboxEventDetails.Image = Nothing
        End If

        lblEventDetailsDescription.Text = GetEventDescriptionByLanguage(selectedEvent.Description, SettingsModule.Settings.Language)
        lblEventDetailsTime.Text = CStr(selectedEvent.Timestamp)
        DGVeventDetails.Rows(0).Cells(1).Value = selectedEvent.UID
        DGVeventDetails.Rows(1).Cells(1).Value = selectedEvent.Name
        DGVeventDetails.Rows(2).Cells(1).Value = GetSourceTextForCulture(selectedEvent.Source, SettingsModule.Settings.Language)
        DGVeventDetails.Rows(3).Cells(1).Value = selectedEvent.Gateway
        DGVeventDetails.Rows(4).Cells(1).Value = selectedEvent.Zone

        ' The floor-plan button starts hidden and is shown only when a luminaire matching the UID
        ' is found and has a sign.
        btnEventDetailsShowInFloorPlan.Visible = False

        ' The UID is read as a base-16 luminaire address. For example, "1A2B" becomes 6699. A
        ' value too large for UInteger raises OverflowException, which leaves the button hidden.
        If selectedEvent.UID IsNot Nothing AndAlso IsAllHexDigits(selectedEvent.UID.ToCharArray()) Then
            Dim luminaireAddress As UInteger
            Try
                luminaireAddress = Convert.ToUInt32(selectedEvent.UID, 16)
            Catch ex As OverflowException
                Exit Sub
            End Try
            ' Every gateway is searched. One match with a sign is enough to show the button.
            For Each gtw In MasterPanel1.Gateways
                Dim lstLums = gtw.WLessLuminairies
                Dim foundLuminaire = lstLums.Find(Function(x) x.Address = luminaireAddress)
                If foundLuminaire IsNot Nothing AndAlso HasLuminaireSign(foundLuminaire.Address) Then
                    btnEventDetailsShowInFloorPlan.Visible = True
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Return from event details to the events tab.
    ''' </summary>
    Private Sub OnEventDetailsGoBackClick(sender As Object, e As EventArgs) Handles btnEventDetailsGoBack.Click 'ALLARME EVENTO TORNA INDIETRO
        ShowEventsTab()
    End Sub

    ''' <summary>
    ''' Highlights the row under the mouse. OnEventDetailsCellLeave restores the normal colour when
    ''' the pointer leaves the cell.
    ''' </summary>
    Private Sub OnEventDetailsMouseMove(sender As Object, e As MouseEventArgs) Handles DGVeventDetails.MouseMove
        'ENABLE MOUSE OVER FOR THE DATAGRID VIEW
        Dim info As DataGridView.HitTestInfo = DGVeventDetails.HitTest(e.X, e.Y)
        If info.RowIndex >= 0 AndAlso info.ColumnIndex >= 0 Then
            DGVeventDetails.Rows(info.RowIndex).DefaultCellStyle.BackColor = Color.Gainsboro
        End If
    End Sub

    Private Sub OnEventDetailsCellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGVeventDetails.CellMouseLeave
        If e.RowIndex >= 0 Then
            DGVeventDetails.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.WhiteSmoke
        End If
    End Sub

    ''' <summary>
    ''' tabAllCommands.Tag holds the luminaire the commands tab was opened for. With a luminaire, it
    ''' returns to that luminaire's details; with none, it returns to the home tab.
    ''' </summary>
    Private Sub OnAllCommandsGoBackClick(sender As Object, e As EventArgs) Handles btnAllCommandsGoBack.Click

        Dim selectedLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)
        If selectedLuminaire Is Nothing Then
            ShowHomeTab()
        Else
            ShowLumDetailsTab(selectedLuminaire)
        End If

    End Sub

End Class
End Namespace
