' Builds the floor-plan view and settings screen of the main form: it prints every floor-plan tab
' as one page each, zooms plans by changing their size against a stored original size, and finds
' luminaires on a plan from event or detail panels. It also enables the Set buttons only when
' settings fields differ from the values held by MasterPanel1, adds, edits and removes extenders
' and WirelessIOs, copies gateway status, and writes bytes to the open FTDI device with a given
' serial number. Printing depends on IndexFloorPlanToPrint, which PrintFloorPlanPage advances and
' resets. Option Compare Text makes every string comparison below case-insensitive, including
' serial numbers and tag checks.
Option Compare Text

Imports Newtonsoft.Json
Imports FTD2XX_NET
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

#Region "Printing"

    ''' <summary>
    ''' Handles one PrintPage event and prints the tab at IndexFloorPlanToPrint. It prints a fresh
    ''' copy of that tab's plan instead of the on-screen control: the background at half opacity,
    ''' white fill, and luminaire signs in their OK image. The page holds the plan name at the top
    ''' and the plan image below it.
    ''' </summary>
    Private Sub PrintFloorPlanPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        'Print of SchemeScreen
        Dim tmpSchemeScreen As SchemeScreen = tbcFloorPlans.TabPages.Item(IndexFloorPlanToPrint).Controls.OfType(Of SchemeScreen).First
        ' The index moves forward before drawing, so the check at the end compares against the
        ' count of pages already printed. For 3 tabs, pages use indices 0, 1 and 2, and the last
        ' page leaves the index at 3.
        IndexFloorPlanToPrint += 1


        Dim newImage As Image = Nothing
        ' The faded copy is a new bitmap owned by this method and is disposed at the end, so the
        ' on-screen background is left unchanged.
        If tmpSchemeScreen.BackgroundImage IsNot Nothing Then newImage = SetImgOpacity(tmpSchemeScreen.BackgroundImage, 0.5)
        Dim newSchScreen As New SchemeScreen(tmpSchemeScreen.Name, newImage, tmpSchemeScreen.Width, tmpSchemeScreen.Height)
        ' The copy gets the same original size and the same current size, so
        ' GetCurrentFloorPlanSizePercent returns the on-screen zoom for it. Without this line the
        ' sign scaling below would use the wrong ratio.
        newSchScreen.OriginalSize = tmpSchemeScreen.OriginalSize


        Dim isControlBased As Boolean = False

        For Each pt As LuminaireSign In tmpSchemeScreen.Controls.OfType(Of LuminaireSign)

            Dim newItem As New LuminaireSign(pt.Luminaire)
            newItem.Location = pt.Location
            ' New signs are scaled by the plan's zoom percent. At 150%, a sign created at 20x20
            ' becomes 30x30. Locations are copied unscaled because they already match the plan's
            ' current size.
            newItem.Size = New Size(newItem.Size.Width * (GetCurrentFloorPlanSizePercent(newSchScreen) / 100), newItem.Size.Height * (GetCurrentFloorPlanSizePercent(newSchScreen) / 100))
            newSchScreen.Controls.Add(newItem)

            If isControlBased Then
                Dim imgtoAssign As Image = newItem.LuminOkImage

                Select Case pt.State
                    Case GenDef.LuminaireSignState.Fault
                        imgtoAssign = My.Resources.luminSign_Red
                    Case GenDef.LuminaireSignState.Emergency
                        imgtoAssign = My.Resources.luminSign_Yellow
                    Case GenDef.LuminaireSignState.Test
                        imgtoAssign = My.Resources.luminSign_Blue
                    Case Else
                        imgtoAssign = newItem.LuminOkImage
                End Select

                ' The control just added is the last LuminaireSign in the collection, so this sets
                ' the image on newItem.
                newSchScreen.Controls.OfType(Of LuminaireSign).Last.Image = imgtoAssign
            Else
                newSchScreen.Controls.OfType(Of LuminaireSign).Last.Image = newItem.LuminOkImage
            End If


        Next


        newSchScreen.BackColor = Color.White
        Dim bm As New Bitmap(newSchScreen.Width, newSchScreen.Height)
        ' The copy is never shown. DrawToBitmap renders it off screen at its current pixel size.
        newSchScreen.DrawToBitmap(bm, newSchScreen.ClientRectangle)
        ' This changes only the DPI metadata stored in the bitmap. The pixel count stays the same.
        bm.SetResolution(400, 400)

        Dim pct As New PictureBox
        pct.SizeMode = PictureBoxSizeMode.Zoom
        ' The frame leaves margins on the page: 90 units narrower and 100 shorter than the page
        ' bounds. Zoom mode fits the plan inside it and keeps its aspect ratio.
        pct.Size = New Size(e.PageBounds.Size.Width - 90, e.PageBounds.Size.Height - 100)
        pct.BackColor = Color.LightGray
        pct.BorderStyle = BorderStyle.FixedSingle

        pct.Image = bm

        Dim bm2 As New Bitmap(pct.Width, pct.Height)
        ' Renders the picture box, including its gray background and border, into a second bitmap
        ' so the scaled plan can be drawn onto the printer graphics.
        pct.DrawToBitmap(bm2, New Rectangle(pct.Location, pct.Size))

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        Dim fnt As New Font(My.Resources.FontFamilyNameMain, 16)
        Dim br As New SolidBrush(Color.Black)
        Dim point As New Point(30, 0)
        Dim stringSize As Size = TextRenderer.MeasureText(newSchScreen.Name, fnt)

        e.Graphics.DrawString(newSchScreen.Name, fnt, br, point)
        ' The image starts 10 units below the measured height of the title, at the same left
        ' offset of 30 as the title.
        e.Graphics.DrawImage(bm2, New Point(30, stringSize.Height + 10))
        pct.Dispose()
        bm.Dispose()
        bm2.Dispose()
        fnt.Dispose()
        br.Dispose()
        newSchScreen.Dispose()
        If newImage IsNot Nothing Then newImage.Dispose()

        ' After the last tab, the index is reset to 0 so the next print job starts at the first
        ' tab again. Otherwise the print document requests another page and this handler runs
        ' again.
        If IndexFloorPlanToPrint = tbcFloorPlans.TabPages.Count Then
            e.HasMorePages = False
            IndexFloorPlanToPrint = 0
        Else
            e.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Returns a new bitmap the size of imgPic, with each pixel's alpha multiplied by imgOpac. In a
    ''' default ColorMatrix, Matrix33 is the alpha scale and the rest is identity, so 0.5 halves
    ''' alpha and leaves colour unchanged. The caller owns the result and must dispose it.
    ''' </summary>
    Public Shared Function SetImgOpacity(ByVal imgPic As Image, ByVal imgOpac As Single) As Image
        Dim bmp As New Bitmap(imgPic.Width, imgPic.Height)
        Dim gfx As Graphics = Graphics.FromImage(bmp)
        Dim colorMtx As New ColorMatrix()
        Dim imgAttribute As New ImageAttributes()
        colorMtx.Matrix33 = imgOpac
        imgAttribute.SetColorMatrix(colorMtx, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)

        gfx.DrawImage(imgPic, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, imgPic.Width, imgPic.Height, GraphicsUnit.Pixel, imgAttribute)
        gfx.Dispose()
        imgAttribute.Dispose()

        Return bmp
    End Function

#End Region

#Region "Main Tab Keydown Eventhandler to disable the arrow keys (avoiding selecting tabchanged event)"
    ''' <summary>
    ''' Arrow, Home and End keys normally switch tabs in a TabControl. Here they are swallowed only
    ''' while the tab strip itself has focus, so the same keys still work in controls inside the
    ''' pages.
    ''' </summary>
    Private Sub HandleNavigationKeys(sender As Object, e As KeyEventArgs) Handles tbcMainTabs.KeyDown

        Dim key As Integer = e.KeyValue

        If (e.KeyCode = Keys.Home) Or (e.KeyCode = Keys.End) Or (e.KeyCode = Keys.Left) Or (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Right) Or (e.KeyCode = Keys.Down) Then
            If Me.ActiveControl Is tbcMainTabs Then e.Handled = True
        End If

    End Sub
#End Region

#Region "ZOOM Buttons"

    Private Sub ShowReceivedEventLuminaire(sender As Object, e As EventArgs) Handles btnEventDetailsShowInFloorPlan.Click

        Dim ev As ReceivedEvent = TryCast(tabEventDetails.Tag, ReceivedEvent)
        ' The hex-digit check comes before Convert.ToUInt32, so a non-hex UID never reaches the
        ' parser. For example, UID "1A2B" becomes address 6699.
        If ev IsNot Nothing AndAlso IsAllHexDigits(ev.UID) Then
            Dim LumAddress As UInteger = Convert.ToUInt32(ev.UID, 16)
            SelectLuminaireByAddress(LumAddress)
        End If

    End Sub

    ''' <summary>
    ''' Shows the luminaire currently held in the details grid's Tag on its floor plan, or shows a
    ''' message when no luminaire is set.
    ''' </summary>
    Private Sub LocateSelectedLuminaire(sender As Object, e As EventArgs) Handles btnLumDetailsShowInFloorPlan.Click

        Dim lum As WLessLuminaire = TryCast(DGVLumDetails.Tag, WLessLuminaire)
        If lum Is Nothing Then
            MessageBox.Show(My.Resources.msgLuminaireNotSetFailure)
            Exit Sub
        End If

        SelectLuminaireByAddress(lum.Address)

    End Sub

    ''' <summary>
    ''' Switches to the floor-plans tab and the page holding the address, marks the first sign with
    ''' that address as selected and scrolls it into view. Nothing happens when no tab page is
    ''' found.
    ''' </summary>
    Private Sub SelectLuminaireByAddress(addrHex As UInteger)

        Dim tmpTab As TabPage = FindTabPageByLuminaire(addrHex)

        If tmpTab IsNot Nothing Then
            ShowFloorPlansTab()
            tbcFloorPlans.SelectedTab = tmpTab
            Dim tmpSchemeScreen As SchemeScreen = tmpTab.Controls.OfType(Of SchemeScreen).First
            For Each pt As LuminaireSign In tmpSchemeScreen.Controls.OfType(Of LuminaireSign)

                If pt.Luminaire.Address = addrHex Then
                    pt.IsSelected = True

                    tmpTab.ScrollControlIntoView(pt)

                    Exit Sub
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Only reports a missing luminaire in the details grid Tag; it has no Handles clause.
    ''' </summary>
    Private Sub CheckLuminaireSelection(sender As Object, e As EventArgs)

        If TypeOf (DGVLumDetails.Tag) IsNot WLessLuminaire Then
            MessageBox.Show(My.Resources.msgLuminaireNotSetFailure)
            Exit Sub
        End If

    End Sub

    Private Sub ZoomInFloorPlan(sender As Object, e As EventArgs) Handles btnFloorPlansSizePlus10.Click

        If tbcFloorPlans.TabPages.Count > 0 Then
            Dim tmpSchemeScreen As SchemeScreen = tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First
            If tmpSchemeScreen IsNot Nothing Then
                ' The step can be rejected inside ApplyFloorPlanZoom. The label is always
                ' recomputed from the real size, so it shows the unchanged percent in that case.
                ApplyFloorPlanZoom(tmpSchemeScreen, 10)
                lblFloorPlansCurrentPlanZoomLevel.Text = GetCurrentFloorPlanSizePercent(tmpSchemeScreen) & My.Resources.txtZoomLevelPercent
            End If
        End If

    End Sub

    Private Sub ZoomOutFloorPlan(sender As Object, e As EventArgs) Handles btnFloorPlansSizeMinus10.Click

        If tbcFloorPlans.TabPages.Count > 0 Then
            Dim tmpSchemeScreen As SchemeScreen = tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First
            If tmpSchemeScreen IsNot Nothing Then
                ApplyFloorPlanZoom(tmpSchemeScreen, -10)
                lblFloorPlansCurrentPlanZoomLevel.Text = GetCurrentFloorPlanSizePercent(tmpSchemeScreen) & My.Resources.txtZoomLevelPercent
            End If
        End If

    End Sub

    ''' <summary>
    ''' Zoom is relative to OriginalSize, not to the current size, so repeated steps do not build up
    ''' rounding error. From 100% on a 1000x800 plan, +10 gives 110% and a size of 1100x880. A
    ''' target outside 10..200 is ignored, so at 200% a further +10 does nothing. The Double
    ''' products are rounded when assigned to Integer.
    ''' </summary>
    Private Sub ApplyFloorPlanZoom(ByRef sscr As SchemeScreen, percentStep As Integer)
        Dim cprcnt As Integer = GetCurrentFloorPlanSizePercent(sscr) + percentStep
        If cprcnt < 10 Or cprcnt > 200 Then Exit Sub
        Dim newW As Integer = (cprcnt / 100) * sscr.OriginalSize.Width
        Dim newH As Integer = (cprcnt / 100) * sscr.OriginalSize.Height
        sscr.Size = New Size(newW, newH)
    End Sub

    Private Sub RefreshFloorPlanZoom(sender As Object, e As EventArgs) Handles tbcFloorPlans.SelectedIndexChanged
        UpdateZoomControls()
    End Sub

    ''' <summary>
    ''' Runs when the selected floor-plan tab changes, and keeps the zoom buttons and label in step
    ''' with the selected plan, or disables them when no tab is selected.
    ''' </summary>
    Private Sub UpdateZoomControls()

        If tbcFloorPlans.SelectedIndex > -1 Then
            Dim tmpSchemeScreen As SchemeScreen = tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First
            If tmpSchemeScreen IsNot Nothing Then
                ' SetZoomControlsEnabled overwrites the label text, so the percent text must be
                ' set after it. Reversing these lines would blank the label.
                SetZoomControlsEnabled(True)
                lblFloorPlansCurrentPlanZoomLevel.Text =
                              GetCurrentFloorPlanSizePercent(tmpSchemeScreen) & My.Resources.txtZoomLevelPercent

            Else
                SetZoomControlsEnabled(False)
            End If

        Else
            SetZoomControlsEnabled(False)
        End If
    End Sub

    ''' <summary>
    ''' Derives zoom from area: sqrt(current area / original area) * 100. A 1100x880 plan with a
    ''' 1000x800 original gives sqrt(1.21) = 1.1, so 110. On an exception, such as a zero original
    ''' area making Convert.ToInt32 overflow, it shows a toast, logs the error and returns Integer's
    ''' default of 0.
    ''' </summary>
    Public Function GetCurrentFloorPlanSizePercent(scr As SchemeScreen) As Integer

        Try
            Dim curArea As Double = scr.Width * scr.Height
            Dim originalArea As Double = scr.OriginalSize.Width * scr.OriginalSize.Height
            Return Convert.ToInt32(Math.Sqrt(curArea / originalArea) * 100)

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(My.Resources.txtOsmEmpty, String.Concat(ex.Message, vbCrLf, ex.StackTrace))
        End Try
    End Function

    ''' <summary>
    ''' Also resets the zoom label text, so callers that enable the controls must write the percent
    ''' afterwards.
    ''' </summary>
    Private Sub SetZoomControlsEnabled(enabled As Boolean)
        lblFloorPlansCurrentPlanZoomLevel.Enabled = enabled
        lblFloorPlansZoomTitle.Enabled = enabled
        btnFloorPlansSizePlus10.Enabled = enabled
        btnFloorPlansSizeMinus10.Enabled = enabled
        lblFloorPlansCurrentPlanZoomLevel.Text = My.Resources.txtOsmEmpty
    End Sub

#End Region

#Region "Row Paiting of Device Tables (loaded elsewhere)"

    Private Sub DrawOtherDevicePostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles dgvOtherDevices.RowPostPaint

        Try
            ' Painting runs inside the grid's paint cycle, so failures are shown as a toast and
            ' logged instead of being thrown out of the event.
            PaintRowHeaderNumber(dgvOtherDevices, e)
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(My.Resources.txtOsmEmpty, String.Concat(ex.Message, vbCrLf, ex.StackTrace))
        End Try

    End Sub

#End Region

#Region "Add and Edit extenders and WirelessIOs"

    Private Sub AddOtherDevice(sender As Object, e As EventArgs) Handles ovlOtherDevsAddExtender.Click
        ' The add handlers pass Nothing as the device, while the edit handler passes the selected
        ' one, and the kind argument selects which device type is inserted.
        ShowInsertPoint(Nothing, DeviceKind.OtherDevice)
    End Sub

    Private Sub AddWirelessIO(sender As Object, e As EventArgs)
        ShowInsertPoint(Nothing, DeviceKind.WirelessIO)

    End Sub

    Private Sub EditSelectedOtherDevice(sender As Object, e As EventArgs) Handles ovlOtherDevsEditExtender.Click

        If dgvOtherDevices.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        ' The row Tag may hold either device type. An Extender is tried first, then a WirelessIO.
        ' A Tag that is neither shows a message and stops.
        Dim tmpeExtender As Extender = TryCast(dgvOtherDevices.SelectedRows(0).Tag, Extender)
        If tmpeExtender Is Nothing Then
            Dim tmpeWirelessIO As WirelessIO = TryCast(dgvOtherDevices.SelectedRows(0).Tag, WirelessIO)
            If tmpeWirelessIO Is Nothing Then
                MessageBox.Show(My.Resources.msgExtenderNotSetFailure)
                Exit Sub
            End If

            'Its a WirelessIO
            ShowInsertPoint(tmpeWirelessIO, DeviceKind.WirelessIO)
            Exit Sub
        End If

        'Continue if its an extender
        ShowInsertPoint(tmpeExtender, DeviceKind.Extender)

    End Sub

#End Region

#Region "Settings Tab Handlers"

    ''' <summary>
    ''' Enables the function-test Set button when either the day index or the time differs from the
    ''' stored settings. The handlers for each settings group differ only in which field they check
    ''' first. Every field is compared before the button is disabled, so the order does not change
    ''' the result.
    ''' </summary>
    Private Sub CheckFunctionTestDayFirst(sender As Object, e As EventArgs) Handles cboxSettingsFunctionTestDayInterval.SelectedIndexChanged
        Dim index As Integer = cboxSettingsFunctionTestDayInterval.SelectedIndex
        Dim time As Date = dtSettingsFunctionTestTimeInterval.Value

        If (MasterPanel1.Settings.FunctionTest_Interval_Day <> index) Then
            btnSettingsFunctionTestSet.Enabled = True
            Exit Sub
        End If
        ' Date.Compare compares the full value down to ticks. A time picker whose date part or
        ' seconds differ from the stored value therefore counts as a change.
        If (Date.Compare(time, MasterPanel1.Settings.FunctionTest_Interval_Time) <> 0) Then
            btnSettingsFunctionTestSet.Enabled = True
            Exit Sub
        End If
        btnSettingsFunctionTestSet.Enabled = False
    End Sub

    Private Sub CheckFunctionTestTimeFirst(sender As Object, e As EventArgs) Handles dtSettingsFunctionTestTimeInterval.ValueChanged

        Dim index As Integer = cboxSettingsFunctionTestDayInterval.SelectedIndex
        Dim time As Date = dtSettingsFunctionTestTimeInterval.Value

        If (Date.Compare(time, MasterPanel1.Settings.FunctionTest_Interval_Time) <> 0) Then
            btnSettingsFunctionTestSet.Enabled = True
            Exit Sub
        End If
        If (MasterPanel1.Settings.FunctionTest_Interval_Day <> index) Then
            btnSettingsFunctionTestSet.Enabled = True
            Exit Sub
        End If

        btnSettingsFunctionTestSet.Enabled = False
    End Sub

    ''' <summary>
    ''' Same rule for capacity test 1: Set is enabled if the enabled flag, the date or the time
    ''' differs from MasterPanel1.Settings. The date and time handlers below repeat these three
    ''' checks in another order.
    ''' </summary>
    Private Sub CheckCapacityTest1EnabledFirst(sender As Object, e As EventArgs) Handles chkSettingsCapacityTestEnabled1.CheckedChanged
        Dim enabled As Boolean = chkSettingsCapacityTestEnabled1.Checked
        Dim day As Date = dtSettingsCapacityTestDate1.Value
        Dim time As Date = dtSettingsCapacityTestTime1.Value

        If (enabled <> MasterPanel1.Settings.CapacityTest1_Enabled) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If
        If (Date.Compare(day, MasterPanel1.Settings.CapacityTest1_Day) <> 0) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If
        If (Date.Compare(time, MasterPanel1.Settings.CapacityTest1_Time) <> 0) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If

        btnSettingsCapacityTest1Set.Enabled = False
    End Sub

    Private Sub CheckCapacityTest1DateFirst(sender As Object, e As EventArgs) Handles dtSettingsCapacityTestDate1.ValueChanged
        Dim enabled As Boolean = chkSettingsCapacityTestEnabled1.Checked
        Dim day As Date = dtSettingsCapacityTestDate1.Value
        Dim time As Date = dtSettingsCapacityTestTime1.Value

        If (Date.Compare(day, MasterPanel1.Settings.CapacityTest1_Day) <> 0) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If
        If (enabled <> MasterPanel1.Settings.CapacityTest1_Enabled) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If
        If (Date.Compare(time, MasterPanel1.Settings.CapacityTest1_Time) <> 0) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If

        btnSettingsCapacityTest1Set.Enabled = False
    End Sub

    Private Sub CheckCapacityTest1TimeFirst(sender As Object, e As EventArgs) Handles dtSettingsCapacityTestTime1.ValueChanged
        Dim enabled As Boolean = chkSettingsCapacityTestEnabled1.Checked
        Dim day As Date = dtSettingsCapacityTestDate1.Value
        Dim time As Date = dtSettingsCapacityTestTime1.Value

        If (Date.Compare(time, MasterPanel1.Settings.CapacityTest1_Time) <> 0) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If
        If (enabled <> MasterPanel1.Settings.CapacityTest1_Enabled) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If
        If (Date.Compare(day, MasterPanel1.Settings.CapacityTest1_Day) <> 0) Then
            btnSettingsCapacityTest1Set.Enabled = True
            Exit Sub
        End If

        btnSettingsCapacityTest1Set.Enabled = False
    End Sub

    ''' <summary>
    ''' Capacity test 2 repeats the test 1 logic against its own controls and the CapacityTest2
    ''' settings.
    ''' </summary>
    Private Sub CheckCapacityTest2EnabledFirst(sender As Object, e As EventArgs) Handles chkSettingsCapacityTestEnabled2.CheckedChanged
        Dim enabled As Boolean = chkSettingsCapacityTestEnabled2.Checked
        Dim day As Date = dtSettingsCapacityTestDate2.Value
        Dim time As Date = dtSettingsCapacityTestTime2.Value

        If (enabled <> MasterPanel1.Settings.CapacityTest2_Enabled) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If
        If (Date.Compare(day, MasterPanel1.Settings.CapacityTest2_Day) <> 0) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If
        If (Date.Compare(time, MasterPanel1.Settings.CapacityTest2_Time) <> 0) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If

        btnSettingsCapacityTest2Set.Enabled = False
    End Sub

    Private Sub CheckCapacityTest2DateFirst(sender As Object, e As EventArgs) Handles dtSettingsCapacityTestDate2.ValueChanged
        Dim enabled As Boolean = chkSettingsCapacityTestEnabled2.Checked
        Dim day As Date = dtSettingsCapacityTestDate2.Value
        Dim time As Date = dtSettingsCapacityTestTime2.Value

        If (Date.Compare(day, MasterPanel1.Settings.CapacityTest2_Day) <> 0) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If
        If (enabled <> MasterPanel1.Settings.CapacityTest2_Enabled) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If
        If (Date.Compare(time, MasterPanel1.Settings.CapacityTest2_Time) <> 0) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If

        btnSettingsCapacityTest2Set.Enabled = False
    End Sub

    Private Sub CheckCapacityTest2TimeFirst(sender As Object, e As EventArgs) Handles dtSettingsCapacityTestTime2.ValueChanged
        Dim enabled As Boolean = chkSettingsCapacityTestEnabled2.Checked
        Dim day As Date = dtSettingsCapacityTestDate2.Value
        Dim time As Date = dtSettingsCapacityTestTime2.Value

        If (Date.Compare(time, MasterPanel1.Settings.CapacityTest2_Time) <> 0) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If
        If (enabled <> MasterPanel1.Settings.CapacityTest2_Enabled) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If
        If (Date.Compare(day, MasterPanel1.Settings.CapacityTest2_Day) <> 0) Then
            btnSettingsCapacityTest2Set.Enabled = True
            Exit Sub
        End If

        btnSettingsCapacityTest2Set.Enabled = False
    End Sub

#End Region

#Region "Tech Info and Telephone (Info Technicians Tab)"

    Private Sub CheckTechInfoChanged(sender As Object, e As EventArgs) Handles txtoskInfoTechInfoValue.TextChanged

        ' Whitespace around the text is trimmed before comparing. Because of Option Compare Text,
        ' a change in letter case alone leaves Set disabled.
        If (txtoskInfoTechInfoValue.Text.Trim <> MasterPanel1.TechInfo) Then
            btnInfoTechInfoSet.Enabled = True
        Else
            btnInfoTechInfoSet.Enabled = False

        End If
    End Sub

    Private Sub CheckTechTelephoneChanged(sender As Object, e As EventArgs) Handles txtoskInfoTechTelephoneValue.TextChanged

        ' Same rule as the tech info field: trimmed and case-insensitive against
        ' MasterPanel1.TechTelephone.
        If (txtoskInfoTechTelephoneValue.Text.Trim <> MasterPanel1.TechTelephone) Then
            btnInfoTechTelephoneSet.Enabled = True
        Else
            btnInfoTechTelephoneSet.Enabled = False

        End If
    End Sub
#End Region

#Region "Delete Extender or WirelessIO"
    ''' <summary>
    ''' Deletes the selected extender or WirelessIO after confirmation. Only a Yes answer proceeds;
    ''' No and Cancel both leave everything unchanged. The device is found by address in the first
    ''' gateway that has it, its timeout timer is stopped and it is removed from that gateway's
    ''' list. The grid row is removed afterwards.
    ''' </summary>
    Private Sub RemoveSelectedOtherDevice(sender As Object, e As EventArgs) Handles ovlOtherDevsDeleteExtender.Click

        If dgvOtherDevices.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        Dim tmpeExtender As Extender = TryCast(dgvOtherDevices.SelectedRows(0).Tag, Extender)
        If tmpeExtender Is Nothing Then
            'Check if it is a WirelessIO
            Dim tmpeWirelessIO As WirelessIO = TryCast(dgvOtherDevices.SelectedRows(0).Tag, WirelessIO)
            If tmpeWirelessIO Is Nothing Then
                MessageBox.Show(My.Resources.msgExtenderNotSetFailure)
                Exit Sub
            End If

            'Its a WirelessIO, confirm delete
            If MessageBox.Show(String.Format(Support.AppStrings.RQ(), My.Resources.msgAreYouSureToRemoveWirelessIOWithName, tmpeWirelessIO.Name, tmpeWirelessIO.Address.ToString(Support.AppStrings.JP())),
                 My.Resources.titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' The persistent status manager is suspended around the whole removal and released
                ' once the grid row is gone.
                PersistentStatusManager1.Suspend()
                For Each gw As Gateway In MasterPanel1.Gateways
                    Dim foundExtenderInGw As WirelessIO = gw.WirelessIOs.Find(Function(c) (c.Address = tmpeWirelessIO.Address))
                    If foundExtenderInGw Is Nothing Then Continue For

                    'If here then we found it
                    foundExtenderInGw.tmrIncrementTimeoutCounter.Stop()

                    PersistentStatusManager1.Suspend()
                    gw.WirelessIOs.Remove(foundExtenderInGw)
                    PersistentStatusManager1.Release()
                    Exit For
                Next
                ' The row is removed even when no gateway held a matching address.
                dgvOtherDevices.Rows.Remove(dgvOtherDevices.SelectedRows(0))
                PersistentStatusManager1.Release()
            End If

            Exit Sub
        End If

        'Continue if its an extender
        If MessageBox.Show(String.Format(Support.AppStrings.RQ(), My.Resources.msgAreYouSureToRemoveExtenderWithName, tmpeExtender.Name, tmpeExtender.Address.ToString(Support.AppStrings.JP())),
                 My.Resources.titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then

            PersistentStatusManager1.Suspend()
            For Each gw As Gateway In MasterPanel1.Gateways
                Dim foundExtenderInGw As Extender = gw.Extenders.Find(Function(c) (c.Address = tmpeExtender.Address))
                If foundExtenderInGw Is Nothing Then Continue For

                'If here then we found it
                foundExtenderInGw.tmrIncrementTimeoutCounter.Stop()

                PersistentStatusManager1.Suspend()
                gw.Extenders.Remove(foundExtenderInGw)
                PersistentStatusManager1.Release()
                Exit For
            Next
            dgvOtherDevices.Rows.Remove(dgvOtherDevices.SelectedRows(0))
            PersistentStatusManager1.Release()
        End If
    End Sub

#End Region

#Region "Gateway Cyclic Status Refresh of GUI after a message is received from Gateway"

    ''' <summary>
    ''' Copies the received fields into the gateway's existing status object instead of replacing
    ''' it, so anything already holding gw.Status sees the new values. A status object is created on
    ''' the first message. Failures are shown as a toast and logged rather than thrown.
    ''' </summary>
    Private Sub CopyGatewayStatus(ByVal gw As Gateway, ByVal newData As GatewayRTStatus)
        Try
            If (gw.Status Is Nothing) Then
                gw.Status = New GatewayRTStatus
            End If

            Dim tmpStatus = gw.Status
            tmpStatus.Last_status_received_timestamp = newData.Last_status_received_timestamp
            tmpStatus.Gateway_Type_Hex = newData.Gateway_Type_Hex
            tmpStatus.RFChannel_Hex = newData.RFChannel_Hex
            tmpStatus.Module_Version_High_Hex = newData.Module_Version_High_Hex
            tmpStatus.Module_Version_Low_Hex = newData.Module_Version_Low_Hex
            tmpStatus.Gateway_Version_High_Hex = newData.Gateway_Version_High_Hex
            tmpStatus.Gateway_Version_Low_Hex = newData.Gateway_Version_Low_Hex
            tmpStatus.Module_Type_And_Flags_Hex = newData.Module_Type_And_Flags_Hex

            tmpStatus.TimeToSend_Hex = newData.TimeToSend_Hex
            tmpStatus.SID3_Hex = newData.SID3_Hex
            tmpStatus.SID2_Hex = newData.SID2_Hex
            tmpStatus.SID1_Hex = newData.SID1_Hex
            tmpStatus.SID0_Hex = newData.SID0_Hex

            tmpStatus.SID3_togo_Hex = newData.SID3_togo_Hex
            tmpStatus.SID2_togo_Hex = newData.SID2_togo_Hex
            tmpStatus.SID1_togo_Hex = newData.SID1_togo_Hex
            tmpStatus.SID0_togo_Hex = newData.SID0_togo_Hex
            tmpStatus.RFChannel_togo_Hex = newData.RFChannel_togo_Hex
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(My.Resources.txtOsmEmpty, String.Concat(ex.Message, vbCrLf, ex.StackTrace))
        End Try

    End Sub

#End Region

#Region "Write to FTDI device by serial number"

    ''' <summary>
    ''' Sends the first length bytes of msg to every open FTDI device whose serial number matches
    ''' FTDIserialNumber, case-insensitively. Closed or missing wrapper slots are skipped.
    ''' </summary>
    Private Sub WriteToFtdiBySerial(ByVal FTDIserialNumber As String, ByRef msg As Byte(), ByVal length As Integer)

        For currentUSBindex As Integer = 0 To FTDIwrapper.Length - 1
            If FTDIwrapper(currentUSBindex) Is Nothing OrElse Not FTDIwrapper(currentUSBindex).IsOpen Then Continue For

            Dim serialNumber As String = My.Resources.txtOsmEmpty

            Try
                ' If reading the serial number throws, the exception is ignored and serialNumber
                ' keeps its initial value. Usually that value does not match, so the device is
                ' skipped.
                FTDIwrapper(currentUSBindex).GetSerialNumber(serialNumber)
            Catch ex As Exception
                ' Due to threading isues maybe
            End Try

            If (FTDIserialNumber <> serialNumber) Then Continue For

            ' Write bytes to USB device
            Dim bytesWritten As UInteger
            FT_status = FTDIwrapper(currentUSBindex).Write(msg, length, bytesWritten)
            Dim messageToLog As String = My.Resources.txtOsmEmpty

            ' Builds the log text from each sent byte formatted with the shared format string. It
            ' is used only in the success log.
            For i = 0 To length - 1
                messageToLog &= msg(i).ToString(Support.AppStrings.Js())
            Next

            ' A failed write logs an error and stops the whole loop. A successful write logs the
            ' TX bytes and goes on to any further device with the same serial.
            If (FT_status <> FTD2XX_NET.FTDI.FT_STATUS.FT_OK) Then

                LogWriter1.WriteToErrorsLog(My.Resources.txtWarningTitleLogError,
                                            My.Resources.msgFtdi_write_data_failed)
                Exit Sub
            Else
                LogWriter1.WriteTo_TX_CommLog(serialNumber, messageToLog)
            End If

        Next


    End Sub

#End Region

#Region "Change Admin Pass"

    ''' <summary>
    ''' The salt and hashed password from the dialog are stored only when the dialog reports a
    ''' successful close. The form is disposed whichever way it was closed.
    ''' </summary>
    Private Sub ChangeAdminPassword(sender As Object, e As EventArgs) Handles btnSettingsChangeAdminPass.Click

        Dim frm As New frmChangeAdminPass()
        frm.ShowDialog()

        If frm.ClosedSuccessfully Then
            MasterPanel1.AdminSalt = frm.NewSalt
            MasterPanel1.AdminPasswordHashed = frm.NewPass

            MessageBox.Show(My.Resources.msgAdminPassChangedSuccess, My.Resources.titleInfo, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        frm.Dispose()

    End Sub

#End Region

#Region "Installation Wizard"

    Private Sub RunInstallationWizard(sender As Object, e As EventArgs) Handles ovlOtherOptsInstallWizard.Click

        Dim frm As New frmInstallationWizard()
        ' Scheduled tests are paused while the modal wizard is open and re-enabled when it closes.
        tmrPerformScheduledTests.Enabled = False
        frm.ShowDialog()
        tmrPerformScheduledTests.Enabled = True
        frm.Dispose()

    End Sub
#End Region

#Region "Clear allocated controls in FloorPlans Tabs"

    ''' <summary>
    ''' Runs when a tab page leaves the floor-plans TabControl. If the page's Tag is Nothing, each
    ''' luminaire sign is detached and its luminaire is returned to the available-luminaires grid as
    ''' a row. If the Tag equals the resource tag string, the Tag is cleared and the signs are left
    ''' in place.
    ''' </summary>
    Private Sub OnFloorPlanTabControlRemoved(sender As Object, e As ControlEventArgs) Handles tbcFloorPlans.ControlRemoved

        Dim tabpg As TabPage = TryCast(e.Control, TabPage)

        If tabpg Is Nothing Then Exit Sub
        Dim plan As SchemeScreen = tabpg.Controls.OfType(Of SchemeScreen).First

        If plan Is Nothing Then Exit Sub


        If tabpg.Tag Is Nothing Then
            ' The loop runs backwards because each pass removes a sign from plan.Controls.
            ' Counting down keeps ElementAt(i) pointing at a sign that is still present. With 3
            ' signs, i runs 2, 1, 0.
            For i As Integer = plan.Controls.OfType(Of LuminaireSign).Count - 1 To 0 Step -1
                Dim lum As LuminaireSign = plan.Controls.OfType(Of LuminaireSign).ElementAt(i)

                If lum Is Nothing Then
                    MessageBox.Show(My.Resources.msgErrorRemovingLuminaireSign)
                    Continue For
                End If

                lum.tmrBlinkIcon.Stop()
                ' Handlers are detached while lum.Parent is still the plan. After
                ' plan.Controls.Remove, Parent would be Nothing and this line could not reach it.
                RemoveHandler lum.Parent.SizeChanged, AddressOf lum.Parent_SizeChanged
                RemoveHandler lum.Luminaire.PropertyChanged, AddressOf lum.thepropChanged


                'Restore the luminaire in the lum list
                Dim row As New DataGridViewRow
                row.CreateCells(DGVavailableLuminaires)
                ' The row text is built from the luminaire's address and name, so the luminaire
                ' appears in the available list again.
                row.Cells(0).Value = String.Format(My.Resources.txtLuminaireInTable, lum.Luminaire.Address.ToString(Support.AppStrings.JP()), lum.Luminaire.Name)
                row.Tag = lum.Luminaire
                ' Row must have the exact same height as the GridRowTemplate to avoid overlapping
                row.Height = DGVavailableLuminaires.RowTemplate.Height
                DGVavailableLuminaires.Rows.Add(row)

                plan.Controls.Remove(lum)
            Next
            Exit Sub
        End If


        Dim tpgTag As String = TryCast(tabpg.Tag, String)
        ' A page tagged with the resource tag string gets its Tag cleared, so a later removal of
        ' the same page takes the sign-clearing path above.
        If tpgTag IsNot Nothing AndAlso tpgTag = My.Resources.txtFloorPlansOriginalTag Then
            tabpg.Tag = Nothing
        End If

    End Sub

#End Region

End Class
End Namespace
