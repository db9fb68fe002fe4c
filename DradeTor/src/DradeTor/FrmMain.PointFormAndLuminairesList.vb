' Drives the main form's insert-point form and its luminaire and other-device grids.
' ResetInsertPointControls fills the insert form's combo boxes, and each model selection previews
' a model picked according to the device kind or device object held in tabInsertPoint.Tag. The
' luminaire grid is rebuilt through FilterLuminairesBySearch and RefreshLuminairesGrid, which
' share the active filter in dbpLuminairesFilters.Tag and the last shown list in DGVpoints.Tag.
' Each grid row keeps its device in its own Tag, so later status updates, which may come from
' other threads, find the row by address and are moved onto the UI thread before any cell changes.
' Option Compare Text makes the string = and <> comparisons in this file case-insensitive.
Option Compare Text

Imports App
Imports Newtonsoft.Json
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Threading
Imports System.ComponentModel


Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

#Region "Points - Prepare Dialogs for Inserting New Point"


    ''' <summary>
    ''' Clears the Details and The Search Fields in Insert New Point Edit Mode.
    ''' </summary>
    Private Sub ResetInsertPointControls()

        ' Puts the form back into its "pick a tester" state: placeholder image, default name and
        ' empty notes. Zone selection stays disabled until something else enables it.
        Me.picboxInsertPointLuminPic.Image = EventTextMapper.selectRssiTesterImg

        Me.lblInsertPointModelDescription.Text = Support.AppStrings.iS_NULL
        Me.txtoskInsertPointName.Text = EventTextMapper.defaultTesterName
        Me.lblInsertPointSelectModel.Text = EventTextMapper.selectTester
        Me.lblInsertPointSelectZone.Enabled = False
        Me.cboxInsertPointSelectZone.Enabled = False
        Me.txtoskInsertPointNotes.Text = Support.AppStrings.iS_NULL

        ' The duration and maintained boxes are hidden here, so a preview left over from an
        ' earlier entry is not shown before a new model is picked.
        Me.gboxInsertPointDuration.Visible = False
        Me.gboxInsertPointMaintained.Visible = False

        ' The model list is cleared before it is refilled, so calling this method again does not
        ' add duplicate codes. Only codes are listed, and UpdateInsertPointPreview maps a selected
        ' code back to its model object.
        Me.cboxInsertPointSelectModel.Items.Clear()

        For Each model As RssiTesterModel In EventTextMapper.RssiTesterModels
            Me.cboxInsertPointSelectModel.Items.Add(model.Code)
        Next

        ' The gateway list is rebuilt by name from the master panel's current gateways in the same
        ' way, so it always matches the panel when the form is reset.
        Me.cboxInsertPointSelectGateway.Items.Clear()
        For Each gate As Gateway In EventTextMapper.MasterPanel1.Gateways

            Me.cboxInsertPointSelectGateway.Items.Add(gate.Name)

        Next
        Me.btnInsertPointAddNext.Visible = True
        Me.btnInsertPointAddNext.Text = EventTextMapper.btnInsertPointText
        Me.btnInsertPointAddFinish.Text = EventTextMapper.btnInsertPointEndText

    End Sub

    ''' <summary>
    ''' Runs on every model selection. tabInsertPoint.Tag decides which model catalogue to search.
    ''' It holds either a device object, when an existing point is edited, or a DeviceKind name as
    ''' text, when a new point is inserted, so each branch accepts either form.
    ''' </summary>
    Private Sub UpdateInsertPointPreview(sender As Object, e As EventArgs) _
Handles cboxInsertPointSelectModel.SelectedIndexChanged

        Try

            ' With no Tag the insert mode is unknown, so the preview is left unchanged.
            If Me.tabInsertPoint.Tag Is Nothing Then Return

            ' Or is not short-circuiting, so both the type check and the ToString comparison
            ' always run. Under Option Compare Text the kind name matches regardless of case.
            If (Me.tabInsertPoint.Tag.GetType Is GetType(WLessLuminaire)) _
        Or Me.tabInsertPoint.Tag.ToString = DeviceKind.Luminaire.ToString Then

                ' Find returns the first model whose code equals the selected item, or Nothing. A
                ' selection that is not in this catalogue therefore leaves the preview as it was.
                Dim selectedItem = EventTextMapper.LumModels.Find(Function(model)
                                                                      Return model.Code = Me.cboxInsertPointSelectModel.SelectedItem
                                                                  End Function)

                If selectedItem Is Nothing Then Return

                Me.picboxInsertPointLuminPic.Image = selectedItem.GetImage
                ' The NullErratic marker is shown as it is. A real duration gets a unit, so a
                ' model duration of "180" is shown as "180 min".
                If selectedItem.Duration = Support.AppStrings.NullErratic Then

                    Me.lblInsertPointDuration.Text = selectedItem.Duration

                Else

                    Me.lblInsertPointDuration.Text = selectedItem.Duration & " min"

                End If

                ' The third branch is reached only when IsMaintained tests neither True nor False,
                ' and the label then shows the NullErratic marker.
                If selectedItem.IsMaintained Then

                    Me.lblInsertPointMaintained.Text = EventTextMapper.yes

                ElseIf selectedItem.IsMaintained = False Then

                    Me.lblInsertPointMaintained.Text = EventTextMapper.NoLabel

                Else
                    Me.lblInsertPointMaintained.Text = Support.AppStrings.NullErratic

                End If
                Me.lblInsertPointModelDescription.Text = selectedItem.Description

            ElseIf (Me.tabInsertPoint.Tag.GetType Is GetType(Extender)) _
        Or Me.tabInsertPoint.Tag.ToString = DeviceKind.Extender.ToString Then

                Dim selectedItem = EventTextMapper.ExtenderModels.Find(Function(model)
                                                                           Return model.Code = Me.cboxInsertPointSelectModel.SelectedItem
                                                                       End Function)
                If selectedItem Is Nothing Then

                    Return

                End If
                Me.picboxInsertPointLuminPic.Image = selectedItem.GetImage
                Me.lblInsertPointModelDescription.Text = selectedItem.Description
            ElseIf (Me.tabInsertPoint.Tag.GetType Is GetType(WirelessIO)) _
        Or Me.tabInsertPoint.Tag.ToString = DeviceKind.WirelessIO.ToString Then

                Dim selectedItem = EventTextMapper.WirelessIOModels.Find(Function(model)
                                                                             Return model.Code = Me.cboxInsertPointSelectModel.SelectedItem
                                                                         End Function)
                If selectedItem Is Nothing Then

                    Return

                End If
                Me.picboxInsertPointLuminPic.Image = selectedItem.GetImage
                Me.lblInsertPointModelDescription.Text = selectedItem.Description
            ElseIf Me.tabInsertPoint.Tag.ToString = DeviceKind.OtherDevice.ToString Then

                '--- Extenders ---
                Dim genExmodelsearch = EventTextMapper.ExtenderModels.Find(Function(model)
                                                                               Return model.Code = Me.cboxInsertPointSelectModel.SelectedItem
                                                                           End Function)

                If genExmodelsearch Is Nothing Then
                    '--- Wirelesses IO ---
                    Dim genWLessIOmodelsearch = EventTextMapper.WirelessIOModels.Find(Function(model)
                                                                                          Return model.Code = Me.cboxInsertPointSelectModel.SelectedItem
                                                                                      End Function)
                    If genWLessIOmodelsearch Is Nothing Then
                        ' nothing found
                        Return
                    Else
                        Me.picboxInsertPointLuminPic.Image = genWLessIOmodelsearch.GetImage
                        Me.lblInsertPointModelDescription.Text = genWLessIOmodelsearch.Description

                    End If
                Else
                    Me.picboxInsertPointLuminPic.Image = genExmodelsearch.GetImage
                    Me.lblInsertPointModelDescription.Text = genExmodelsearch.Description
                    Return

                End If

            End If

        Catch ex As Exception
            ' Any failure in the preview is shown to the user as a toast and logged with its stack
            ' trace, instead of escaping the event handler.
            Me.ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub

#End Region

#Region " Points - Canceling the Insert/Edit Process"

    Private Sub OnInsertPointCancelClick(sender As Object, e As EventArgs) _
Handles btnInsertPointCancel.Click

        ' The cancel button's Tag names the main tab to go back to, so the insert form returns to
        ' wherever it was opened from.
        Me.SelectMainTab(btnInsertPointCancel.Tag)

    End Sub


#End Region

#Region " Points - Edit Filters for Search Textbox "

    Private Sub ResetInsertPointNameColor(sender As Object, e As EventArgs) Handles txtoskInsertPointName.TextChanged

        ' Editing the name clears any background colour that was set on the field earlier.
        txtoskInsertPointName.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Also clears the field's background colour. It then removes at most one invalid character per
    ''' pass, scanning from the end, for example the character at index 3 before the one at index 1
    ''' when both fall outside ValidatorChars.
    ''' </summary>
    Private Sub FilterInsertPointAddress(sender As Object, e As EventArgs) Handles txtoskInsertPointAddress.TextChanged

        txtoskInsertPointAddress.BackColor = Color.White

        ' Empty text has nothing to filter. This check also ends the nested TextChanged pass once
        ' every character has been stripped.
        If Me.txtoskInsertPointAddress.Text = Support.AppStrings.iS_NULL Then Return

        Dim ValidateChars As String = Support.AppStrings.ValidatorChars

        Dim RemovedAChar As Boolean = False

        For i As Integer = Me.txtoskInsertPointAddress.Text.Length - 1 To 0 Step -1

            Dim charOf As Char = Me.txtoskInsertPointAddress.Text(i)

            If Not ValidateChars.Contains(charOf) Then

                ' Setting Text raises TextChanged again and re-enters this handler. That nested
                ' pass strips the rest, so this loop stops after the first removal.
                Me.txtoskInsertPointAddress.Text = Me.txtoskInsertPointAddress.Text.Remove(i, 1)
                RemovedAChar = True
                Exit For

            End If

        Next

        If RemovedAChar Then

            ' Putting the text back moves the caret, so it is placed at the end again to let
            ' typing continue naturally.
            Me.txtoskInsertPointAddress.SelectionStart = Me.txtoskInsertPointAddress.Text.Length

        End If

    End Sub

    Private Sub FilterInsertGatewaySysId(sender As Object, e As EventArgs) Handles txtoskInsertGatewaySysID.TextChanged

        ' Empty text returns early, exactly as in the address filter. Unlike that filter, this
        ' field's background colour is not reset.
        If Me.txtoskInsertGatewaySysID.Text = Support.AppStrings.iS_NULL Then Return

        Dim ValidateChars As String = Support.AppStrings.ValidatorChars

        Dim RemovedAChar As Boolean = False

        ' Same reverse scan as the address filter. Removing a character re-raises TextChanged, and
        ' the nested pass strips the rest.
        For i As Integer = Me.txtoskInsertGatewaySysID.Text.Length - 1 To 0 Step -1

            Dim charOf As Char = Me.txtoskInsertGatewaySysID.Text(i)

            If Not ValidateChars.Contains(charOf) Then

                Me.txtoskInsertGatewaySysID.Text = Me.txtoskInsertGatewaySysID.Text.Remove(i, 1)
                RemovedAChar = True
                Exit For

            End If

        Next

        If RemovedAChar Then

            ' Moves the caret to the end after a removal, for the same reason as in the address
            ' filter.
            Me.txtoskInsertGatewaySysID.SelectionStart = Me.txtoskInsertGatewaySysID.Text.Length

        End If

    End Sub

    Private Sub FilterInsertGatewayDevId(sender As Object, e As EventArgs) Handles txtoskInsertGatewayDevID.TextChanged

        ' Empty text returns early. The character checking, nested re-entry and caret handling
        ' below match the SysID filter.
        If Me.txtoskInsertGatewayDevID.Text = Support.AppStrings.iS_NULL Then Return

        Dim ValidateChars As String = Support.AppStrings.ValidatorChars

        Dim RemovedAChar As Boolean = False

        ' Same reverse scan as the address filter. Removing a character re-raises TextChanged, and
        ' the nested pass strips the rest.
        For i As Integer = Me.txtoskInsertGatewayDevID.Text.Length - 1 To 0 Step -1

            Dim charOf As Char = Me.txtoskInsertGatewayDevID.Text(i)

            If Not ValidateChars.Contains(charOf) Then

                Me.txtoskInsertGatewayDevID.Text = Me.txtoskInsertGatewayDevID.Text.Remove(i, 1)
                RemovedAChar = True
                Exit For

            End If

        Next

        If RemovedAChar Then

            Me.txtoskInsertGatewayDevID.SelectionStart = Me.txtoskInsertGatewayDevID.Text.Length

        End If

    End Sub

#End Region

#Region "Luminaires - Constructs and Initiates Luminaires List View"

    ''' <summary>
    ''' Sets the luminaire tab to its starting state: no filter, "all" highlighted and an empty
    ''' search box. It then starts a polling timer whose state object is kept alive by the Tick
    ''' handler that refers to it.
    ''' </summary>
    Private Sub InitLuminairesTab()

        Dim timerState As New SearchTimerState()
        timerState.Owner = Me

        Me.UpdateLanguageLabel()
        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsSum)
        ' The grid is filtered with no filter before the search box is cleared. Clearing the box
        ' raises TextChanged, so OnLuminairesSearchChanged filters once more with the filter
        ' stored in dbpLuminairesFilters.Tag.
        Me.FilterLuminairesBySearch(LuminaireFilter.None, Support.AppStrings.iS_NULL)
        Me.txtoskLuminairesSearchbox.Text = Support.AppStrings.iS_NULL
        Me.RefreshLuminairesGrid(Trim(Me.txtoskLuminairesSearchbox.Text))

        timerState.SearchTimer = New System.Windows.Forms.Timer()
        ' Every 800 ms the timer calls SearchTimerState.OnSearchTimerTick, which knows this form
        ' through its Owner.
        timerState.SearchTimer.Interval = 800
        AddHandler timerState.SearchTimer.Tick, AddressOf timerState.OnSearchTimerTick
        timerState.SearchTimer.Start()

    End Sub

    ''' <summary>
    ''' Updates DGVpoints in place instead of rebuilding it. It compares the newly filtered list
    ''' with the list stored in DGVpoints.Tag at the last refresh, removes rows whose luminaire
    ''' dropped out and appends rows for luminaires that are new to the list.
    ''' </summary>
    Private Sub RefreshLuminairesGrid(searchText As String)

        Dim shownLums As List(Of WLessLuminaire)
        Dim filteredLums As List(Of WLessLuminaire)
        Dim currFilter As LuminaireFilter

        Try
            shownLums = TryCast(Me.DGVpoints.Tag, List(Of WLessLuminaire))
            ' On the first refresh no list has been stored yet, so every filtered luminaire counts
            ' as new and gets a row.
            If shownLums Is Nothing Then
                shownLums = New List(Of WLessLuminaire)
            End If

            Try
                ' If the panel's Tag cannot be converted to a LuminaireFilter, the error is
                ' reported and currFilter keeps the enum's zero value, so filtering still goes
                ' ahead.
                currFilter = CType(Me.dbpLuminairesFilters.Tag, LuminaireFilter)
            Catch ex As Exception
                Me.ShowToast(ex.Message)
                EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)
            End Try

            filteredLums = Me.FilteredLuminaires(currFilter, searchText)

            ' Rows are walked backwards so that RemoveAt does not shift the rows still to be
            ' visited. Rows whose Tag is not a luminaire are never removed.
            For i As Integer = Me.DGVpoints.Rows.Count - 1 To 0 Step -1
                Dim rowLum As WLessLuminaire = TryCast(Me.DGVpoints.Rows(i).Tag, WLessLuminaire)
                If rowLum IsNot Nothing AndAlso Not filteredLums.Contains(rowLum) Then
                    Me.DGVpoints.Rows.RemoveAt(i)
                End If
            Next

            For Each lum As WLessLuminaire In filteredLums
                ' New rows go to the bottom. For example, with [A, B, C] shown and [B, D]
                ' filtered, A and C are removed and D is appended, which leaves B, D.
                If Not shownLums.Contains(lum) Then
                    Dim newRow As DataGridViewRow = Me.CreateLuminaireRow(lum)
                    newRow.Height = Me.DGVpoints.RowTemplate.Height
                    Me.DGVpoints.Rows.Add(newRow)
                End If
            Next

            ' Storing the filtered list is what makes the next refresh work out its differences
            ' against what is on screen now.
            Me.DGVpoints.Tag = filteredLums

        Catch ex As Exception
            Me.ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Builds one detached row for a luminaire. Its cell layout comes from DGVpoints and the column
    ''' indexes from the designer columns.
    ''' </summary>
    Private Function CreateLuminaireRow(lum As WLessLuminaire) As DataGridViewRow

        Dim newRow As New DataGridViewRow()
        newRow.CreateCells(Me.DGVpoints)
        ' The address is shown using the HexFormatValue format string.
        newRow.Cells(Col_Address.Index).Value = lum.Address.ToString(Support.AppStrings.HexFormatValue)
        newRow.Cells(Col_Zone.Index).Value = lum.Zone
        If lum.Name IsNot Nothing Then
            newRow.Cells(Col_Name.Index).Value = lum.Name
        End If
        newRow.Cells(Col_Gateway.Index).Value = lum.ParentGatewayName()
        ' The cell shows the type text in the current language, while the cell's Tag keeps the
        ' PointType value, which does not change with language.
        newRow.Cells(Col_Type.Index).Value = EventTextMapper.GetPointTypeTextByLanguage(GenDef.PointType.Luminaire, SettingsModule.Settings.Language)
        newRow.Cells(Col_Type.Index).Tag = GenDef.PointType.Luminaire
        newRow.Cells(Col_Installed.Index).Value = lum.Registered

        ' Without a model, the luminaire, duration and maintained cells stay empty.
        If lum.Model IsNot Nothing Then
            ' The model code is first normalised with ToStandardLabel and then translated for
            ' display.
            newRow.Cells(Col_Luminaire.Index).Value = EventTextMapper.ToLocalizedLabel(EventTextMapper.ToStandardLabel(lum.Model.Code))
            ' Uses the same rule as the insert preview: real durations get " min", and the
            ' NullErratic marker is shown unchanged.
            If lum.Model.Duration <> Support.AppStrings.NullErratic Then
                newRow.Cells(Col_Duration.Index).Value = lum.Model?.Duration & " min"
            Else
                newRow.Cells(Col_Duration.Index).Value = lum.Model?.Duration
            End If
            If lum.Model.IsMaintained Then
                newRow.Cells(Col_Maintained.Index).Value = EventTextMapper.yes
            Else
                newRow.Cells(Col_Maintained.Index).Value = EventTextMapper.NoLabel
            End If
        End If

        newRow.Cells(Col_Notes.Index).Value = lum.Notes
        newRow.Height = Me.DGVpoints.RowTemplate.Height
        ' The row's Tag carries the luminaire itself. RefreshLuminairesGrid uses it to decide
        ' which rows to remove, and UpdateLuminaireRowStatus uses it to match rows by address.
        newRow.Tag = lum

        Return newRow

    End Function

    ''' <summary>
    ''' Re-filters on each edit of the search box, using the filter currently stored in
    ''' dbpLuminairesFilters.Tag.
    ''' </summary>
    Private Sub OnLuminairesSearchChanged(sender As Object, e As EventArgs) Handles txtoskLuminairesSearchbox.TextChanged

        Try
            Dim searchText As String = Me.txtoskLuminairesSearchbox.Text.Trim()

            ' The box is tinted gold only while the trimmed text is non-empty, so text made only
            ' of spaces counts as no search.
            If searchText.Length > 0 Then
                Me.txtoskLuminairesSearchbox.BackColor = Color.Gold
                Me.txtoskLuminairesSearchbox.ForeColor = Color.Black
            Else
                Me.txtoskLuminairesSearchbox.BackColor = Color.White
                Me.txtoskLuminairesSearchbox.ForeColor = Color.Black
            End If

            ' Text is trimmed before it is passed on, so leading and trailing spaces never affect
            ' the match.
            Me.FilterLuminairesBySearch(CType(Me.dbpLuminairesFilters.Tag, LuminaireFilter), searchText)

        Catch ex As Exception
            Me.ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub

    Private Sub UpdateLanguageLabel()

        ' Shows the active keyboard input language as its upper-case three-letter ISO code, for
        ' example ENG for English.
        Dim langName As String = InputLanguage.CurrentInputLanguage.Culture.ThreeLetterISOLanguageName.ToUpper()
        Me.lblLuminairesSearchCurrentLang.Text = langName

    End Sub

    Private Sub OnAddLuminaireClick(sender As Object, e As EventArgs) Handles ovlLuminairesAddNew.Click

        ' Passing Nothing as the device opens the insert form for a new luminaire rather than for
        ' editing one.
        Me.ShowInsertPoint(Nothing, DeviceKind.Luminaire)

    End Sub

    Private Sub OnAllLumsClicked(sender As Object, e As EventArgs) Handles ovlLuminairesLumsSum.Click

        ' Each filter label handler highlights its own label and then filters with empty search
        ' text, whatever the search box currently holds.
        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsSum)
        Me.FilterLuminairesBySearch(LuminaireFilter.None, Support.AppStrings.iS_NULL)

    End Sub

    Private Sub OnOnlineLumsClicked(sender As Object, e As EventArgs) Handles ovlLuminairesLumsOnline.Click

        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsOnline)
        ' Selects the Online filter with empty search text.
        Me.FilterLuminairesBySearch(LuminaireFilter.Online, Support.AppStrings.iS_NULL)

    End Sub

    Private Sub OnOfflineLumsClicked(sender As Object, e As EventArgs) Handles ovlLuminairesLumsOffline.Click

        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsOffline)
        ' Selects the Offline filter with empty search text.
        Me.FilterLuminairesBySearch(LuminaireFilter.Offline, Support.AppStrings.iS_NULL)

    End Sub

    Private Sub OnAllFaultLumsClicked(sender As Object, e As EventArgs) _
Handles ovlLuminairesLumsAllFault.Click

        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsAllFault)
        ' Selects the WithAnyFault filter with empty search text.
        Me.FilterLuminairesBySearch(LuminaireFilter.WithAnyFault, Support.AppStrings.iS_NULL)

    End Sub

    Private Sub OnEmergencyLumsClicked(sender As Object, e As EventArgs) _
Handles ovlLuminairesLumsInEmergency.Click

        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsInEmergency)
        ' Selects the InEmergency filter with empty search text.
        Me.FilterLuminairesBySearch(LuminaireFilter.InEmergency, Support.AppStrings.iS_NULL)

    End Sub

    Private Sub OnBatteryFaultLumsClicked(sender As Object, e As EventArgs) _
Handles ovlLuminairesLumsBatteryFault.Click

        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsBatteryFault)
        ' Selects the WithBatteryFault filter with empty search text.
        Me.FilterLuminairesBySearch(LuminaireFilter.WithBatteryFault, Support.AppStrings.iS_NULL)

    End Sub


    Private Sub OnLampFaultLumsClicked(sender As Object, e As EventArgs) Handles ovlLuminairesLumsLampFault.Click

        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsLampFault)
        ' Selects the WithLampFault filter with empty search text.
        Me.FilterLuminairesBySearch(LuminaireFilter.WithLampFault, Support.AppStrings.iS_NULL)

    End Sub

    Private Sub OnOnTestLumsClicked(sender As Object, e As EventArgs) Handles ovlLuminairesLumsOnTest.Click

        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsOnTest)
        ' Selects the OnTest filter with empty search text.
        Me.FilterLuminairesBySearch(LuminaireFilter.OnTest, Support.AppStrings.iS_NULL)

    End Sub

    Private Sub OnNotLampTestLumsClicked(sender As Object, e As EventArgs) _
Handles ovlLuminairesLumsNotLampTestMade.Click

        Me.ResetFilterLabelColors(Me.ovlLuminairesLumsNotLampTestMade)
        ' Selects the NotLampTestMade filter with empty search text.
        Me.FilterLuminairesBySearch(LuminaireFilter.NotLampTestMade, Support.AppStrings.iS_NULL)

    End Sub

    ''' <summary>
    ''' Resets the colors of all filter labels and highlights the selected one.
    ''' </summary>
    Private Sub ResetFilterLabelColors(ByRef selectedLabel As OverallValueLabel)

        ' Controls holds only the panel's direct children, so only labels placed directly on
        ' dbpLuminairesFilters are reset by this loop.
        For Each filterLabel As OverallValueLabel In Me.dbpLuminairesFilters.Controls.OfType(Of OverallValueLabel)()
            filterLabel.BackColor = Color.White
            filterLabel.ForeColor = Color.Black
            filterLabel.ValueNameForecolor = Color.DimGray
        Next

        ' The not-lamp-test label is reset on its own, so it is cleared even when it is not a
        ' direct child of the filter panel.
        Me.ovlLuminairesLumsNotLampTestMade.BackColor = Color.White
        Me.ovlLuminairesLumsNotLampTestMade.ForeColor = Color.Black
        Me.ovlLuminairesLumsNotLampTestMade.ValueNameForecolor = Color.DimGray

        ' The selected label is coloured last, so it keeps its highlight even though the loop has
        ' just reset it.
        selectedLabel.BackColor = Color.DodgerBlue
        selectedLabel.ForeColor = Color.White
        selectedLabel.ValueNameForecolor = Color.WhiteSmoke

    End Sub

    Private Sub DGVpointsRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) _
Handles DGVpoints.RowPostPaint

        Try
            ' Draws the row number in the row header after each row is painted. A failure is
            ' reported and logged on every repaint that hits it.
            EventTextMapper.PaintRowHeaderNumber(Me.DGVpoints, e)
        Catch ex As Exception
            Me.ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Updates the status cells of the luminaire rows on the UI thread. Invoke is synchronous, so a
    ''' background caller waits until the cells have been written.
    ''' </summary>
    Private Sub UpdateLuminaireRowStatus(genLum As WLessLuminaire)

        If Me.DGVpoints.InvokeRequired Then
            Me.DGVpoints.Invoke(New UpdateLuminOnlineIfNeededDelegate(AddressOf UpdateLuminaireRowStatus), genLum)
            Return
        End If

        Try

            For Each gen_row As DataGridViewRow In Me.DGVpoints.Rows()

                Dim gen_lum As WLessLuminaire = TryCast(gen_row.Tag, WLessLuminaire)
                If gen_lum Is Nothing Then Continue For
                ' Rows are matched by address, not by reference, and values are read from the
                ' row's own luminaire. The luminaire passed in only supplies the address, and
                ' every matching row is updated.
                If gen_lum.Address = genLum.Address Then

                    ' A luminaire that has reported no status yet keeps whatever its cells showed
                    ' before.
                    If gen_lum.Status Is Nothing Then Continue For
                    ' Fully charged is shown as checked only after at least one status has been
                    ' counted. With StatusCounter at 0, the neutral icon is shown even if the flag
                    ' is set.
                    gen_row.Cells(Col_FullyCharged.Index).Value = BoolToCheckIcon(If(gen_lum.StatusCounter > 0, gen_lum.Status.FullyCharged, False))
                    gen_row.Cells(Col_BatteryTest.Index).Value = (BoolToCheckIcon(gen_lum.Status.Battery_Test_Running))
                    gen_row.Cells(Col_LampTest.Index).Value = (BoolToCheckIcon(gen_lum.Status.Lamp_Test_Running))
                    gen_row.Cells(Col_BatteryFault.Index).Value = (BoolToFaultIcon(gen_lum.Status.Battery_Capacity_Fault))
                    gen_row.Cells(Col_NotConnectedBattery.Index).Value = (BoolToFaultIcon(gen_lum.Status.BATTERY_FAULT))
                    gen_row.Cells(Col_LampFault.Index).Value = (BoolToFaultIcon(gen_lum.Status.Lamp_Fault))

                    gen_row.Cells(Col_ChargerFault.Index).Value = (BoolToFaultIcon(gen_lum.Status.Charger_Fault))
                    gen_row.Cells(Col_MainsFault.Index).Value = (BoolToFaultIcon(gen_lum.Status.Mains_Fault))
                    gen_row.Cells(Col_DimmingLevel.Index).Value = gen_lum.Status.Dimming_Level
                    gen_row.Cells(Col_LastAutonomy.Index).Value = gen_lum.Status.Autonomy
                    gen_row.Cells(Col_LampTestMade.Index).Value = gen_lum.Status.LampTestMade
                    ' True shows the yes label, and any other value shows NoLabel.
                    gen_row.Cells(Col_InForcedEmergency.Index).Value = If(gen_lum.Status?.In_Forced_Emergency,
                                                                        EventTextMapper.yes, EventTextMapper.NoLabel)

                End If

            Next

        Catch ex As Exception
            Me.ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub


    ''' <summary>
    ''' Updates the extender rows in the other-devices grid. It uses the same UI-thread marshalling
    ''' and address matching as the luminaire update.
    ''' </summary>
    Private Sub UpdateExtenderRow(genExtender As Extender)

        If Me.dgvOtherDevices.InvokeRequired Then
            Me.dgvOtherDevices.Invoke(New ExtenderDelegate(AddressOf UpdateExtenderRow), genExtender)

            Return
        End If


        Try

            For Each gen_row As DataGridViewRow In Me.dgvOtherDevices.Rows()


                Dim gen_lum As Extender = TryCast(gen_row.Tag, Extender)
                If gen_lum Is Nothing Then Continue For
                If gen_lum.Address = genExtender.Address Then



                    Dim genGatewaySid As String = Support.AppStrings.NullErratic
                    Dim genGatewayChan As String = Support.AppStrings.NullErratic
                    ' Every gateway is checked, so if more than one gateway lists this extender,
                    ' the last one found supplies the SID and channel. If none lists it, both
                    ' cells show NullErratic.
                    For Each genGate In EventTextMapper.MasterPanel1.Gateways
                        If genGate.Extenders.FindIndex(Function(ByVal xt As Extender)
                                                           Return xt.Address = gen_lum.Address
                                                       End Function) > -1 Then

                            ' The gateway's current SID is shown using the same HexFormatValue
                            ' format string as the luminaire addresses.
                            genGatewaySid = genGate.Get_RT_status_Current_SID.ToString(Support.AppStrings.HexFormatValue)
                            genGatewayChan = genGate.Get_RT_status_Current_RFChannel
                        End If

                    Next
                    gen_row.Cells(Col_OtherDevs_Sid.Index).Value = genGatewaySid
                    gen_row.Cells(Col_OtherDevs_Channel.Index).Value = genGatewayChan

                    ' The counters are written on every update. The cells below change only once a
                    ' status exists, and until then they keep their earlier values.
                    gen_row.Cells(Col_OtherDevs_StatusCounter.Index).Value = (gen_lum.StatusCounter)
                    gen_row.Cells(Col_OtherDevs_EventsCounter.Index).Value = (gen_lum.EventsCounter)
                    If Not gen_lum.Status Is Nothing Then
                        gen_row.Cells(Col_OtherDevs_HopCounter.Index).Value = (gen_lum.Status.HopCounter.ToString)
                        gen_row.Cells(Col_OtherDevs_RssiLevel.Index).Value = (gen_lum.Status.RSSI_with_Unit)
                        gen_row.Cells(Col_OtherDevs_RC1181_version.Index).Value = (gen_lum.Status.RC1181_FW_Version)
                        gen_row.Cells(Col_OtherDevs_DeviceVersion.Index).Value = (gen_lum.Status.Module_Version)


                    End If

                End If

            Next

        Catch ex As Exception
            Me.ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors UpdateExtenderRow for wireless IO rows. It looks the gateway up in its WirelessIOs
    ''' list and also shows the input, relay and supply flags.
    ''' </summary>
    Private Sub UpdateWirelessIORow(genWirelessIO As WirelessIO)

        If Me.dgvOtherDevices.InvokeRequired Then
            Me.dgvOtherDevices.Invoke(New WirelessIORowUpdater(AddressOf UpdateWirelessIORow), genWirelessIO)

            Return
        End If

        Try

            For Each gen_row As DataGridViewRow In Me.dgvOtherDevices.Rows()

                Dim gen_lum As WirelessIO = TryCast(gen_row.Tag, WirelessIO)
                If gen_lum Is Nothing Then Continue For
                If gen_lum.Address = genWirelessIO.Address Then

                    Dim genGatewaySid As String = Support.AppStrings.NullErratic
                    Dim genGatewayChan As String = Support.AppStrings.NullErratic
                    ' As for extenders, the last gateway that lists this address wins, and
                    ' NullErratic stays when no gateway lists it.
                    For Each genGate In EventTextMapper.MasterPanel1.Gateways
                        If genGate.WirelessIOs.FindIndex(Function(ByVal xt As WirelessIO)
                                                           Return xt.Address = gen_lum.Address
                                                       End Function) > -1 Then

                            genGatewaySid = genGate.Get_RT_status_Current_SID.ToString(Support.AppStrings.HexFormatValue)
                            genGatewayChan = genGate.Get_RT_status_Current_RFChannel
                        End If

                    Next
                    gen_row.Cells(Col_OtherDevs_Sid.Index).Value = genGatewaySid
                    gen_row.Cells(Col_OtherDevs_Channel.Index).Value = genGatewayChan
                    gen_row.Cells(Col_OtherDevs_StatusCounter.Index).Value = (gen_lum.StatusCounter)
                    gen_row.Cells(Col_OtherDevs_EventsCounter.Index).Value = (gen_lum.EventsCounter)
                    If Not gen_lum.Status Is Nothing Then
                        gen_row.Cells(Col_OtherDevs_HopCounter.Index).Value = (gen_lum.Status.HopCounter.ToString)
                        gen_row.Cells(Col_OtherDevs_RssiLevel.Index).Value = (gen_lum.Status.RSSI_with_Unit)
                        gen_row.Cells(Col_OtherDevs_RC1181_version.Index).Value = (gen_lum.Status.RC1181_FW_Version)
                        gen_row.Cells(Col_OtherDevs_DeviceVersion.Index).Value = (gen_lum.Status.Module_Version)

                        ' Each input, relay and supply flag is turned into display text by
                        ' BoolToYesNo.
                        gen_row.Cells(Col_OtherDevs_Signal1Detected.Index).Value = EventTextMapper.BoolToYesNo(gen_lum.Status?.Input_1_Detected)
                        gen_row.Cells(Col_OtherDevs_Signal2Detected.Index).Value = EventTextMapper.BoolToYesNo(gen_lum.Status?.Input_2_Detected)
                        gen_row.Cells(Col_OtherDevs_Relay1Armed.Index).Value = EventTextMapper.BoolToYesNo(gen_lum.Status?.Relay_1_Armed)
                        gen_row.Cells(Col_OtherDevs_Relay2Armed.Index).Value = EventTextMapper.BoolToYesNo(gen_lum.Status?.Relay_2_Armed)

                        gen_row.Cells(Col_OtherDevs_VCC_NOK.Index).Value = EventTextMapper.BoolToYesNo(gen_lum.Status?.VCC_NOK)
                        gen_row.Cells(Col_OtherDevs_Supply_From_DC.Index).Value = EventTextMapper.BoolToYesNo(gen_lum.Status?.Supply_From_DC)

                    End If

                End If

            Next

        Catch ex As Exception
            Me.ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.NullErratic, ex.Message & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub

#Region " Luminaires - Lumians List - New Table Adapter "

    ''' <summary>
    ''' Chooses the row icon for a state that is either active or not. A cleared state gets the same
    ''' neutral icon that BoolToFaultIcon uses.
    ''' </summary>
    Private Function BoolToCheckIcon(statusBit_value As Boolean) As Image

        If statusBit_value Then
            Return checkedCheckbox_48
        Else
            Return subtract_26_in48pxCanvas
        End If

    End Function

    ''' <summary>
    ''' Shows the error icon for a set fault bit and the neutral icon otherwise, so a clear fault
    ''' looks the same as an inactive state in BoolToCheckIcon.
    ''' </summary>
    Private Function BoolToFaultIcon(statusBit_value As Boolean) As Image

        If statusBit_value Then

            Return error_48
        Else
            Return subtract_26_in48pxCanvas

        End If

    End Function

    ''' <summary>
    ''' Does nothing. It has no Handles clause, so it runs only where it is attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub OnEmptyHandler(sender As Object, e As EventArgs)

    End Sub

#End Region

End Class
End Namespace
