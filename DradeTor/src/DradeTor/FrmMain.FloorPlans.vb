' Handles the floor-plans area of the main form, where each floor plan is a tab holding a
' SchemeScreen with LuminaireSign controls placed on it. Checking the draw box switches the form
' cursor to a cross; that cross cursor is the marker of draw mode, and clicks on the grid, on
' other controls or leaving the tab end the mode. Full-screen mode stores a ControlLayout in
' dbpFloorPlansContainer.Tag, and its presence decides whether the button enters or exits full
' screen. The insert form serves both new and existing plans: tabInsertFloorPlan.Tag holds the tab
' being edited, and newFloorPlanBackground carries the picked image until OK is pressed. Option
' Compare Text makes string comparisons here, such as the control-name checks, ignore case.
Option Compare Text
Imports System.IO
Imports App
Imports DradeTor.MasterPanel

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "     Floor Final Luminaire Scheme"

    ''' <summary>
    ''' Scans every floor-plan tab and takes the first SchemeScreen on each. First throws if a tab
    ''' has no SchemeScreen. The scan returns True at the first sign whose luminaire Address equals
    ''' LumID, and False when no tab matches or there are no tabs.
    ''' </summary>
    Private Function HasLuminaireSign(LumID As UInteger) As Boolean
        For Each TBP As TabPage In tbcFloorPlans.TabPages
            Dim LuminsOnSS As List(Of LuminaireSign) = TBP.Controls.OfType(Of SchemeScreen).First().Controls.OfType(Of LuminaireSign).ToList()
            If LuminsOnSS.FindIndex(Function(x) x.Luminaire.Address = LumID) > -1 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Uses the same lookup as HasLuminaireSign but returns the matching tab, or Nothing when no
    ''' sign has that address.
    ''' </summary>
    Private Function FindTabPageByLuminaire(luminID As UInteger) As TabPage
        For Each TBP As TabPage In tbcFloorPlans.TabPages
            Dim LuminsOnSS As List(Of LuminaireSign) = TBP.Controls.OfType(Of SchemeScreen).First().Controls.OfType(Of LuminaireSign).ToList()
            If LuminsOnSS.FindIndex(Function(x) x.Luminaire.Address = luminID) > -1 Then
                Return TBP
            End If
        Next
        Return Nothing
    End Function

#End Region

    Private Sub UpdateSystemDateTime(sender As Object, e As EventArgs) Handles tmrUpdateCurrentDatetime.Tick
        ' Passing the current culture's DateTimeFormatInfo as the format provider gives that
        ' culture's general date and time pattern on each tick.
        Dim DTFI As Globalization.DateTimeFormatInfo = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        lblSystemDateTime.Text = Date.Now.ToString(DTFI)
    End Sub

#Region "          Floor Plans Settings"

    Private Sub OnAddNewFloorPlanClick(sender As Object, e As EventArgs) Handles ovlFloorPlansAddNewFloor.Click
        ShowInsertFloorPlanTab(Nothing)
    End Sub

    Private Sub OnDeleteFloorPlanClick(sender As Object, e As EventArgs) Handles ovlFloorPlansDeleteFloor.Click
        ' SelectedIndex is -1 when there are no tabs, so this guard keeps SelectedTab from being
        ' used while it is Nothing. Only Yes deletes; No and Cancel both keep the plan.
        If tbcFloorPlans.SelectedIndex >= 0 Then
            If Windows.Forms.MessageBox.Show(EventTextMapper.msgRUsureDeleteFloorPlan & tbcFloorPlans.SelectedTab.Text & QuestionMark, EventTextMapper.titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                EventTextMapper.RemoveFloorPlanTab(tbcFloorPlans.SelectedTab)
            End If
        End If
    End Sub

    Private Sub OnAvailableLuminairesCellMouseClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVavailableLuminaires.CellContentClick
        ' The cross cursor means draw mode is on. Unchecking the box raises its CheckedChanged,
        ' which restores the default cursor.
        If Cursor = Cursors.Cross Then
            chkDrawLuminSign.Checked = False
        End If
    End Sub

    Private Sub OnAvailableLuminairesCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVavailableLuminaires.CellClick
        ' CellClick also fires for clicks outside the cell content, so together with
        ' CellContentClick any click in the grid ends draw mode.
        If Cursor = Cursors.Cross Then
            chkDrawLuminSign.Checked = False
        End If
    End Sub

    Private Sub OnDrawLuminSignCheckedChanged(sender As Object, e As EventArgs) Handles chkDrawLuminSign.CheckedChanged
        ' Checking the box with no row selected is undone at once. Setting Checked to False raises
        ' CheckedChanged again, and that nested call takes the ElseIf branch and resets the
        ' cursor.
        If chkDrawLuminSign.Checked And DGVavailableLuminaires.SelectedRows.Count < 1 Then
            chkDrawLuminSign.Checked = False
            Return
        End If
        If chkDrawLuminSign.Checked And DGVavailableLuminaires.SelectedRows.Count > 0 Then
            Cursor = Cursors.Cross
            ' The first selected grid row is stored on the cursor's Tag, next to the cross cursor
            ' that marks draw mode.
            Cursor.Tag = DGVavailableLuminaires.SelectedRows(0)
        ElseIf chkDrawLuminSign.Checked = False Then
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the selected tab has a SchemeScreen with a selected sign. It adds a grid row
    ''' for that sign's luminaire, with cell 0 formatted from its address and name and the luminaire
    ''' object kept in the row Tag. It then takes the sign off the screen.
    ''' </summary>
    Private Sub MoveSelectedLuminaireToGrid(sender As Object, e As EventArgs)
        If tbcFloorPlans.SelectedTab IsNot Nothing AndAlso tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).Count() > 0 AndAlso tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First().SelectedLuminaireSign IsNot Nothing Then
            Dim newRow As New DataGridViewRow()
            newRow.CreateCells(DGVavailableLuminaires)
            Dim selectedSign As LuminaireSign = tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First().SelectedLuminaireSign
            newRow.Cells(0).Value = String.Format(Support.AppStrings.QU(), selectedSign.Luminaire.Address.ToString(Support.AppStrings.JP()), selectedSign.Luminaire.Name)
            newRow.Tag = tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First().SelectedLuminaireSign.Luminaire
            ' A row built with CreateCells does not take the template height by itself, so it is
            ' copied to match the other rows.
            newRow.Height = DGVavailableLuminaires.RowTemplate.Height
            DGVavailableLuminaires.Rows.Add(newRow)
            ' The sign is removed while SelectedLuminaireSign still refers to it. Clearing the
            ' reference afterwards stops the screen from holding a control that is no longer on
            ' it.
            tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First().Controls.Remove(tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First().SelectedLuminaireSign)
            tbcFloorPlans.SelectedTab.Controls.OfType(Of SchemeScreen).First().SelectedLuminaireSign = Nothing
        End If
    End Sub

    Private Sub OnFloorPlansFullScreenClick(sender As Object, e As EventArgs) Handles btnFloorPlansFullScreen.Click
        ' A Nothing Tag means the container is in its normal place. Entering full screen fills the
        ' Tag, and exiting clears it.
        If dbpFloorPlansContainer.Tag Is Nothing Then
            EnterFloorPlansFullScreen()
        Else
            Dim temp As ControlLayout = TryCast(dbpFloorPlansContainer.Tag, ControlLayout)
            ' A Tag that is not a ControlLayout is ignored, so the click does nothing.
            If Not temp Is Nothing Then
                ' For a simple user, the saved layout is replaced with the fixed user location and
                ' size before restoring.
                If EventTextMapper.MasterPanel1.UserLevel = UserLevels.SimpleUser Then
                    temp.location = GenDef.dbpFloorPlansContainer_User_Location
                    temp.Size = GenDef.dbpFloorPlansContainer_User_Size
                End If
                ExitFloorPlansFullScreen(temp)
            End If
        End If
    End Sub

    Private Sub EnterFloorPlansFullScreen()

        ' The notification bar moves from the form into the container and is docked at the bottom,
        ' so it stays visible over the full-screen view.
        Me.Controls.Remove(dbpNotificationsBar)
        dbpNotificationsBar.Dock = DockStyle.Bottom
        dbpFloorPlansContainer.Controls.Add(dbpNotificationsBar)

        ' Leaves room for the bar under the tabs. For example, a container 500 high with tabs at Y
        ' 30 and a 40-high bar gives tabs 430 high.
        tbcFloorPlans.Height = dbpFloorPlansContainer.Size.Height - tbcFloorPlans.Location.Y - dbpNotificationsBar.Height

        ' The current size and location are saved before the lines below overwrite them. Exit
        ' restores them from this Tag.
        Dim ranges As New ControlLayout(dbpFloorPlansContainer.Size, dbpFloorPlansContainer.Location)
        dbpFloorPlansContainer.Tag = ranges

        ' Reparented to the form and given a 1024-wide area below the top 33 pixels. Dock Bottom
        ' is applied last, so docking decides the final width and position, while the height stays
        ' the form height minus 33.
        dbpFloorPlansContainer.Parent = Me
        dbpFloorPlansContainer.Location = New Point(0, 33)
        dbpFloorPlansContainer.Size = New Size(1024, Me.Height - 33)
        dbpFloorPlansContainer.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        dbpFloorPlansContainer.Dock = DockStyle.Bottom
        dbpFloorPlansContainer.BringToFront()
        btnFloorPlansFullScreen.Text = EventTextMapper.restore
        btnFloorPlansFullScreen.Image = LocalizedImages.ExitFullscreen_29
    End Sub

    Private Sub ExitFloorPlansFullScreen(ByVal temp As ControlLayout)

        ' Reverses the full-screen steps: the bar leaves the container, is undocked and returns to
        ' the form at its fixed position.
        dbpFloorPlansContainer.Controls.Remove(dbpNotificationsBar)
        dbpNotificationsBar.Dock = DockStyle.None
        dbpNotificationsBar.Location = New Point(0, 558)
        Me.Controls.Add(dbpNotificationsBar)

        ' With the bar gone, the tabs fill the container below their top offset again.
        tbcFloorPlans.Height = dbpFloorPlansContainer.Size.Height - tbcFloorPlans.Location.Y

        dbpFloorPlansContainer.Tag = Nothing

        dbpFloorPlansContainer.Parent = dbpFloorPlansViewContainer

        ' Docking is turned off before Location and Size are set, since an active Dock would
        ' override them.
        dbpFloorPlansContainer.Dock = DockStyle.None
        dbpFloorPlansContainer.Location = temp.location
        dbpFloorPlansContainer.Size = temp.Size
        dbpFloorPlansContainer.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        dbpFloorPlansContainer.BringToFront()
        btnFloorPlansFullScreen.Text = EventTextMapper.fullscreen
        btnFloorPlansFullScreen.Image = LocalizedImages.FullScreen_29

    End Sub

    Private Sub OnTabCycleTick(sender As Object, e As EventArgs) Handles tmrAlternateScreens.Tick

        ' Steps forward only while the floor-plans main tab is showing and at least one plan
        ' exists. With three plans the order is 0, 1, 2, 0. With none selected (index -1), the
        ' first branch moves to index 0.
        If tbcMainTabs.SelectedTab Is tabFloorPlans AndAlso tbcFloorPlans.TabCount >= 1 Then
            If tbcFloorPlans.SelectedIndex < tbcFloorPlans.TabCount - 1 Then
                tbcFloorPlans.SelectedIndex += 1
            ElseIf tbcFloorPlans.SelectedIndex = tbcFloorPlans.TabCount - 1 Then
                tbcFloorPlans.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub OnAlternateScreensChanged(sender As Object, e As EventArgs) Handles chkFloorPlansAlternateScreens.CheckedChanged
        If chkFloorPlansAlternateScreens.Checked Then
            ' 2000 milliseconds, so the view moves to the next floor plan every two seconds.
            tmrAlternateScreens.Interval = 2000
            tmrAlternateScreens.Enabled = True
        Else
            tmrAlternateScreens.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Ends draw mode when the user leaves the floor-plans tab, so the cross cursor does not carry
    ''' over to other screens.
    ''' </summary>
    Private Sub ClearDrawLuminSign(sender As Object, e As EventArgs) Handles tabFloorPlans.Leave
        If chkDrawLuminSign.Checked Then
            chkDrawLuminSign.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Hooks Click on the controls collected from tabFloorPlans, except the two background-filename
    ''' labels and the draw check box (whose own click starts draw mode), so a click there ends
    ''' draw mode. Running this twice adds each handler twice.
    ''' </summary>
    Private Sub RegisterLuminaireSignClicks()

        Dim LabelsList As New List(Of Control)
        GetControlsCollection(Me.tabFloorPlans, LabelsList, Function(x As Control) x)
        For Each C As Control In LabelsList
            ' The two labels are matched by Name, which Option Compare Text compares ignoring
            ' case. The check box is matched by reference.
            If C.Name <> lblNewBGFilename.Name And C.Name <> lblNewBGFilename2.Name And C IsNot chkDrawLuminSign Then
                AddHandler C.Click, AddressOf OnFloorPlanControlClick
            End If
        Next

    End Sub

    Private Sub OnFloorPlanControlClick(sender As Object, e As EventArgs)

        ' Only unchecks the box; its CheckedChanged handler then restores the default cursor.
        If chkDrawLuminSign.Checked Then chkDrawLuminSign.Checked = False

    End Sub

#End Region

#Region "Code for Insert New FLOOR PLAN tab page"

    Private Sub OnGreekLangClick(sender As Object, e As EventArgs) Handles ovlGreekLang.Click
        ' Each language overlay hands off to EventTextMapper to apply that language's texts.
        EventTextMapper.ApplyGreekTexts()
    End Sub

    Private Sub OnEnglishLangClick(sender As Object, e As EventArgs) Handles ovlEnglishLang.Click
        EventTextMapper.ApplyEnglishTexts()
    End Sub

    Private Sub OnNorwegianLangClick(sender As Object, e As EventArgs) Handles ovlNorwegianLang.Click
        EventTextMapper.ApplyNorwegianTexts()
    End Sub

    Private Sub OnSwedishLangClick(sender As Object, e As EventArgs) Handles ovlSwedishLang.Click
        EventTextMapper.ApplySwedishTexts()
    End Sub

    ''' <summary>
    ''' Puts the form into insert mode. A Nothing Tag makes OK create a new plan. The form starts on
    ''' the first preset size, with custom size 400 by 400 (integers assigned to Text become "400")
    ''' and no background. The existing-background option is disabled because a new plan has none.
    ''' </summary>
    Private Sub ResetInsertFloorPlanForm()

        tabInsertFloorPlan.Tag = Nothing

        lblInsertFloorPlanTitle.Text = EventTextMapper.lblInsertNewFloorPlanTitle
        txtoskInsertFloorPlanName.Text = vbNullString

        gboxInsertFloorPlanSize.Enabled = Me.Enabled
        rbInsertFloorPlanPresetSize1.Checked = True
        txtoskInsertFloorPlanCustomWidth.Text = 400
        txtoskInsertFloorPlanCustomHeight.Text = 400
        rbInsertFloorPlanBGnone.Checked = True
        rbInsertFloorPlanBGexisting.Enabled = False
        txtInsertFloorPlanBackgroundFilename.Text = vbNullString

    End Sub

    Private Sub OnInsertFloorPlanGoBackClick(sender As Object, e As EventArgs) Handles btnInsertFloorPlanGoBack.Click
        ' Go back reuses the Cancel button through PerformClick, so both follow one path back to
        ' the floor plans.
        btnInsertFloorPlanCancel.PerformClick()
    End Sub

    Private Sub OnInsertFloorPlanCancelClick(sender As Object, e As EventArgs) Handles btnInsertFloorPlanCancel.Click
        ShowFloorPlansTab()
    End Sub

    Private Sub OnInsertFloorPlanOkClick(sender As Object, e As EventArgs) Handles btnInsertFloorPlanAdd.Click

        ' Any exception below is caught and ends the handler with an error message, leaving the
        ' insert form on screen.
        Try
            ' A TabPage in the Tag means edit mode, so the plan is updated and the handler
            ' returns. Any other non-Nothing Tag is discarded, and the click continues as an
            ' insert.
            If tabInsertFloorPlan.Tag IsNot Nothing Then
                Dim activeFloorPlanTabPage As TabPage = TryCast(tabInsertFloorPlan.Tag, TabPage)
                If activeFloorPlanTabPage IsNot Nothing Then
                    UpdateFloorPlan(activeFloorPlanTabPage)
                    Return
                End If
                tabInsertFloorPlan.Tag = Nothing
            End If
            If Trim(txtoskInsertFloorPlanName.Text).Length < 1 Then
                Windows.Forms.MessageBox.Show(EventTextMapper.msgEnterFloorPlanName, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim setFloorPlanWidthAndHeight As Size
                ' The checked size radio decides the size. Text starting with a digit means a
                ' preset parsed by ParseButtonSize; otherwise the custom boxes are read. CInt
                ' throws on an empty box, and the Catch reports it. If no radio is checked, the
                ' size stays 0 by 0.
                For Each C As RadioButton In gboxInsertFloorPlanSize.Controls.OfType(Of RadioButton)
                    If C.Checked Then
                        If IsNumeric(C.Text.Chars(0)) Then
                            setFloorPlanWidthAndHeight = EventTextMapper.ParseButtonSize(C)
                        Else
                            setFloorPlanWidthAndHeight = New Size(CInt(txtoskInsertFloorPlanCustomWidth.Text), CInt(txtoskInsertFloorPlanCustomHeight.Text))
                        End If
                        Exit For
                    End If
                Next

                ' newFloorPlanBackground is the image picked by the load button, or Nothing after
                ' the no-background option was chosen.
                EventTextMapper.AddSchemeScreenTab(New SchemeScreen(txtoskInsertFloorPlanName.Text, newFloorPlanBackground, setFloorPlanWidthAndHeight.Width, setFloorPlanWidthAndHeight.Height))

                ShowFloorPlansTab()
            End If
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the form to an existing plan. The existing-background option keeps the current
    ''' image, none clears it, and set uses newFloorPlanBackground. The screen and its tab are then
    ''' renamed with the trimmed name.
    ''' </summary>
    Private Sub UpdateFloorPlan(ByVal activeFloorPlanTabPage As TabPage)

        Dim ActiveScreen As SchemeScreen = activeFloorPlanTabPage.Controls.OfType(Of SchemeScreen).First()
        If ActiveScreen Is Nothing Then
            MessageBox.Show(msgModifyFloorPlanNameError)
        End If

        ' Trimming rejects names made only of spaces: "   " becomes an empty string of length 0.
        Dim newFloorPlanName As String = Trim(txtoskInsertFloorPlanName.Text)

        If newFloorPlanName.Length < 1 Then
            Windows.Forms.MessageBox.Show(EventTextMapper.msgEnterFloorPlanName, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returning here keeps the form and its Tag, so the user can enter a name and press OK
            ' again in edit mode.
            Return
        Else
            If rbInsertFloorPlanBGexisting.Checked Then
                'do nothing here
            ElseIf rbInsertFloorPlanBGnone.Checked Then
                ActiveScreen.BackgroundImage = Nothing
            ElseIf rbInsertFloorPlanBGset.Checked Then
                ActiveScreen.BackgroundImage = newFloorPlanBackground
            End If

            ActiveScreen.Name = newFloorPlanName
            ' Clearing the Tag before leaving means the next OK press inserts a new plan instead
            ' of editing this one.
            tabInsertFloorPlan.Tag = Nothing
            activeFloorPlanTabPage.Text = ActiveScreen.Name

            ShowFloorPlansTab()
        End If

    End Sub

    ''' <summary>
    ''' Highlights one sign. Every sign on the same screen is reset to WhiteSmoke, the chosen one
    ''' turns red, and it becomes SelectedLuminaireSign, which MoveSelectedLuminaireToGrid reads. A
    ''' sign whose parent is not a SchemeScreen is ignored.
    ''' </summary>
    Private Sub SelectLuminaireSign(ByVal lum As LuminaireSign)
        Dim aScreen As SchemeScreen = TryCast(lum.Parent, SchemeScreen)
        If aScreen IsNot Nothing Then

            For Each Lum1 As LuminaireSign In aScreen.Controls.OfType(Of LuminaireSign)
                Lum1.BackColor = Color.WhiteSmoke
            Next

            lum.BackColor = Color.Red
            aScreen.SelectedLuminaireSign = lum
        End If

    End Sub

    Private Sub OnBackgroundSetCheckedChanged(sender As Object, e As EventArgs) Handles rbInsertFloorPlanBGset.CheckedChanged

        ' The filename box and load button are usable only while the set-background option is
        ' checked.
        If rbInsertFloorPlanBGset.Checked Then
            txtInsertFloorPlanBackgroundFilename.Enabled = True
            btnInsertFloorPlanLoadBackground.Enabled = True
        Else
            txtInsertFloorPlanBackgroundFilename.Enabled = False
            btnInsertFloorPlanLoadBackground.Enabled = False
        End If

    End Sub

    Private Sub OnLoadBackgroundClick(sender As Object, e As EventArgs) Handles btnInsertFloorPlanLoadBackground.Click

        Using imageFileOpenDialog As New OpenFileDialog()
            imageFileOpenDialog.Filter = msgBackgroundImageFilter
            imageFileOpenDialog.FileName = vbNullString
            Dim DialogReturnValue As DialogResult = imageFileOpenDialog.ShowDialog()
            If DialogReturnValue = DialogResult.OK Then
                Dim FullPathToNewBackgroundImageFile As String = imageFileOpenDialog.FileName
                ' The file is checked again after the dialog, and a missing file shows an error
                ' instead of loading.
                If IO.File.Exists(FullPathToNewBackgroundImageFile) Then
                    newFloorPlanBackground = SafeImageFromFile(FullPathToNewBackgroundImageFile)
                    ' Only the file name is kept in the image Tag, so "C:\plans\floor1.png"
                    ' becomes "floor1.png".
                    newFloorPlanBackground.Tag = IO.Path.GetFileName(FullPathToNewBackgroundImageFile)

                    txtInsertFloorPlanBackgroundFilename.Text = FullPathToNewBackgroundImageFile
                    ' Puts the caret near the end and scrolls to it, so the file name at the end
                    ' of a long path stays visible.
                    txtInsertFloorPlanBackgroundFilename.SelectionStart = txtInsertFloorPlanBackgroundFilename.Text.Length - 1
                    txtInsertFloorPlanBackgroundFilename.SelectionLength = 0
                    txtInsertFloorPlanBackgroundFilename.ScrollToCaret()
                Else
                    MessageBox.Show(EventTextMapper.msgFileNotExists, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Reads the whole file into a MemoryStream and builds the image from that, so the file stream
    ''' is closed when Using ends. The memory stream is left open because Image.FromStream needs its
    ''' stream for the lifetime of the image.
    ''' </summary>
    Public Function SafeImageFromFile(FilePath As String) As Image
        Using fs As New System.IO.FileStream(FilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim ms As New System.IO.MemoryStream
            CopyTo(fs, ms)
            ' Rewinds to the start, since the copy leaves the position at the end and the image
            ' would otherwise read no data.
            ms.Seek(0, System.IO.SeekOrigin.Begin)
            Return Image.FromStream(ms)
        End Using
    End Function

    ''' <summary>
    ''' Copies in chunks of 16384 bytes (upper bound 16383) until Read returns 0. Only bytesRead
    ''' bytes are written, because the last chunk is usually partial. A 40000-byte file is read as
    ''' 16384, 16384 and 7232 bytes, then 0.
    ''' </summary>
    Public Shared Sub CopyTo(ByVal input As Stream, ByVal output As Stream)
        Dim buffer As Byte() = New Byte(16383) {}
        Dim bytesRead As Integer
        Do While _
            ((Assign(bytesRead, input.Read(buffer, 0, buffer.Length))) > 0)

            output.Write(buffer, 0, bytesRead)
        Loop
    End Sub

    ''' <summary>
    ''' Stores value in target and also returns it, so the loop condition in CopyTo can save and
    ''' test the read count in one expression.
    ''' </summary>
    Private Shared Function Assign(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function

    Private Sub OnCustomSizeCheckedChanged(sender As Object, e As EventArgs) Handles rbInsertFloorPlanCustomSize.CheckedChanged

        ' The width and height fields and their labels are usable only while the custom size
        ' option is checked.
        If rbInsertFloorPlanCustomSize.Checked Then
            lblInsertFloorPlanWidth.Enabled = True
            lblInsertFloorPlanHeight.Enabled = True
            txtoskInsertFloorPlanCustomWidth.Enabled = True
            txtoskInsertFloorPlanCustomHeight.Enabled = True
            lblInsertFloorPlanPX1.Enabled = True
            lblInsertFloorPlanPX2.Enabled = True
        Else
            lblInsertFloorPlanWidth.Enabled = False
            lblInsertFloorPlanHeight.Enabled = False
            txtoskInsertFloorPlanCustomWidth.Enabled = False
            txtoskInsertFloorPlanCustomHeight.Enabled = False
            lblInsertFloorPlanPX1.Enabled = False
            lblInsertFloorPlanPX2.Enabled = False
        End If

    End Sub

    Private Sub OnPresetBackgroundNoneChanged(sender As Object, e As EventArgs) Handles rbInsertFloorPlanBGnone.CheckedChanged
        ' Choosing no background drops any pending image, so a later OK does not apply it.
        If rbInsertFloorPlanBGnone.Checked Then
            newFloorPlanBackground = Nothing
        End If
    End Sub

    Private Sub OnCustomWidthTextChanged(sender As Object, e As EventArgs) Handles txtoskInsertFloorPlanCustomWidth.TextChanged
        If txtoskInsertFloorPlanCustomWidth.Text <> vbNullString Then
            Dim DoDeleteTheChar As Boolean = False
            ' Removing one character raises TextChanged again, and that nested pass strips the rest,
            ' so the loop stops after the first removal. Only digits remain, for example "4a.0"
            ' becomes "40".
            For ichar As Integer = txtoskInsertFloorPlanCustomWidth.Text.Length - 1 To 0 Step -1
                Dim c As Char = txtoskInsertFloorPlanCustomWidth.Text(ichar)
                If Not IsNumeric(c) Or c = decPoint Or c = plusSign Then
                    txtoskInsertFloorPlanCustomWidth.Text = txtoskInsertFloorPlanCustomWidth.Text.Remove(ichar, 1)
                    DoDeleteTheChar = True
                    Exit For
                End If
            Next
            ' Assigning Text moves the caret to the start, so it is put back at the end for
            ' further typing.
            If DoDeleteTheChar Then
                txtoskInsertFloorPlanCustomWidth.SelectionStart = txtoskInsertFloorPlanCustomWidth.Text.Length
            End If
        End If
    End Sub

    Private Sub OnCustomHeightTextChanged(sender As Object, e As EventArgs) Handles txtoskInsertFloorPlanCustomHeight.TextChanged
        ' Runs the same digit-only filter as the width box, one removal per pass, with the nested
        ' TextChanged passes removing the rest.
        If txtoskInsertFloorPlanCustomHeight.Text <> vbNullString Then
            Dim DoDeleteTheChar As Boolean = False
            For ichar As Integer = txtoskInsertFloorPlanCustomHeight.Text.Length - 1 To 0 Step -1
                Dim c As Char = txtoskInsertFloorPlanCustomHeight.Text(ichar)
                If Not IsNumeric(c) Or c = decPoint Or c = plusSign Then
                    txtoskInsertFloorPlanCustomHeight.Text = txtoskInsertFloorPlanCustomHeight.Text.Remove(ichar, 1)
                    DoDeleteTheChar = True
                    Exit For
                End If
            Next
            If DoDeleteTheChar Then
                txtoskInsertFloorPlanCustomHeight.SelectionStart = txtoskInsertFloorPlanCustomHeight.Text.Length
            End If
        End If
    End Sub

    Private Sub OnInsertPointAddNextClick(sender As Object, e As EventArgs) Handles btnInsertPointAddNext.Click
        ' Both insert-point buttons share ApplyInsertPoint and differ only in the Boolean passed:
        ' True here, False for Finish.
        ApplyInsertPoint(True)
    End Sub

    Private Sub OnInsertPointAddFinishClick(sender As Object, e As EventArgs) Handles btnInsertPointAddFinish.Click
        ApplyInsertPoint(False)
    End Sub


#End Region

End Class
End Namespace
