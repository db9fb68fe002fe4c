' Drives the luminaire parts of the main form: the points grid, the luminaire details tab and the
' floor-plan admin layout. A click on a points row whose Tag holds a WLessLuminaire opens the
' details tab. ShowLuminaireDetails then writes status values by row index into the 31-row layout
' built by ResetLuminaireDetailsGrid. Deletion removes the luminaire, matched by Address, from the
' gateway lists, the points grid and the floor plans. The refresh entry points may be called off
' the UI thread and re-enter through Invoke. Option Compare Text makes the file's string
' comparisons ignore letter case.
Option Compare Text

Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form


#Region "DGVpoints"


    ''' <summary>
    ''' Row index -1 is the column header, so header clicks are ignored. Rows whose Tag is not a
    ''' WLessLuminaire are ignored too.
    ''' </summary>
    Private Sub OnPointsCellActivated(sender As Object, e As DataGridViewCellEventArgs) Handles DGVpoints.CellClick

        If e.RowIndex >= 0 Then

            Dim selLumin = TryCast(DGVpoints.Rows(e.RowIndex).Tag, WLessLuminaire)
            If selLumin IsNot Nothing Then
                ShowLumDetailsTab(selLumin)
            End If


        End If
    End Sub

    ''' <summary>
    ''' Shows the hand cursor only over data cells. Header cells (index -1) and the empty area below
    ''' the rows report a negative index and get the default cursor.
    ''' </summary>
    Private Sub OnPointsMouseMove(sender As Object, e As MouseEventArgs) Handles DGVpoints.MouseMove
        Dim hti As DataGridView.HitTestInfo = DGVpoints.HitTest(e.X, e.Y)
        If hti.RowIndex >= 0 AndAlso hti.ColumnIndex >= 0 Then
            DGVpoints.Cursor = Cursors.Hand
        Else
            DGVpoints.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles CellContentClick, which fires only when the click lands on a
    ''' cell's content. It runs the same row-to-details logic as OnPointsCellActivated.
    ''' </summary>
    Private Sub OnPointsCellDoubleClicked(sender As Object, e As DataGridViewCellEventArgs) Handles DGVpoints.CellContentClick

        If e.RowIndex >= 0 Then

            Dim selLumin = TryCast(DGVpoints.Rows(e.RowIndex).Tag, WLessLuminaire)
            If selLumin IsNot Nothing Then
                ShowLumDetailsTab(selLumin)
            End If
        End If
    End Sub

#End Region

#Region "Other Methods"

    ''' <summary>
    ''' Matches by Address rather than by object reference, so a different instance with the same
    ''' address still finds the stored luminaire. Only the first gateway holding that address is
    ''' changed. Nothing is passed returns at once. The gateway list change sits between Suspend and
    ''' Release of PersistentStatusManager1.
    ''' </summary>
    Sub RemoveSelectedLuminaire(selectedLumin As WLessLuminaire)
        If selectedLumin Is Nothing Then Exit Sub

        PersistentStatusManager1.Suspend()
        For Each gtwy In MasterPanel1.Gateways
            ' FindIndex returns -1 when no luminaire in this gateway has the address.
            Dim selIndex = gtwy.WLessLuminairies.FindIndex(Function(xlumin) xlumin.Address = selectedLumin.Address)
            If selIndex > -1 Then
                ' The luminaire's timeout timer is stopped before the list drops it, so it does
                ' not keep ticking for a luminaire that is no longer listed.
                gtwy.WLessLuminairies(selIndex).tmrIncrementTimeoutCounter.Stop()
                gtwy.WLessLuminairies.RemoveAt(selIndex)
                Exit For
            End If
        Next
        PersistentStatusManager1.Release()

        ' Remove requested luminaire from DGVpoints list 
        For i = 0 To DGVpoints.Rows.Count - 1
            ' The row is found by comparing column 0's text with the address formatted with
            ' Address_format, so that column must hold the address in that format. Leaving the
            ' loop right after RemoveAt also matters: the loop's upper bound was fixed at the
            ' start and would run past the shortened collection.
            If DGVpoints.Rows(i).Cells(0).Value = selectedLumin.Address.ToString(Address_format) Then
                DGVpoints.Rows.RemoveAt(i)
                Exit For
            End If
        Next

        ' Remove luminaire from all floor plans, if exists
        For Each tpage As TabPage In tbcFloorPlans.TabPages
            ' Only the first SchemeScreen on each tab page is searched.
            Dim schemeScreen As SchemeScreen = tpage.Controls.OfType(Of SchemeScreen).FirstOrDefault
            If schemeScreen IsNot Nothing Then
                For Each lumSign As LuminaireSign In schemeScreen.Controls.OfType(Of LuminaireSign)
                    ' If a sign has no Luminaire, ?. yields Nothing, the comparison is not True,
                    ' and that sign is skipped. At most one sign per floor plan is removed.
                    ' Exiting right after RemoveLuminaireSign also stops the enumeration of a
                    ' control collection that the call may change.
                    If lumSign.Luminaire?.Address = selectedLumin.Address Then
                        RemoveLuminaireSign(lumSign)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it only runs if it is subscribed elsewhere with AddHandler.
    ''' </summary>
    Private Sub OnPointsRefreshRequested(sender As Object, e As EventArgs)
        RefreshPointsGrid()
    End Sub

    ''' <summary>
    ''' Each row's luminaire is looked up again by address across all gateways, so the cells show
    ''' the object currently stored there rather than the one in the Tag. A row whose address is no
    ''' longer in any gateway keeps its old values. When Status is Nothing, the status columns also
    ''' keep their previous contents, while the identity columns and both counters are still
    ''' rewritten.
    ''' </summary>
    Private Sub RefreshPointsGrid()
        For Each row As DataGridViewRow In DGVpoints.Rows
            Dim rowLumin = TryCast(row.Tag, WLessLuminaire)
            If rowLumin IsNot Nothing Then
                For Each gtwy In MasterPanel1.Gateways
                    Dim lumin = gtwy.WLessLuminairies.Find(Function(xlumin) xlumin.Address = rowLumin.Address)
                    If lumin IsNot Nothing Then
                        row.Cells(Col_Address.Index).Value = lumin.Address.ToString(Address_format)
                        row.Cells(Col_Name.Index).Value = lumin.Name
                        row.Cells(Col_Zone.Index).Value = lumin.Zone
                        row.Cells(Col_Gateway.Index).Value = lumin.ParentGatewayName()
                        row.Cells(Col_Type.Index).Value = GetPointTypeTextByLanguage(GenDef.PointType.Luminaire, SettingsModule.Settings.Language)
                        ' A missing Model passes Nothing to ToStandardLabel.
                        row.Cells(Col_Luminaire.Index).Value = ToLocalizedLabel(ToStandardLabel(lumin.Model?.Code))
                        ' With Model = Nothing, Duration is Nothing and & treats it as empty, so
                        ' the cell shows only the suffix. With a Duration of 180 it shows "180"
                        ' followed by the suffix.
                        row.Cells(Col_Duration.Index).Value = lumin.Model?.Duration & Support.AppStrings.MinutesSuffix()
                        ' The condition is a nullable Boolean because of ?.; when Model is
                        ' Nothing, If treats it as False and the cell shows NoLabel.
                        row.Cells(Col_Maintained.Index).Value = If(lumin.Model?.IsMaintained, yes, NoLabel)
                        row.Cells(Col_Notes.Index).Value = lumin.Notes
                        If lumin.Status IsNot Nothing Then
                            ' FullyCharged is trusted only once at least one status has been
                            ' counted. While StatusCounter is 0 the icon is drawn as False
                            ' whatever the flag says.
                            row.Cells(Col_FullyCharged.Index).Value = BoolToCheckIcon(If(lumin.StatusCounter > 0, lumin.Status.FullyCharged, False))
                            row.Cells(Col_BatteryTest.Index).Value = BoolToCheckIcon(lumin.Status.Battery_Test_Running)
                            row.Cells(Col_LampTest.Index).Value = BoolToCheckIcon(lumin.Status.Lamp_Test_Running)
                            row.Cells(Col_BatteryFault.Index).Value = BoolToFaultIcon(lumin.Status.Battery_Capacity_Fault)
                            row.Cells(Col_NotConnectedBattery.Index).Value = BoolToFaultIcon(lumin.Status.BATTERY_FAULT)
                            row.Cells(Col_LampFault.Index).Value = BoolToFaultIcon(lumin.Status.Lamp_Fault)
                            row.Cells(Col_ChargerFault.Index).Value = BoolToFaultIcon(lumin.Status.Charger_Fault)
                            row.Cells(Col_MainsFault.Index).Value = BoolToFaultIcon(lumin.Status.Mains_Fault)
                            row.Cells(Col_InForcedEmergency.Index).Value = If(lumin.Status?.In_Forced_Emergency, yes, NoLabel)
                            row.Cells(Col_Hopcounter.Index).Value = lumin.Status.HopCounter
                            row.Cells(Col_Rssi.Index).Value = lumin.Status.RSSI_with_Unit
                            row.Cells(Col_LumVersion.Index).Value = lumin.Status.Version
                            row.Cells(Col_ModVersion.Index).Value = lumin.Status.Module_Version
                            row.Cells(Col_RC1181version.Index).Value = lumin.Status.RC1181_FW_Version
                            row.Cells(Col_DimmingLevel.Index).Value = lumin.Status.Dimming_Level
                            row.Cells(Col_LastAutonomy.Index).Value = lumin.Status.Autonomy
                            row.Cells(Col_LampTestMade.Index).Value = lumin.Status.LampTestMade
                        End If
                        row.Cells(Col_EventsCounter.Index).Value = lumin.EventsCounter
                        row.Cells(Col_StatusCounter.Index).Value = lumin.StatusCounter
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

#End Region

#Region "TAB LUMINAIRE DETAILS"

    Private Sub OnLumDetailsGoBackClick(sender As Object, e As EventArgs) Handles btnLumDetailsGoBack.Click
        ShowLuminairesListTab()
    End Sub

    ''' <summary>
    ''' Builds the fixed 31-row label/value layout. Column 0 holds the label and column 1 starts as
    ''' NA. ShowLuminaireDetails writes into these rows purely by index (0 = last timestamp, 30 =
    ''' last packet type), so adding or reordering a row means changing both methods together.
    ''' </summary>
    Private Sub ResetLuminaireDetailsGrid()
        DGVLumDetails.Rows.Clear()

        ' Rows.Add(31) appends 31 blank rows, indices 0 to 30, after the Clear above.
        DGVLumDetails.Rows.Add(31)
        With DGVLumDetails

            .Rows(0).Cells(0).Value = lastStatusTimestamp
            .Rows(0).Cells(1).Value = NA
            .Rows(1).Cells(0).Value = rssiLevel
            .Rows(1).Cells(1).Value = NA
            .Rows(2).Cells(0).Value = networkLevel
            .Rows(2).Cells(1).Value = NA
            .Rows(3).Cells(0).Value = hopCounter
            .Rows(3).Cells(1).Value = NA
            .Rows(4).Cells(0).Value = fullyCharged
            .Rows(4).Cells(1).Value = NA
            .Rows(5).Cells(0).Value = batteryTestRunning
            .Rows(5).Cells(1).Value = NA
            .Rows(6).Cells(0).Value = lampTestRunning
            .Rows(6).Cells(1).Value = NA
            .Rows(7).Cells(0).Value = batteryCapacityFault
            .Rows(7).Cells(1).Value = NA
            .Rows(8).Cells(0).Value = lampFault
            .Rows(8).Cells(1).Value = NA
            .Rows(9).Cells(0).Value = chargeFault
            .Rows(9).Cells(1).Value = NA
            .Rows(10).Cells(0).Value = mainsFault
            .Rows(10).Cells(1).Value = NA
            .Rows(11).Cells(0).Value = notConnectedBattery
            .Rows(11).Cells(1).Value = NA
            .Rows(12).Cells(0).Value = batteryCutOff
            .Rows(12).Cells(1).Value = NA
            .Rows(13).Cells(0).Value = forcedEmergencyRunning
            .Rows(13).Cells(1).Value = NA
            .Rows(14).Cells(0).Value = spiCommError
            .Rows(14).Cells(1).Value = NA
            .Rows(15).Cells(0).Value = batteryVoltage
            .Rows(15).Cells(1).Value = NA
            .Rows(16).Cells(0).Value = lampCurrent
            .Rows(16).Cells(1).Value = NA
            .Rows(17).Cells(0).Value = dimmingLevel
            .Rows(17).Cells(1).Value = NA
            .Rows(18).Cells(0).Value = chargeCurrent
            .Rows(18).Cells(1).Value = NA
            .Rows(19).Cells(0).Value = lastAutonomy
            .Rows(19).Cells(1).Value = NA
            .Rows(20).Cells(0).Value = version
            .Rows(20).Cells(1).Value = NA
            .Rows(21).Cells(0).Value = modelOfLuminaire
            .Rows(21).Cells(1).Value = NA
            .Rows(22).Cells(0).Value = moduleVersion
            .Rows(22).Cells(1).Value = NA
            .Rows(23).Cells(0).Value = rc1181version
            .Rows(23).Cells(1).Value = NA
            .Rows(24).Cells(0).Value = moduleType
            .Rows(24).Cells(1).Value = NA
            .Rows(25).Cells(0).Value = messageCounter
            .Rows(25).Cells(1).Value = NA
            .Rows(26).Cells(0).Value = latencyCounter
            .Rows(26).Cells(1).Value = NA
            .Rows(27).Cells(0).Value = eventsCounter
            .Rows(27).Cells(1).Value = NA
            .Rows(28).Cells(0).Value = statusCounter
            .Rows(28).Cells(1).Value = NA
            .Rows(29).Cells(0).Value = timeToSend
            .Rows(29).Cells(1).Value = NA
            .Rows(30).Cells(0).Value = lastPacketType
            .Rows(30).Cells(1).Value = NA

        End With
    End Sub

    ''' <summary>
    ''' Stores the luminaire in DGVLumDetails.Tag. The details buttons and both refresh methods read
    ''' it back from there. The header labels and online sign are always updated. The grid is only
    ''' filled when a status exists and has a plausible timestamp; otherwise the grid keeps whatever
    ''' values it already holds.
    ''' </summary>
    Private Sub ShowLuminaireDetails(lumin As WLessLuminaire)
        DGVLumDetails.Tag = lumin
        lblLumDetailsUID.Text = lumin.Address.ToString(Address_format)
        lblLumName.Text = lumin.Name
        lblLumModelDesc.Text = lumin.Model.Description
        lblLumDetailsNotes.Text = lumin.Notes

        '----------------------------------------------
        ' Show luminaire on floor plan?
        '----------------------------------------------
        If HasLuminaireSign(lumin.Address) Then
            ' The show-on-floor-plan button is offered only when a sign with this address exists
            ' on some plan.
            btnLumDetailsShowInFloorPlan.Visible = True
        Else
            btnLumDetailsShowInFloorPlan.Visible = False
        End If


        ' This online/offline rendering is repeated in UpdateLuminOnlineIfNeeded, and the two must
        ' stay alike.
        If lumin.Communication_TimedOut = True Then
            lblLumDetailsOnlineSign.Text = offline
            lblLumDetailsOnlineSign.BackColor = Color.Red
        Else
            lblLumDetailsOnlineSign.Text = online
            lblLumDetailsOnlineSign.BackColor = Color.LimeGreen
        End If

        '----------------------------------------------------------------
        ' PLACE HERE ALL STATUS DATA FROM THE I/O DEVICE TO THE DATAGRID
        '----------------------------------------------------------------
        If lumin.Status Is Nothing Then Exit Sub
        ' A timestamp in year 2000 or earlier is treated as "no status received yet". A default
        ' DateTime, whose year is 1, therefore stops here and leaves the grid values as they were.
        If lumin.Status.Last_status_received_timestamp.Year <= 2000 Then Exit Sub

        ' Row indices below must match the label rows created in ResetLuminaireDetailsGrid.
        DGVLumDetails.Rows(0).Cells(1).Value = lumin.Status.Last_status_received_timestamp
        DGVLumDetails.Rows(1).Cells(1).Value = lumin.Status.RSSI_with_Unit
        DGVLumDetails.Rows(2).Cells(1).Value = lumin.Status.NetworkLevel
        DGVLumDetails.Rows(3).Cells(1).Value = lumin.Status.HopCounter
        DGVLumDetails.Rows(4).Cells(1).Value = BoolToYesNo(lumin.Status.FullyCharged)
        DGVLumDetails.Rows(5).Cells(1).Value = BoolToYesNo(lumin.Status.Battery_Test_Running)
        DGVLumDetails.Rows(6).Cells(1).Value = BoolToYesNo(lumin.Status.Lamp_Test_Running)
        DGVLumDetails.Rows(7).Cells(1).Value = BoolToYesNo(lumin.Status.Battery_Capacity_Fault)
        DGVLumDetails.Rows(8).Cells(1).Value = BoolToYesNo(lumin.Status.Lamp_Fault)
        DGVLumDetails.Rows(9).Cells(1).Value = BoolToYesNo(lumin.Status.Charger_Fault)
        DGVLumDetails.Rows(10).Cells(1).Value = BoolToYesNo(lumin.Status.Mains_Fault)
        DGVLumDetails.Rows(11).Cells(1).Value = BoolToYesNo(lumin.Status.BATTERY_FAULT)
        DGVLumDetails.Rows(12).Cells(1).Value = BoolToYesNo(lumin.Status.BATTERY_CUT_OFF_STATUS)
        DGVLumDetails.Rows(13).Cells(1).Value = BoolToYesNo(lumin.Status.In_Forced_Emergency)
        DGVLumDetails.Rows(14).Cells(1).Value = BoolToYesNo(lumin.Status.SPI_Comm_Error)
        DGVLumDetails.Rows(15).Cells(1).Value = lumin.Status.Battery_Voltage
        DGVLumDetails.Rows(16).Cells(1).Value = lumin.Status.Lamp_Current
        DGVLumDetails.Rows(17).Cells(1).Value = lumin.Status.Dimming_Level
        DGVLumDetails.Rows(18).Cells(1).Value = lumin.Status.Charge_Current
        DGVLumDetails.Rows(19).Cells(1).Value = lumin.Status.Autonomy
        DGVLumDetails.Rows(20).Cells(1).Value = lumin.Status.Version
        DGVLumDetails.Rows(21).Cells(1).Value = ToLocalizedLabel(lumin.Status.Luminary_Model)
        DGVLumDetails.Rows(22).Cells(1).Value = lumin.Status.Module_Version
        DGVLumDetails.Rows(23).Cells(1).Value = lumin.Status.RC1181_FW_Version
        ' Module_Type is cast to the PointType enum so its localized name can be shown.
        DGVLumDetails.Rows(24).Cells(1).Value = GetPointTypeTextByLanguage(DirectCast(lumin.Status.Module_Type, GenDef.PointType), SettingsModule.Settings.Language)
        DGVLumDetails.Rows(25).Cells(1).Value = lumin.Status.MessageCounter
        DGVLumDetails.Rows(26).Cells(1).Value = lumin.Status.LatencyCounter
        DGVLumDetails.Rows(27).Cells(1).Value = lumin.EventsCounter
        DGVLumDetails.Rows(28).Cells(1).Value = lumin.StatusCounter
        DGVLumDetails.Rows(29).Cells(1).Value = lumin.Status.TimeToSend
        DGVLumDetails.Rows(30).Cells(1).Value = lumin.LastPacketType.ToString()


        ' One red bold style is shared by every flagged cell. Each unflagged cell is reset to
        ' DefaultCellStyle, so red left from a previously shown luminaire does not stay on a
        ' cleared flag.
        Dim cellstyle As New DataGridViewCellStyle
        cellstyle.ForeColor = Color.Red
        cellstyle.Font = New Font(DGVLumDetails.DefaultCellStyle.Font, FontStyle.Bold)
        If lumin.Status.Battery_Capacity_Fault Then
            DGVLumDetails.Rows(7).Cells(1).Style = cellstyle
        Else
            DGVLumDetails.Rows(7).Cells(1).Style = DGVLumDetails.DefaultCellStyle
        End If
        If lumin.Status.Lamp_Fault Then
            DGVLumDetails.Rows(8).Cells(1).Style = cellstyle
        Else
            DGVLumDetails.Rows(8).Cells(1).Style = DGVLumDetails.DefaultCellStyle
        End If
        If lumin.Status.Charger_Fault Then
            DGVLumDetails.Rows(9).Cells(1).Style = cellstyle
        Else
            DGVLumDetails.Rows(9).Cells(1).Style = DGVLumDetails.DefaultCellStyle
        End If
        If lumin.Status.Mains_Fault Then
            DGVLumDetails.Rows(10).Cells(1).Style = cellstyle
        Else
            DGVLumDetails.Rows(10).Cells(1).Style = DGVLumDetails.DefaultCellStyle
        End If
        If lumin.Status.BATTERY_FAULT Then
            DGVLumDetails.Rows(11).Cells(1).Style = cellstyle
        Else
            DGVLumDetails.Rows(11).Cells(1).Style = DGVLumDetails.DefaultCellStyle
        End If
        If lumin.Status.BATTERY_CUT_OFF_STATUS Then
            DGVLumDetails.Rows(12).Cells(1).Style = cellstyle
        Else
            DGVLumDetails.Rows(12).Cells(1).Style = DGVLumDetails.DefaultCellStyle
        End If
        If lumin.Status.SPI_Comm_Error Then
            DGVLumDetails.Rows(14).Cells(1).Style = cellstyle
        Else
            DGVLumDetails.Rows(14).Cells(1).Style = DGVLumDetails.DefaultCellStyle
        End If
        If lumin.Status.In_Forced_Emergency Then
            DGVLumDetails.Rows(13).Cells(1).Style = cellstyle
        Else
            DGVLumDetails.Rows(13).Cells(1).Style = DGVLumDetails.DefaultCellStyle
        End If
        ' The emergency indicator follows Mains_Fault alone.
        If lumin.Status.Mains_Fault Then
            ' emergency sign on details page
            lblLumDetailsEmergencySign.BackColor = Color.Orange
            lblLumDetailsEmergencySign.ForeColor = Color.Black
        Else
            ' make idle
            lblLumDetailsEmergencySign.BackColor = Color.Gainsboro
            lblLumDetailsEmergencySign.ForeColor = Color.DimGray
        End If


        ' The fault indicator lights only for battery capacity, lamp or battery faults. Charger,
        ' mains, cut-off and SPI errors are shown red in the grid but leave this indicator idle.
        If lumin.Status.Battery_Capacity_Fault Or lumin.Status.Lamp_Fault Or lumin.Status.BATTERY_FAULT Then
            ' Fault led on in details page 
            lblLumDetailsFaultSign.BackColor = Color.Red
            lblLumDetailsFaultSign.ForeColor = Color.Black
        Else
            ' make idle
            lblLumDetailsFaultSign.BackColor = Color.Gainsboro
            lblLumDetailsFaultSign.ForeColor = Color.DimGray
        End If

    End Sub

    ''' <summary>
    ''' Hover tint for the whole row. OnLumDetailsCellLeave paints it back to WhiteSmoke when the
    ''' pointer leaves the cell.
    ''' </summary>
    Private Sub OnLumDetailsMouseMove(sender As Object, e As MouseEventArgs) Handles DGVLumDetails.MouseMove
        Dim hti As DataGridView.HitTestInfo = DGVLumDetails.HitTest(e.X, e.Y)
        If hti.RowIndex >= 0 AndAlso hti.ColumnIndex >= 0 Then
            DGVLumDetails.Rows(hti.RowIndex).DefaultCellStyle.BackColor = Color.Gainsboro
        End If
    End Sub

    Private Sub OnLumDetailsCellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGVLumDetails.CellMouseLeave
        If e.RowIndex >= 0 Then DGVLumDetails.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' Clearing the current cell's selection whenever selection changes keeps the details grid from
    ''' showing a selection highlight.
    ''' </summary>
    Private Sub ClearLumDetailsSelection(sender As Object, e As EventArgs) Handles DGVLumDetails.SelectionChanged
        ' Deselect the current cell of the details grid
        If DGVLumDetails.CurrentCell IsNot Nothing Then
            DGVLumDetails.CurrentCell.Selected = False
        End If
    End Sub

    ''' <summary>
    ''' The Tag is empty until ShowLuminaireDetails has run, and that case shows
    ''' msgLuminaireNotSetFailure.
    ''' </summary>
    Private Sub OnLumDetailsMoreCommandsClick(sender As Object, e As EventArgs) Handles btnLumDetailsMoreCommands.Click
        Dim lumin As WLessLuminaire = TryCast(DGVLumDetails.Tag, WLessLuminaire)
        If lumin IsNot Nothing Then
            ShowAllCommandsTab(lumin)
        Else
            MessageBox.Show(msgLuminaireNotSetFailure)
        End If
    End Sub

    ''' <summary>
    ''' Sends a status request to the displayed luminaire's formatted address with DefaultTimeToSend
    ''' and no module command. The button itself is passed to SendCommand. Unlike the other detail
    ''' buttons, an empty Tag does nothing here and shows no message.
    ''' </summary>
    Private Sub OnRequestStatusClick2(sender As Object, e As EventArgs) Handles btnLumDetailsRequestStatusCmd.Click
        Dim lumin As WLessLuminaire = TryCast(DGVLumDetails.Tag, WLessLuminaire)
        If lumin IsNot Nothing Then
            SendCommand(btnLumDetailsRequestStatusCmd,
                        GenDef.Command._REQUEST_STATUS, lumin.Address.ToString(Address_format), DefaultTimeToSend,
                        True, GenDef.ModuleCommand._DO_NOTHING,
                        0, 0, 0UI, 0UI, 0UI, 0)
        End If
    End Sub

    ''' <summary>
    ''' Opens the insert-point view for the displayed luminaire as a Luminaire device.
    ''' </summary>
    Private Sub OnLumDetailsEditClick(sender As Object, e As EventArgs) Handles btnLumDetailsEdit.Click
        Dim lumin As WLessLuminaire = TryCast(DGVLumDetails.Tag, WLessLuminaire)
        If lumin Is Nothing Then
            MessageBox.Show(msgLuminaireNotSetFailure)
            Exit Sub
        End If
        ShowInsertPoint(lumin, DeviceKind.Luminaire)
    End Sub

    ''' <summary>
    ''' Among the YesNoCancel answers, only Yes deletes; No and Cancel both leave everything
    ''' unchanged. After deletion the view returns to the luminaire list, since the details tab
    ''' would otherwise show a removed luminaire.
    ''' </summary>
    Private Sub OnDeleteLuminaireClick(sender As Object, e As EventArgs) Handles btnLumDetailsDelete.Click
        Dim lumin As WLessLuminaire = TryCast(DGVLumDetails.Tag, WLessLuminaire)
        If lumin IsNot Nothing Then
            If MessageBox.Show(String.Format(strfrmtmsgbox, msgRUsureDeleteLumin, lumin.Name, lumin.Address.ToString(Address_format)), titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = vbYes Then
                PersistentStatusManager1.Suspend()
                RemoveSelectedLuminaire(lumin)
                PersistentStatusManager1.Release()
                ShowLuminairesListTab()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Safe to call from a worker thread: Invoke re-runs the method on tabLumDetails' UI thread and
    ''' waits for it. Only the online sign changes, and only when the details tab is the selected
    ''' tab and its displayed luminaire has the same address.
    ''' </summary>
    Public Sub UpdateLuminOnlineIfNeeded(lumin As WLessLuminaire)
        If tabLumDetails.InvokeRequired Then
            tabLumDetails.Invoke(New UpdateLuminOnlineIfNeededDelegate(AddressOf UpdateLuminOnlineIfNeeded), New Object() {lumin})
        Else
            If tbcMainTabs.SelectedTab Is tabLumDetails Then
                Dim displayedLumin = TryCast(DGVLumDetails.Tag, WLessLuminaire)
                If displayedLumin IsNot Nothing Then
                    If lumin.Address = displayedLumin.Address Then
                        If lumin.Communication_TimedOut = True Then
                            lblLumDetailsOnlineSign.Text = offline
                            lblLumDetailsOnlineSign.BackColor = Color.Red
                        Else
                            lblLumDetailsOnlineSign.Text = online
                            lblLumDetailsOnlineSign.BackColor = Color.LimeGreen
                        End If
                    End If

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Borrows UpdateLuminOnlineIfNeededDelegate because the signature is identical. On the UI
    ''' thread it redraws the whole details view and flashes the pulse icon, but only for the
    ''' luminaire being shown on the visible details tab. Exceptions are reported as a toast and
    ''' written with their stack trace to the errors log instead of propagating.
    ''' </summary>
    Private Sub RefreshLuminaireDetailsIfShown(ByVal lumin As WLessLuminaire)
        If tabLumDetails.InvokeRequired Then
            tabLumDetails.Invoke(New UpdateLuminOnlineIfNeededDelegate(AddressOf RefreshLuminaireDetailsIfShown), New Object() {lumin})

        Else
            Try
                If tbcMainTabs.SelectedTab Is tabLumDetails Then
                    Dim tmpLumin As WLessLuminaire = TryCast(DGVLumDetails.Tag, WLessLuminaire)
                    If tmpLumin Is Nothing Then Return
                    If lumin.Address = tmpLumin.Address Then
                        ShowLuminaireDetails(lumin)

                        ' blink the pulse on message icon
                        StartPulseTimer()
                    End If
                End If
            Catch ex As Exception
                ShowToast(ex.Message)
                LogWriter1.WriteToErrorsLog(NA, ex.Message & vbNewLine & ex.StackTrace)
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Shows the "on" pulse image, then a one-shot timer switches it back to the "off" image after
    ''' 349 ms. The image writes go through sem_pulse_image_draw. Every call creates its own timer,
    ''' so overlapping messages each schedule their own switch-off.
    ''' </summary>
    Private Sub StartPulseTimer()
        ' turn on the pulse image
        sem_pulse_image_draw.WaitOne()
        picboxLumDetailsPulseOnMessage.Image = RX_pulse_Locked
        sem_pulse_image_draw.Release()

        Dim timer = New Stopwatch

        Dim pulse_on_message_timer = New Timers.Timer()
        ' Hook up the Elapsed event for the timer.  
        pulse_on_message_timer.Interval = 349
        ' AutoReset False makes Elapsed fire only once per timer.
        pulse_on_message_timer.AutoReset = False
        ' Setting SynchronizingObject to the form runs the Elapsed handler on the UI thread, so
        ' the PictureBox can be changed there.
        pulse_on_message_timer.SynchronizingObject = Me
        AddHandler pulse_on_message_timer.Elapsed,
            Sub()
                sem_pulse_image_draw.WaitOne()
                picboxLumDetailsPulseOnMessage.Image = RX_pulse_Locked_Off
                sem_pulse_image_draw.Release()
            End Sub
        pulse_on_message_timer.Start()
    End Sub

#End Region

#Region "Buttons of tab FLOORPLANS"

    ''' <summary>
    ''' Admins get the tools strip, and the floor-plan container moves down to y=138 with height
    ''' 355. Other users lose the strip, and the container starts at y=11 with height 472. In both
    ''' cases the zoom controls are refreshed afterwards.
    ''' </summary>
    Private Sub ApplyFloorPlanLayoutForUserLevel()
        ' hide container of buttons if not ADMIN

        If MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin Then
            dbpFloorPlansAdminToolsContainer.Visible = True
            dbpFloorPlansContainer.Location = New Point(15, 138)
            dbpFloorPlansContainer.Size = New Size(830, 355)

            ' Fill the list of luminaires not yet placed on a floor plan
            UpdateLuminairesNotOnFloorPlanList()

            ' The lock button's image mirrors the Locked_LuminaireSigns setting.
            If MasterPanel1.Settings.Locked_LuminaireSigns Then
                btnFloorPlansLockSignsPosition.BackgroundImage = LocalizedImages.lock2_locked32_orangeclip
            Else
                btnFloorPlansLockSignsPosition.BackgroundImage = LocalizedImages.lock2_unlocked32px_orangeclip2
            End If
        Else
            dbpFloorPlansAdminToolsContainer.Visible = False
            dbpFloorPlansContainer.Location = New Point(15, 11)
            dbpFloorPlansContainer.Size = New Size(830, 472)
        End If
        UpdateZoomControls()
    End Sub


    ''' <summary>
    ''' This procedure will populate the list which contains the registered
    ''' luminaires that are not yet placed on a floor plan.
    ''' </summary>
    Public Sub UpdateLuminairesNotOnFloorPlanList()
        ' The list is rebuilt from scratch on each call. Unregistered gateways are skipped
        ' together with all their luminaires, and unregistered luminaires are skipped
        ' individually. Each row's Tag holds the luminaire.
        With DGVavailableLuminaires
            .Rows.Clear()
            For Each gtwy In MasterPanel1.Gateways
                If gtwy.Registered = False Then Continue For

                For Each lumin In gtwy.WLessLuminairies
                    If lumin.Registered = False Then Continue For

                    If Not HasLuminaireSign(lumin.Address) Then
                        ' populate DGV with luminaires not on schemes
                        Dim row As New DataGridViewRow
                        ' CreateCells gives the detached row one cell per grid column, so
                        ' Col_AvailableLumsName.Index addresses a real cell.
                        row.CreateCells(DGVavailableLuminaires)

                        ' Row text is the formatted address, then a space, then the name.
                        row.Cells(Col_AvailableLumsName.Index).Value = String.Format("{0} {1}", lumin.Address.ToString(Address_format), lumin.Name)
                        row.Tag = lumin
                        ' A row built by hand does not take its height from the grid, so it is set
                        ' from RowTemplate to match the other rows.
                        row.Height = DGVavailableLuminaires.RowTemplate.Height
                        .Rows.Add(row)
                    End If
                Next lumin
            Next gtwy
        End With
    End Sub


#End Region

End Class
End Namespace
