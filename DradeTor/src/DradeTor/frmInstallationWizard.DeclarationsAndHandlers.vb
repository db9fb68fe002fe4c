Option Compare Text

Namespace DradeTor
Partial Public Class frmInstallationWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must run after the designer has created the controls, since every step's labels, buttons and
    ''' grid headers are written here.
    ''' </summary>
    Sub instWizLocalizeSwedish()
        lblWirelessNetConfigWizardTitle.Text = App.SwedishStrings.WirelessNetConfigWizardTitle
        btnAddNewNetwork.Text = App.SwedishStrings.addNewNetwork
        btnModifyExistingNetwork.Text = App.SwedishStrings.modifyExistingNetwork
        btnStep1Cancel.Text = App.SwedishStrings.btnCancel

        'Step 2
        step2TitleReg = App.SwedishStrings.lblInstWizGwaysListTitleReg
        step2TitleUnReg = App.SwedishStrings.lblInstWizGwaysListTitleUnReg
        ' Headers are looked up by each column's Index, so reordering the columns in the designer
        ' does not put a header on the wrong column.
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayName.Index).HeaderText = App.SwedishStrings.name
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayConnType.Index).HeaderText = App.SwedishStrings.connType
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayIPorSerial.Index).HeaderText = App.SwedishStrings.ipOrSerial
        lblGwaysListWarning.Text = App.SwedishStrings.lblInstWizGwaysListWarning
        btnStep2Continue.Text = App.SwedishStrings.btncontinue
        btnStep2Cancel.Text = App.SwedishStrings.btnCancel

        'Step 3
        lblInstallWizardFoundDevicesTitle.Text = App.SwedishStrings.devicesFound
        dgvInstallWizardFoundDevices.Columns(Col_InstallWizardUnregDeviceType.Index).HeaderText = App.SwedishStrings.type
        dgvInstallWizardFoundDevices.Columns(Col_InstallWizardUnregDeviceRegistered.Index).HeaderText = App.SwedishStrings.registered
        btnDevicesReScan.Text = App.SwedishStrings.re_scan
        lblDevicesScanningCountdownTitle.Text = App.SwedishStrings.scanningWithDots
        lblDevicesFoundTitle.Text = App.SwedishStrings.totalFound
        btnStep3Cancel.Text = App.SwedishStrings.btnCancel
        btnStep3Continue.Text = App.SwedishStrings.btncontinue

        'Step 4
        lblInstallWizardTargetGwayTitle.Text = App.SwedishStrings.targetGateway
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayName.Index).HeaderText = App.SwedishStrings.name
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayConnType.Index).HeaderText = App.SwedishStrings.connType
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayIPorSerial.Index).HeaderText = App.SwedishStrings.ipOrSerial
        chkInstallWizardCustomSettings.Text = App.SwedishStrings.customSettings
        btnStep4Cancel.Text = App.SwedishStrings.btnCancel
        btnStep4Continue.Text = App.SwedishStrings.btncontinue

        'Step 5
        lblRunningTargetGwayTitle.Text = App.SwedishStrings.targetGateway
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayName.Index).HeaderText = App.SwedishStrings.name
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayConnType.Index).HeaderText = App.SwedishStrings.connType
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayIPorSerial.Index).HeaderText = App.SwedishStrings.ipOrSerial
        lblRemainingDevicesTitle.Text = App.SwedishStrings.remainingDevices

        'Step 6
        step6TitleFailed = App.SwedishStrings.InstWizardFinalReportFailed
        step6TitleSuccess = App.SwedishStrings.InstWizardFinalReportSuccess
        step6FailedSumTitle = App.SwedishStrings.failed
        dgvInstallWizardFailedDevices.Columns(Col_Failed_Devices_Name.Index).HeaderText = App.SwedishStrings.name
        dgvInstallWizardFailedDevices.Columns(Col_Failed_Devices_Type.Index).HeaderText = App.SwedishStrings.type
    End Sub

#Region "Enumerations"

    Private Enum WizardMode
        AddingNew
        ModifyingExisting
    End Enum

#End Region

#Region "Delegates"

    Private Delegate Sub RatioTextUpdater(text As String)
    Private Delegate Sub NetconfigUpdateHandler(state As GenDef.NetconfigUpdateState)
    Private Delegate Sub NetconfigStateHandler(state As GenDef.NetconfigUpdateState)
    Private Delegate Sub InstallResultUpdater(text As String, nodes As List(Of WLessNode))

#End Region

#Region "Variables and Properties"

    'Title Labels (i.e. Total Gateways Found: # on the top right of the Screen) at Step 2

    'Title last label on Step 6 (Configuration Summary)


    'Defines whether the form should be closed and canceled or not.

#End Region

#Region "Event Handlers"

    'Increase the Header text display on a Installer wizard PICTURES: FAILED, FOUND and FINAL REPORT 
    Private Sub OnFoundDevicesHandleCreated(sender As Object, e As EventArgs) Handles dgvInstallWizardFoundDevices.HandleCreated
        ' The grid's handle exists by this point, so header height can size to fit the header text
        ' that is assigned after creation.
        dgvInstallWizardFoundDevices.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

    'Increase the Header text display on a Installer wizard PICTURES: FAILED, FOUND and FINAL REPORT 
    Private Sub OnFailedDevicesHandleCreated(sender As Object, e As EventArgs) Handles dgvInstallWizardFailedDevices.HandleCreated
        ' Same as the found devices grid, so failed device headers are not clipped.
        dgvInstallWizardFailedDevices.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

    'Prevent the user from closing the Form manually,
    'when not all the processes are completed and the right Forms have been shown to the user
    Private Sub OnWizardClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) _
                                              Handles Me.Closing
        ' closedNormally starts as False, so every close request is cancelled until the wizard
        ' sets it to True.
        If closedNormally = False Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub OnSidTextChanged(sender As Object, e As EventArgs) Handles txtoskInstallWizardSID.TextChanged
        UpdateContinueButtonState()
    End Sub


    ''' <summary>
    ''' A channel change reruns the same system ID check, so the Continue state is refreshed
    ''' whenever either Step 4 input changes.
    ''' </summary>
    Private Sub OnRfChannelSelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxInstallWizardRfChannel.SelectedIndexChanged
        UpdateContinueButtonState()
    End Sub

    ''' <summary>
    ''' Enables Step 4 Continue only for a system ID of exactly eight hex digits that
    ''' converts to a non-zero value. It runs on every edit and channel change, so the button always
    ''' matches the current input.
    ''' </summary>
    Private Sub UpdateContinueButtonState()
        Dim txt As String = txtoskInstallWizardSID.Text.Trim
        ' The text is trimmed first, so surrounding spaces neither count toward the eight
        ' characters nor block the button. Any other length disables Continue at once.
        If (Not App.EventTextMapper.IsAllHexDigits(txt.ToCharArray)) Or Not txt.Length = 8 Then
            btnStep4Continue.Enabled = False
            Exit Sub
        Else
            btnStep4Continue.Enabled = True
            ' Option Compare Text makes this comparison case-insensitive, so the substitution also
            ' applies when the ID is typed in a different letter case.
            If (txt = Support.AppStrings.JO()) Then
                txt = Support.AppStrings.Jq()
            End If
            ' Eight hex digits always fit a UInt32, since FFFFFFFF is 4294967295, so the length
            ' check above keeps this conversion from overflowing.
            Dim eid = Convert.ToUInt32(txt, 16)
            ' eid is unsigned, so this only rejects an ID whose value is zero, such as "00000000",
            ' even though it passed the length and character checks.
            If eid <= 0 Then
                btnStep4Continue.Enabled = False
                Exit Sub
            End If
            btnStep4Continue.Enabled = True
        End If
    End Sub

#End Region

End Class
End Namespace
