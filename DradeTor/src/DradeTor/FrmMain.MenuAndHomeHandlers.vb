' Drives the main form's navigation menu, home-tab tiles, admin login, status counters and the
' form for adding devices, all working on the gateway tree held by MasterPanel1. Menu and tile
' click handlers only pick a tab, and sometimes set a luminaire filter before showing the list.
' Grid refreshes, counter updates and toasts read each device from a row's Tag or from
' MasterPanel1.Gateways, and marshal to the UI thread when called from another thread. Admin login
' and logout both go through ApplyUserLevelAccess, which reads MasterPanel1.UserLevel, so the
' login handler must set that level for the toggle to switch to logout. Adding a device runs
' DispatchInsertPointSetup, which reads tabInsertPoint.Tag to choose the method that resets the
' shared insert-point controls.
#Region "Imports"

Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DGVPrinterHelper
Imports FTD2XX_NET
Imports My.Resources
Imports Newtonsoft.Json
Imports SimpleWifi.Win32.Interop
Imports App

#End Region

Namespace DradeTor
    Partial Public Class FrmMain
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Fills the datagridview for the other devices with the extenders' values
        ''' </summary>
        Private Sub RefreshOtherDevicesExtenders()
            ' Every row of the shared other-devices grid is visited, but only rows whose Tag is an
            ' Extender are filled here. Rows tagged with a WirelessIO fall through the TryCast and
            ' are left for RefreshOtherDevicesWirelessIOs, so both methods must run to fill the
            ' whole grid.
            For Each row As DataGridViewRow In dgvOtherDevices.Rows
                Dim ThisExtender = TryCast(row.Tag, Extender)
                If ThisExtender IsNot Nothing Then
                    ' Gateway name, SID and channel start as the not-available text and keep it
                    ' when no gateway owns this extender.
                    Dim thisGtwyName As String = RC_GenTexts.text_NotAvailable
                    Dim thisGtwySid As String = RC_GenTexts.text_NotAvailable
                    Dim thisGtwyChannel As String = RC_GenTexts.text_NotAvailable
                    ' Ownership is found by reference identity (Is), not by address or name, so
                    ' only the exact instance stored in a gateway's Extenders list matches. The
                    ' loop does not stop at the first match, so if more than one gateway lists the
                    ' same instance, the last one in MasterPanel1.Gateways supplies the values.
                    For Each GTW In MasterPanel1.Gateways
                        If GTW.Extenders.FindIndex(Function(x) x Is ThisExtender) > -1 Then
                            thisGtwyName = GTW.Name
                            ' The current SID is formatted with scrEmptyString as its format
                            ' string, and the RF channel is taken as the gateway reports it.
                            thisGtwySid = GTW.Get_RT_status_Current_SID.ToString(scrEmptyString)
                            thisGtwyChannel = GTW.Get_RT_status_Current_RFChannel
                        End If
                    Next

                    row.Cells(Col_OtherDevs_Type.Index).Value = RC_GenTexts.text_Extender_en
                    row.Cells(Col_OtherDevs_Gateway.Index).Value = thisGtwyName
                    row.Cells(Col_OtherDevs_Sid.Index).Value = thisGtwySid
                    row.Cells(Col_OtherDevs_Channel.Index).Value = thisGtwyChannel
                    ' Status can be Nothing before the first status arrives. The null-conditional
                    ' operator then yields Nothing, so the cell shows blank rather than throwing.
                    ' The two counters are read straight from the extender and always show a
                    ' value.
                    row.Cells(Col_OtherDevs_HopCounter.Index).Value = ThisExtender.Status?.HopCounter.ToString
                    row.Cells(Col_OtherDevs_RssiLevel.Index).Value = ThisExtender.Status?.RSSI_with_Unit
                    row.Cells(Col_OtherDevs_RC1181_version.Index).Value = ThisExtender.Status?.RC1181_FW_Version
                    row.Cells(Col_OtherDevs_DeviceVersion.Index).Value = ThisExtender.Status?.Module_Version
                    row.Cells(Col_OtherDevs_StatusCounter.Index).Value = ThisExtender.StatusCounter
                    row.Cells(Col_OtherDevs_EventsCounter.Index).Value = ThisExtender.EventsCounter
                End If
            Next
        End Sub

        ''' <summary>
        ''' Fills the datagridview for the other devices with the wireless IOs' values
        ''' </summary>
        Private Sub RefreshOtherDevicesWirelessIOs()
            ' Same pass as the extender refresh, but only rows tagged with a WirelessIO are
            ' touched, and the type column gets the wireless-IO text.
            For Each row As DataGridViewRow In dgvOtherDevices.Rows
                Dim ThisWirelessIO = TryCast(row.Tag, WirelessIO)
                If ThisWirelessIO IsNot Nothing Then
                    Dim thisGtwyName As String = RC_GenTexts.text_NotAvailable
                    Dim thisGtwySid As String = RC_GenTexts.text_NotAvailable
                    Dim thisGtwyChannel As String = RC_GenTexts.text_NotAvailable

                    For Each GTW In MasterPanel1.Gateways
                        ' Reference match and last-gateway-wins rule as in
                        ' RefreshOtherDevicesExtenders.
                        If GTW.WirelessIOs.FindIndex(Function(x) x Is ThisWirelessIO) > -1 Then
                            thisGtwyName = GTW.Name
                            thisGtwySid = GTW.Get_RT_status_Current_SID.ToString(scrEmptyString)
                            thisGtwyChannel = GTW.Get_RT_status_Current_RFChannel
                        End If
                    Next

                    row.Cells(Col_OtherDevs_Type.Index).Value = RC_GenTexts.text_WirelessIO
                    row.Cells(Col_OtherDevs_Gateway.Index).Value = thisGtwyName
                    row.Cells(Col_OtherDevs_Sid.Index).Value = thisGtwySid
                    row.Cells(Col_OtherDevs_Channel.Index).Value = thisGtwyChannel
                    row.Cells(Col_OtherDevs_HopCounter.Index).Value = ThisWirelessIO.Status?.HopCounter.ToString
                    row.Cells(Col_OtherDevs_RssiLevel.Index).Value = ThisWirelessIO.Status?.RSSI_with_Unit
                    row.Cells(Col_OtherDevs_RC1181_version.Index).Value = ThisWirelessIO.Status?.RC1181_FW_Version
                    row.Cells(Col_OtherDevs_DeviceVersion.Index).Value = ThisWirelessIO.Status?.Module_Version
                    row.Cells(Col_OtherDevs_StatusCounter.Index).Value = ThisWirelessIO.StatusCounter
                    row.Cells(Col_OtherDevs_EventsCounter.Index).Value = ThisWirelessIO.EventsCounter
                    ' The six input, relay and supply flag columns are written only when a status
                    ' object exists. With no status, those cells keep whatever they showed before,
                    ' while the version, hop and RSSI cells above are blanked through the
                    ' null-conditional operator.
                    If ThisWirelessIO.Status IsNot Nothing Then
                        ' BoolToYesNo turns each status flag into the yes/no text shown in the
                        ' grid.
                        row.Cells(Col_OtherDevs_Signal1Detected.Index).Value = BoolToYesNo(ThisWirelessIO.Status?.Input_1_Detected)
                        row.Cells(Col_OtherDevs_Signal2Detected.Index).Value = BoolToYesNo(ThisWirelessIO.Status?.Input_2_Detected)
                        row.Cells(Col_OtherDevs_Relay1Armed.Index).Value = BoolToYesNo(ThisWirelessIO.Status?.Relay_1_Armed)
                        row.Cells(Col_OtherDevs_Relay2Armed.Index).Value = BoolToYesNo(ThisWirelessIO.Status?.Relay_2_Armed)
                        row.Cells(Col_OtherDevs_VCC_NOK.Index).Value = BoolToYesNo(ThisWirelessIO.Status?.VCC_NOK)
                        row.Cells(Col_OtherDevs_Supply_From_DC.Index).Value = BoolToYesNo(ThisWirelessIO.Status?.Supply_From_DC)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Colors the floor plans button when the floor plans view is shown / hidden
        ''' </summary>
        Private Sub UpdateFloorPlansButtonColor(sender As Object, e As EventArgs) Handles _
            dbpFloorPlansViewContainer.VisibleChanged
            ' The button colour follows the container's visibility through VisibleChanged, so any
            ' code path that shows or hides the floor-plans view updates the button, not only this
            ' button's own click.
            If dbpFloorPlansViewContainer.Visible Then
                btnShowFloorPlansView.BackColor = Color.LightSteelBlue
            Else
                btnShowFloorPlansView.BackColor = Color.Gainsboro
            End If
        End Sub

        ''' <summary>
        ''' Colors the luminaires button when the main view is shown / hidden
        ''' </summary>
        Private Sub UpdateLuminairesButtonColor(sender As Object, e As EventArgs) Handles _
            dbpMainViewContainer.VisibleChanged
            ' Same visibility-driven highlight as the floor-plans button, applied to the
            ' luminaires view and its button.
            If dbpMainViewContainer.Visible Then
                btnShowLuminairesView.BackColor = Color.LightSteelBlue
            Else
                btnShowLuminairesView.BackColor = Color.Gainsboro
            End If
        End Sub

        ''' <summary>
        ''' Shows the home view
        ''' </summary>
        Private Sub OnShowHomeViewClick(sender As Object, e As EventArgs) Handles btnShowHomeView.Click
            ShowHomeTab()
        End Sub


        ''' <summary>
        '''     Shows the luminaires view
        ''' </summary>
        Private Sub OnShowLuminairesViewClick(sender As Object, e As EventArgs) Handles btnShowLuminairesView.Click
            ShowLuminairesListTab()
        End Sub

        ''' <summary>
        '''     Shows the floor plans view
        ''' </summary>
        Private Sub OnShowFloorPlansViewClick(sender As Object, e As EventArgs) Handles btnShowFloorPlansView.Click
            ShowFloorPlansTab()
        End Sub


        ''' <summary>
        '''     Shows the settings view
        ''' </summary>
        Private Sub OnShowSettingsClick(sender As Object, e As EventArgs) Handles btnShowSettings.Click
            ShowSettingsTab()
        End Sub

        ''' <summary>
        '''     Shows the languages view
        ''' </summary>
        Private Sub OnActionButtonThreeClick(sender As Object, e As EventArgs)
            ' Has no Handles clause, so it runs only where it is wired to an event at run time.
            ShowLanguagesTab()
        End Sub


        ''' <summary>
        '''     Close the window
        ''' </summary>
        Private Sub OnExitPictureClick(sender As Object, e As EventArgs) Handles picboxExit.Click
            ' Runs on the exit picture click. While the tablet manager is active, the window is
            ' left through ConfirmAndExit or the task-manager start, not through Me.Close.
            If EvralorTabletManager1.IsActive Then
                ' Compares the last saved configuration text with one generated now from the
                ' current state. Only when they match does the exit skip the discard prompt.
                If IsSameConfig(LastSaved_Config, Generate_Config_StringToSave()) Then
                    'Files don't differ, terminate
                    ConfirmAndExit()
                Else
                    ' Only Yes goes on to leave. No and Cancel both return without doing anything,
                    ' so the application keeps running with its unsaved changes.
                    If MessageBox.Show(msgAreYouSureExitAndDiscardChanges, EventTextMapper.titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                        AddSystemEvent(GenDef.eventCategoryType.INFO, RC_GenTexts.text_NotAvailable, GenDef.eventSource.SOURCE_SYSTEM,
                                       GenDef.eventDescription.SYSTEM_STOPPED)
                        ' The stop is logged first, then the pipe server is told to cancel, and
                        ' only then is the task manager started, as ConfirmAndExit does.
                        My.Application._server.PushMessage(RC_GenTexts.__cancel)
                        ' Starts the task-manager program with its fixed file name and arguments.
                        ' The handler itself does not close the form on this path.
                        System.Diagnostics.Process.Start(GenDef._TaskManFileName, GenDef._TaskManArguments)
                    End If
                End If
            Else
                ' With the tablet manager inactive, the form simply closes, and no check for
                ' unsaved changes is made here.
                Me.Close()
            End If
        End Sub


        ''' <summary>
        '''     Shows the gateways view
        ''' </summary>
        Private Sub OnShowGatewaysViewClick(sender As Object, e As EventArgs) Handles btnShowGatewaysView.Click
            ShowGatewaysTab()
        End Sub

        ''' <summary>
        '''     Shows the event's default view
        ''' </summary>
        Private Sub OnShowEventsClick(sender As Object, e As EventArgs) Handles btnShowEvents.Click
            ShowEventsTab()
        End Sub

        ''' <summary>
        ''' Clicking the user-level label, its picture or the home switch tile all lead to the same
        ''' login/logout toggle.
        ''' </summary>
        Private Sub OnUserLevelLabelClick(sender As Object, e As EventArgs) Handles lblUserLevel.Click
            ApplyUserLevelAccess()
        End Sub

        Private Sub OnUserLevelPictureClick(sender As Object, e As EventArgs) Handles picboxUserLevel.Click
            ApplyUserLevelAccess()
        End Sub

        ''' <summary>
        ''' Shows a toast notification at the bottom of the window
        ''' </summary>
        Public Sub ShowToast(_notification As String)
            ' Callers on other threads are marshalled to the UI thread through Invoke, which waits
            ' until the toast has been laid out. The method then reenters itself on the UI thread
            ' and takes the Else branch.
            If dbpToastNotification.InvokeRequired Then
                dbpToastNotification.Invoke(New ShowToastDelegate(AddressOf ShowToast), New Object() {_notification})
            Else
                ' The panel is hidden while it is resized and moved, then shown again, so a toast
                ' that is already showing is replaced in place by the new text.
                dbpToastNotification.Visible = False
                dbpToastNotification.Width = Me.Width
                lblNotification.Text = _notification
                ' Anchors the toast to the bottom edge of the client area. For example, a
                ' 600-pixel client height and a 40-pixel toast put its top at y = 560, spanning
                ' the full form width.
                dbpToastNotification.Location = New Point(0, Me.ClientSize.Height - dbpToastNotification.Height)
                dbpToastNotification.Visible = True
                ' BringToFront keeps the toast above the docked view panels that share the form.
                dbpToastNotification.BringToFront()
            End If
        End Sub

        'Close the toast notification
        Private Sub HideToastNotification(sender As Object, e As EventArgs) Handles btnToastClose.Click
            dbpToastNotification.Visible = False
        End Sub


        ''' <summary>
        ''' The four counter methods below share one pattern: when called off the UI thread, they
        ''' re-invoke themselves on it with a matching delegate. Parameterless delegates go with the
        ''' increment methods, and Color delegates go with the colour setters.
        ''' </summary>
        Private Delegate Sub incGoodPacksCallBack()

        Private Sub IncrementGoodPacksCount()
            If txtGoodPacks.InvokeRequired Then
                Dim d As New incGoodPacksCallBack(AddressOf IncrementGoodPacksCount)
                txtGoodPacks.Invoke(d, {})
            Else
                ' Val reads the leading number of the text, so "41" becomes 42. Text that does not
                ' start with a number reads as 0, so the count restarts at 1. The Double result is
                ' converted back to text on assignment.
                txtGoodPacks.Text = Val(txtGoodPacks.Text) + 1
            End If
        End Sub

        ''' <summary>
        ''' Shared by IncrementBadPacksCount and IncrementStatusCount, since both take no arguments.
        ''' </summary>
        Private Delegate Sub RefreshActionDelegate()

        Private Sub IncrementBadPacksCount()
            If txtBadPacks.InvokeRequired Then
                Dim d As New RefreshActionDelegate(AddressOf IncrementBadPacksCount)
                txtBadPacks.Invoke(d, {})
            Else
                ' Same Val-based increment as the good-packets box.
                txtBadPacks.Text = Val(txtBadPacks.Text) + 1
            End If
        End Sub

        Private Delegate Sub SetGoodPacksBackColorCallBack(color As Color)

        Private Sub SetGoodPacksColor(color As Color)
            If txtGoodPacks.InvokeRequired Then
                Dim d As New SetGoodPacksBackColorCallBack(AddressOf SetGoodPacksColor)
                ' The colour is boxed into the argument array so the delegate call on the UI
                ' thread receives it.
                txtGoodPacks.Invoke(d, {color})
            Else
                txtGoodPacks.BackColor = color
            End If
        End Sub

        Private Delegate Sub ColorDelegate(color As Color)

        Private Sub SetBadPacksColor(color As Color)
            If txtBadPacks.InvokeRequired Then
                Dim d As New ColorDelegate(AddressOf SetBadPacksColor)
                txtBadPacks.Invoke(d, {color})
            Else
                txtBadPacks.BackColor = color
            End If
        End Sub


        Private Delegate Sub incEventsCounterCallBack()

        Private Sub IncrementEventsCount()
            If txtEventsCount.InvokeRequired Then
                Dim d As New incEventsCounterCallBack(AddressOf IncrementEventsCount)
                txtEventsCount.Invoke(d, {})
            Else
                ' Same Val-based increment, applied to the events counter box.
                txtEventsCount.Text = Val(txtEventsCount.Text) + 1
            End If
        End Sub

        Private Sub IncrementStatusCount()
            If txtStatusCount.InvokeRequired Then
                ' Reuses the parameterless RefreshActionDelegate to come back on the UI thread.
                Dim d As New RefreshActionDelegate(AddressOf IncrementStatusCount)
                txtStatusCount.Invoke(d, {})
            Else
                txtStatusCount.Text = Val(txtStatusCount.Text) + 1
            End If
        End Sub


        ''' <summary>
        ''' Fires when a user changes his login level
        ''' </summary>
        Private Sub UpdateHomeOverviewVisibility()
            ' Only the Admin level shows the file-actions and other-options tiles. Every other
            ' level hides both, so adding a user level would hide them by default.
            If MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin Then
                ovlHomeShowFileActionsTab.Visible = True
                ovlHomeOtherOptions.Visible = True

            Else
                ovlHomeShowFileActionsTab.Visible = False
                ovlHomeOtherOptions.Visible = False
            End If
        End Sub

        ''' <summary>
        '''     Shows all luminaires
        ''' </summary>
        Private Sub OnLumsSumClick(sender As Object, e As EventArgs) Handles ovlHomeLumsSum.Click
            ' Each filter tile follows the same order. It switches to the luminaires list first,
            ' then highlights the matching filter label on that tab, then applies the filter with
            ' the not-available text as the search term.
            ShowLuminairesListTab()
            ResetFilterLabelColors(ovlLuminairesLumsSum)
            FilterLuminairesBySearch(LuminaireFilter.None, RC_GenTexts.text_NotAvailable)
        End Sub

        ''' <summary>
        '''     Shows all the luminaires that are offline
        ''' </summary>
        Private Sub OnLumsOfflineClick(sender As Object, e As EventArgs)
            ' Has no Handles clause, so it runs only where it is attached at run time. It filters
            ' the list to offline luminaires.
            ShowLuminairesListTab()
            ResetFilterLabelColors(ovlLuminairesLumsOffline)
            FilterLuminairesBySearch(LuminaireFilter.Offline, RC_GenTexts.text_NotAvailable)
        End Sub

        ''' <summary>
        ''' Shows the list filtered to luminaires with a battery fault, highlighting the matching
        ''' label. Has no Handles clause.
        ''' </summary>
        Private Sub OnLumsBatteryFaultClick(sender As Object, e As EventArgs)
            ShowLuminairesListTab()
            ResetFilterLabelColors(ovlLuminairesLumsBatteryFault)
            FilterLuminairesBySearch(LuminaireFilter.WithBatteryFault, RC_GenTexts.text_NotAvailable)
        End Sub

        ''' <summary>
        ''' Shows the list filtered to luminaires with a lamp fault, highlighting the matching
        ''' label. Has no Handles clause.
        ''' </summary>
        Private Sub OnLumsLampFaultClick(sender As Object, e As EventArgs)
            ShowLuminairesListTab()
            ResetFilterLabelColors(ovlLuminairesLumsLampFault)
            FilterLuminairesBySearch(LuminaireFilter.WithLampFault, RC_GenTexts.text_NotAvailable)
        End Sub


        ''' <summary>
        ''' Shows the list filtered to luminaires currently on test, highlighting the on-test label.
        ''' </summary>
        Private Sub OnLumsOnTestClick(sender As Object, e As EventArgs) Handles ovlHomeLumsOnTest.Click
            ShowLuminairesListTab()
            ResetFilterLabelColors(ovlLuminairesLumsOnTest)
            FilterLuminairesBySearch(LuminaireFilter.OnTest, RC_GenTexts.text_NotAvailable)
        End Sub

        Private Sub OnHomeShowFileActionsTabClick(sender As Object, e As EventArgs) Handles ovlHomeShowFileActionsTab.Click
            ShowFileTab()
        End Sub

        Private Sub OnAddPointClick(sender As Object, e As EventArgs) Handles ovlOtherOptsAddPoint.Click
            ShowInsertPointTypeTab()
        End Sub

        Private Sub OnSwitchUserLevelClick(sender As Object, e As EventArgs) Handles ovlHomeSwitchUserLevel.Click
            ApplyUserLevelAccess()
        End Sub

        Private Sub OnGatewaysAddNewClick(sender As Object, e As EventArgs) Handles ovlGatewaysAddNew.Click
            ' Passing Nothing opens the gateway form for a new gateway. The edit handler passes
            ' the selected Gateway instead.
            ShowInsertGatewayTab(Nothing)
        End Sub

        Private Sub OnHomeBroadcastCommandsClick(sender As Object, e As EventArgs) Handles _
            ovlHomeBroadcastCommands.Click
            ' Nothing is passed as the command target, matching the tile's broadcast purpose.
            ShowAllCommandsTab(Nothing)
        End Sub

        Private Sub ApplyUserLevelAccess()
            ' Acts as a toggle on the current level: a simple user is sent to the admin login tab,
            ' and any other level is logged out.
            If MasterPanel1.UserLevel = MasterPanel.UserLevels.SimpleUser Then
                ShowAdminLoginTab()
            Else
                LogoutAdmin()
            End If
        End Sub

        Private Sub OnEditGatewayClick(sender As Object, e As EventArgs) Handles ovlGatewaysEditSelected.Click
            ' Each gateway row keeps its Gateway in Tag; only the first selected row is edited.
            Dim gw As Gateway = If(DGVgateways.SelectedRows.Count > 0, TryCast(DGVgateways.SelectedRows(0).Tag, Gateway), Nothing)
            ' Covers both no selected row and a selected row whose Tag is not a Gateway. Either
            ' way, only the failure message appears.
            If gw Is Nothing Then
                MessageBox.Show(msgGatewayNotSetFailure)
            Else
                ShowInsertGatewayTab(gw)
            End If
        End Sub

        Private Sub OnDeleteGatewayClick(sender As Object, e As EventArgs) Handles ovlGatewaysDeleteSelected.Click
            ' Same selection rule as editing: only the first selected row's Gateway is used.
            Dim gw As Gateway = If(DGVgateways.SelectedRows.Count > 0, TryCast(DGVgateways.SelectedRows(0).Tag, Gateway), Nothing)
            If gw Is Nothing Then
                MessageBox.Show(msgGatewayNotSetFailure)
                Exit Sub
            End If
            ' The warning says the gateway's devices go with it; only Yes deletes.
            If MessageBox.Show(msgDeletingGatewayWarning, EventTextMapper.titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning) = DialogResult.Yes Then
                ' The persistent status manager is suspended for exactly the duration of the
                ' removal and released straight after.
                PersistentStatusManager1.Suspend()
                Perform_remove_gateway(gw)
                PersistentStatusManager1.Release()
            End If
        End Sub

        Private Sub OnGatewaysRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DGVgateways.RowPostPaint
            Try
                ' Numbers each row header during painting. Any exception is caught so it does not
                ' escape the paint event. It is shown as a toast and written to the error log with
                ' its stack trace.
                PaintRowHeaderNumber(DGVgateways, e)
            Catch ex As Exception
                ShowToast(ex.Message)
                LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)
            End Try
        End Sub

        Private Sub OnAdminLoginClick(sender As Object, e As EventArgs) Handles btnAdminLoginLogin.Click
            ' After a failed attempt the next one is refused until waitSinceLastAttempt ms per
            ' failure so far have passed, so guessing slows down as failures add up.
            Dim nowMs As UInteger = CUInt(Environment.TickCount And Integer.MaxValue)
            ' The wait grows with each failure. After 3 failures, another try within 3 ×
            ' waitSinceLastAttempt ms of the last failure is refused with the same wrong-password
            ' label, without checking the password. If the masked tick count has wrapped below
            ' lastFailedAttemptAt, the second test fails and the attempt is allowed through.
            If failedAttemptsCount > 0 AndAlso nowMs >= lastFailedAttemptAt AndAlso nowMs - lastFailedAttemptAt < waitSinceLastAttempt * failedAttemptsCount Then
                lblAdminLoginWrongPass.Visible = True
                Exit Sub
            End If

            ' Without a salt the stored value is the password itself, as in frmChangeAdminPass.
            Dim passwordOk As Boolean
            If MasterPanel1.AdminSalt = String.Empty Then
                ' The typed text is compared directly with the stored value.
                passwordOk = (txtoskAdminLoginPassword.Text = MasterPanel1.AdminPasswordHashed)
            Else
                ' With a salt, the typed text is hashed with it and the result is compared with
                ' the stored hash.
                passwordOk = (Encrypt.DoPasswordHashing(txtoskAdminLoginPassword.Text, MasterPanel1.AdminSalt) = MasterPanel1.AdminPasswordHashed)
            End If
            If Not passwordOk Then
                ' The counter is capped at 1000, so the refusal window stops growing at 1000 times
                ' the base wait.
                If failedAttemptsCount < 1000UI Then failedAttemptsCount += 1UI
                lastFailedAttemptAt = nowMs
                lblAdminLoginWrongPass.Visible = True
                Exit Sub
            End If

            ' A success clears the failure count and the typed password before the level changes,
            ' so the next login starts unthrottled with an empty box.
            failedAttemptsCount = 0
            txtoskAdminLoginPassword.Text = String.Empty
            MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin
            lblUserLevel.Text = administrator
            ' Relabels the home switch tile for logout, matching the toggle in
            ' ApplyUserLevelAccess, which now sees a non-simple level.
            ovlHomeSwitchUserLevel.ValueName = adminLogout
            AddSystemEvent(GenDef.eventCategoryType.INFO, RC_GenTexts.text_NotAvailable, GenDef.eventSource.SOURCE_SYSTEM,
                           GenDef.eventDescription.ADMIN_LOGGED_IN)
            ' Selecting the home tab shows its admin tiles (UpdateHomeOverviewVisibility).
            ShowHomeTab()
        End Sub

        Private Sub OnAdminLoginPasswordChanged(sender As Object, e As EventArgs) Handles txtoskAdminLoginPassword.TextChanged
            ' Any edit of the password hides the wrong-password label. This includes the clearing
            ' on a successful login.
            lblAdminLoginWrongPass.Visible = False
        End Sub

        Private Sub OnAdminLoginGoBackClick(sender As Object, e As EventArgs) Handles btnAdminLoginGoBack.Click
            ShowHomeTab()
        End Sub

        Private Sub OnResetLuminairesStatusClick(sender As Object, e As EventArgs) Handles ovlOtherOptsResetEntitiesStatus.Click
            ' The registered tree is reset and unregistered entries are pruned first. Only then is
            ' the tile marked busy and fresh status requested from the tablet manager, so replies
            ' land on the new empty status objects.
            ResetRegisteredDeviceStatus()
            ShowBusyOverlay(ovlOtherOptsResetEntitiesStatus, True)
            ' Sends a buzzer/LED mode call to the tablet manager and then stops beepTimer, before
            ' the reset is logged as a system event.
            EvralorTabletManager1.Set_Buzzer_LED_Mode(0, 0)
            EvralorTabletManager1.RequestStatus()
            beepTimer.Enabled = False
            AddSystemEvent(GenDef.eventCategoryType.INFO, RC_GenTexts.text_NotAvailable, GenDef.eventSource.SOURCE_SYSTEM,
                           GenDef.eventDescription.LUMINAIRES_STATUS_RESET)
        End Sub

        Private Sub ResetRegisteredDeviceStatus()
            ' Walks gateways from the last index down, so RemoveAt never shifts an entry that has
            ' not yet been visited. With gateways 0..2, removing 2 leaves 0 and 1 at their
            ' indexes.
            For LoopIdx As Integer = MasterPanel1.Gateways.Count - 1 To 0 Step -1
                If MasterPanel1.Gateways(LoopIdx).Registered = True Then
                    ' A registered gateway keeps its place but gets a new empty status, and its
                    ' timeout tracking is cleared.
                    MasterPanel1.Gateways(LoopIdx).Status = New GatewayRTStatus()
                    MasterPanel1.Gateways(LoopIdx).TimeoutCounter = 0
                    MasterPanel1.Gateways(LoopIdx).Communication_TimedOut = False

                    ' Luminaires are also walked backwards. Registered ones get a new status with
                    ' counters and every debounce counter zeroed. Unregistered ones are removed
                    ' from the gateway.
                    For LoopIdy As Integer = MasterPanel1.Gateways(LoopIdx).WLessLuminairies.Count - 1 To 0 Step -1
                        If MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).Registered = True Then
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).Status = New LuminaireStatus()
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).TimeoutCounter = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).Communication_TimedOut = False
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).StatusCounter = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).EventsCounter = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).HasHighEventsToStatusPercentage = False
                            ' Zeroing the debounce counters means a fault must build up again from
                            ' scratch before it is flagged.
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).Lamp_Fault_Debounce = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).Battery_Capacity_Fault_Debounce = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).Battery_Fault_Debounce = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).Charger_Fault_Debounce = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).SPI_Comm_Error_Debounce = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).Wrong_Luminaire_Debounce = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).InEmergency_Debounce = 0
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies(LoopIdy).CutOff_Debounce = 0
                        Else
                            MasterPanel1.Gateways(LoopIdx).WLessLuminairies.RemoveAt(LoopIdy)
                        End If
                    Next

                    ' Extenders get the same reset or removal, with fewer fields because they
                    ' carry only the SPI debounce counter.
                    For LoopIdy As Integer = MasterPanel1.Gateways(LoopIdx).Extenders.Count - 1 To 0 Step -1
                        If MasterPanel1.Gateways(LoopIdx).Extenders(LoopIdy).Registered = True Then
                            MasterPanel1.Gateways(LoopIdx).Extenders(LoopIdy).Status = New ExtenderStatus()
                            MasterPanel1.Gateways(LoopIdx).Extenders(LoopIdy).TimeoutCounter = 0
                            MasterPanel1.Gateways(LoopIdx).Extenders(LoopIdy).Communication_TimedOut = False
                            MasterPanel1.Gateways(LoopIdx).Extenders(LoopIdy).StatusCounter = 0
                            MasterPanel1.Gateways(LoopIdx).Extenders(LoopIdy).EventsCounter = 0
                            MasterPanel1.Gateways(LoopIdx).Extenders(LoopIdy).HasHighEventsToStatusPercentage = False
                            MasterPanel1.Gateways(LoopIdx).Extenders(LoopIdy).SPI_Comm_Error_Debounce = 0
                        Else
                            MasterPanel1.Gateways(LoopIdx).Extenders.RemoveAt(LoopIdy)
                        End If
                    Next

                    ' Wireless IOs are reset or removed the same way. They have no debounce
                    ' counters to clear.
                    For LoopIdy As Integer = MasterPanel1.Gateways(LoopIdx).WirelessIOs.Count - 1 To 0 Step -1
                        If MasterPanel1.Gateways(LoopIdx).WirelessIOs(LoopIdy).Registered = True Then
                            MasterPanel1.Gateways(LoopIdx).WirelessIOs(LoopIdy).Status = New WirelessIOStatus()
                            MasterPanel1.Gateways(LoopIdx).WirelessIOs(LoopIdy).TimeoutCounter = 0
                            MasterPanel1.Gateways(LoopIdx).WirelessIOs(LoopIdy).Communication_TimedOut = False
                            MasterPanel1.Gateways(LoopIdx).WirelessIOs(LoopIdy).StatusCounter = 0
                            MasterPanel1.Gateways(LoopIdx).WirelessIOs(LoopIdy).EventsCounter = 0
                            MasterPanel1.Gateways(LoopIdx).WirelessIOs(LoopIdy).HasHighEventsToStatusPercentage = False
                        Else
                            MasterPanel1.Gateways(LoopIdx).WirelessIOs.RemoveAt(LoopIdy)
                        End If
                    Next

                Else
                    ' An unregistered gateway is removed as a whole, taking its luminaires,
                    ' extenders and wireless IOs with it, without visiting them.
                    MasterPanel1.Gateways.RemoveAt(LoopIdx)
                End If
            Next
        End Sub


        ''' <summary>
        '''     Shows all the luminaires that have been flagged as "fault" for any of the reasons
        ''' </summary>
        Private Sub OnLumsAllFaultClick(sender As Object, e As EventArgs) Handles ovlHomeLumsAllFault.Click
            ' Shows the luminaires list filtered to any fault type, highlighting the all-faults
            ' label.
            ShowLuminairesListTab()
            ResetFilterLabelColors(ovlLuminairesLumsAllFault)
            FilterLuminairesBySearch(LuminaireFilter.WithAnyFault, RC_GenTexts.text_NotAvailable)
        End Sub

        ''' <summary>
        '''     Shows the info view
        ''' </summary>
        Private Sub OnHomeInfoClick(sender As Object, e As EventArgs) Handles ovlHomeInfo.Click
            ShowInfoTab()
        End Sub


        ''' <summary>
        ''' Cancels the point insertion and goes back
        ''' </summary>
        Private Sub OnInsertPointGoBackClick(sender As Object, e As EventArgs) Handles btnInsertPointGoBack.Click
            ' Going back simply clicks the cancel button, so both paths run the same cancel
            ' handling.
            btnInsertPointCancel.PerformClick()
        End Sub

        ''' <summary>
        ''' This sub is called when the user selects one of the points that he wants to add
        ''' </summary>
        Private Sub DispatchInsertPointSetup()
            ' tabInsertPoint.Tag must hold a DeviceKind before this runs. RssiTester only clears
            ' the controls, and a kind with no Case leaves the form unchanged.
            Select Case CType(tabInsertPoint.Tag, DeviceKind)
                Case DeviceKind.Luminaire
                    SetupLuminaireInsertPoint()
                Case DeviceKind.Extender
                    SetupExtenderInsertPoint()
                Case DeviceKind.WirelessIO
                    SetupWirelessIOInsertPoint()
                Case DeviceKind.OtherDevice
                    SetupOtherDeviceInsertPoint()
                Case DeviceKind.RssiTester
                    ResetInsertPointControls()
            End Select
        End Sub


        ''' <summary>
        ''' This sub readies the UI to add a new luminaire
        ''' </summary>
        Private Sub SetupLuminaireInsertPoint()
            ' At the luminaire limit, the error is shown and the list tab is selected, and the
            ' form setup below still runs.
            If MasterPanel1.MaximumLuminairesReached Then
                'Max limit reached, throw error
                MessageBox.Show(msglistfull, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ShowLuminairesListTab()
            End If
            ' Selections are cleared before the item lists are rebuilt, so no stale index from the
            ' previous device kind stays selected.
            cboxInsertPointSelectModel.SelectedIndex = -1
            cboxInsertPointSelectZone.SelectedIndex = -1
            txtoskInsertPointAddress.Text = RC_GenTexts.text_NotAvailable
            txtoskInsertPointAddress.Enabled = True
            chkInsertPointInstalled.Checked = True
            txtoskInsertPointName.Text = defaultLumName
            lblInsertPointSelectModel.Text = selectLuminaire
            ' Zone, notes, duration and maintained controls are shown and enabled only for
            ' luminaires. The extender, wireless-IO and other-device setups hide them.
            lblInsertPointSelectZone.Enabled = True
            cboxInsertPointSelectZone.Enabled = True
            lblInsertPointSelectZone.Visible = True
            cboxInsertPointSelectZone.Visible = True
            lblInsertPointNotes.Visible = True
            txtoskInsertPointNotes.Text = RC_GenTexts.text_NotAvailable
            txtoskInsertPointNotes.Visible = True
            gboxInsertPointDuration.Visible = True
            lblInsertPointDuration.Text = RC_GenTexts.text_NotAvailable
            gboxInsertPointMaintained.Visible = True
            lblInsertPointMaintained.Text = RC_GenTexts.text_NotAvailable
            lblInsertPointModelDescription.Text = RC_GenTexts.text_NotAvailable
            picboxInsertPointLuminPic.Image = selectLuminaireImg
            cboxInsertPointSelectModel.Items.Clear()
            ' The model list holds luminaire model codes in LumModels order. The combo keeps only
            ' the codes, so a selected index maps back to that list.
            For Each model In LumModels
                cboxInsertPointSelectModel.Items.Add(model.Code)
            Next

            cboxInsertPointSelectZone.Items.Clear()
            ' Zones are offered as the text "1" through "32", 32 entries, and none is preselected.
            For LoopIdx As Integer = 1 To 32
                cboxInsertPointSelectZone.Items.Add(LoopIdx.ToString)
            Next

            cboxInsertPointSelectGateway.Items.Clear()
            ' Only registered gateways are offered as parents, listed by name in
            ' MasterPanel1.Gateways order.
            For Each thisgateway In MasterPanel1.Gateways
                If thisgateway.Registered Then
                    cboxInsertPointSelectGateway.Items.Add(thisgateway.Name)
                End If
            Next
            ' All four setup methods end the same way: the Add-next button is made visible, and
            ' both add buttons get their shared captions.
            btnInsertPointAddNext.Visible = True
            btnInsertPointAddNext.Text = btnInsertPointText
            btnInsertPointAddFinish.Text = btnInsertPointEndText
        End Sub

        ''' <summary>
        ''' This sub readies the UI to add a new repeater/extender
        ''' </summary>
        Private Sub SetupExtenderInsertPoint()
            ' Extender setup differs from the luminaire setup in its image, default name and model
            ' list. It also hides the zone, notes, duration and maintained controls.
            picboxInsertPointLuminPic.Image = selectExtenderImg
            lblInsertPointModelDescription.Text = RC_GenTexts.text_NotAvailable
            cboxInsertPointSelectModel.SelectedIndex = -1
            cboxInsertPointSelectZone.SelectedIndex = -1
            txtoskInsertPointAddress.Text = RC_GenTexts.text_NotAvailable
            txtoskInsertPointAddress.Enabled = True

            txtoskInsertPointName.Text = defaultExtenderName
            lblInsertPointSelectModel.Text = selectExtender
            lblInsertPointSelectZone.Enabled = False
            cboxInsertPointSelectZone.Enabled = False
            lblInsertPointSelectZone.Visible = False
            cboxInsertPointSelectZone.Visible = False
            lblInsertPointNotes.Visible = False
            txtoskInsertPointNotes.Text = RC_GenTexts.text_NotAvailable
            txtoskInsertPointNotes.Visible = False
            gboxInsertPointDuration.Visible = False
            gboxInsertPointMaintained.Visible = False
            cboxInsertPointSelectModel.Items.Clear()
            ' Only extender model codes are offered, in ExtenderModels order.
            For Each thisExtenderModel In ExtenderModels
                cboxInsertPointSelectModel.Items.Add(thisExtenderModel.Code)
            Next

            cboxInsertPointSelectGateway.Items.Clear()

            For Each thisgateway In MasterPanel1.Gateways
                If thisgateway.Registered Then
                    cboxInsertPointSelectGateway.Items.Add(thisgateway.Name)
                End If
            Next
            btnInsertPointAddNext.Visible = True
            btnInsertPointAddNext.Text = btnInsertPointText
            btnInsertPointAddFinish.Text = btnInsertPointEndText
        End Sub

        ''' <summary>
        ''' This sub readies the UI to add a new wirelessio
        ''' </summary>
        Private Sub SetupWirelessIOInsertPoint()
            ' Wireless IOs use the generic no-image icon and offer only WirelessIOModels codes.
            picboxInsertPointLuminPic.Image = LocalizedImages.icon_no_image_small
            lblInsertPointModelDescription.Text = RC_GenTexts.text_NotAvailable
            cboxInsertPointSelectModel.SelectedIndex = -1
            cboxInsertPointSelectZone.SelectedIndex = -1
            txtoskInsertPointAddress.Text = RC_GenTexts.text_NotAvailable
            txtoskInsertPointAddress.Enabled = True

            txtoskInsertPointName.Text = defaultWirelessIOName
            lblInsertPointSelectModel.Text = selectWirelessIO
            lblInsertPointSelectZone.Enabled = False
            cboxInsertPointSelectZone.Enabled = False
            lblInsertPointSelectZone.Visible = False
            cboxInsertPointSelectZone.Visible = False
            lblInsertPointNotes.Visible = False
            txtoskInsertPointNotes.Text = RC_GenTexts.text_NotAvailable
            txtoskInsertPointNotes.Visible = False
            gboxInsertPointDuration.Visible = False
            gboxInsertPointMaintained.Visible = False
            cboxInsertPointSelectModel.Items.Clear()
            For Each thisWirelessIOModel In WirelessIOModels
                cboxInsertPointSelectModel.Items.Add(thisWirelessIOModel.Code)
            Next

            cboxInsertPointSelectGateway.Items.Clear()

            For Each thisgateway In MasterPanel1.Gateways
                If thisgateway.Registered Then
                    cboxInsertPointSelectGateway.Items.Add(thisgateway.Name)
                End If
            Next
            btnInsertPointAddNext.Visible = True
            btnInsertPointAddNext.Text = btnInsertPointText
            btnInsertPointAddFinish.Text = btnInsertPointEndText
        End Sub

        ''' <summary>
        ''' This sub readies the UI to add a new unregistered device
        ''' </summary>
        Private Sub SetupOtherDeviceInsertPoint()
            ' Other-device setup reuses the wireless-IO layout, but offers every wireless-IO code
            ' followed by every extender code in one list.
            picboxInsertPointLuminPic.Image = LocalizedImages.icon_no_image_small
            lblInsertPointModelDescription.Text = RC_GenTexts.text_NotAvailable
            cboxInsertPointSelectModel.SelectedIndex = -1
            cboxInsertPointSelectZone.SelectedIndex = -1
            txtoskInsertPointAddress.Text = RC_GenTexts.text_NotAvailable
            txtoskInsertPointAddress.Enabled = True

            txtoskInsertPointName.Text = defaultUnregDevName
            lblInsertPointSelectModel.Text = selectPointType
            lblInsertPointSelectZone.Enabled = False
            cboxInsertPointSelectZone.Enabled = False
            lblInsertPointSelectZone.Visible = False
            cboxInsertPointSelectZone.Visible = False
            lblInsertPointNotes.Visible = False
            txtoskInsertPointNotes.Text = RC_GenTexts.text_NotAvailable
            txtoskInsertPointNotes.Visible = False
            gboxInsertPointDuration.Visible = False
            gboxInsertPointMaintained.Visible = False
            cboxInsertPointSelectModel.Items.Clear()
            ' Wireless-IO codes come first, so their indexes are lower than all extender codes. An
            ' index past the wireless-IO count refers to an extender model.
            For Each thisWirelessIOModel In WirelessIOModels
                cboxInsertPointSelectModel.Items.Add(thisWirelessIOModel.Code)
            Next

            For Each thisextendermodel In ExtenderModels
                cboxInsertPointSelectModel.Items.Add(thisextendermodel.Code)
            Next

            cboxInsertPointSelectGateway.Items.Clear()

            ' As in the other setups, only registered gateways are offered as parents.
            For Each thisgateway In MasterPanel1.Gateways
                If thisgateway.Registered Then
                    cboxInsertPointSelectGateway.Items.Add(thisgateway.Name)
                End If
            Next
            btnInsertPointAddNext.Visible = True
            btnInsertPointAddNext.Text = btnInsertPointText
            btnInsertPointAddFinish.Text = btnInsertPointEndText
        End Sub
    End Class
End Namespace
