' Gathers utility and flavor handlers for the main form: it checks for and launches an updater
' next to the program, tracks network availability for a status icon, and sets an emergency screen
' brightness through WMI. A timer pings IP gateways in the background. The rest opens browser,
' export and IP dialogs and picks texts and logo through a fixed flavor switch. Handlers share
' state held by the form and its managers, such as MasterPanel1.Settings, MasterPanel1.Gateways
' and EvralorTabletManager1. Option Compare Text makes VB string operators such as =
' case-insensitive here.
Option Compare Text
Imports System.Management
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports NamedPipeWrapper4
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports DGVPrinterHelper
Imports App


Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "All Variables"

    'Required by the Windows Form Designer

#End Region
#Region "Compatibility Functions"
#End Region

    ''' <summary>
    ''' Returns the first file in the program's directory whose name begins with
    ''' GenDef._UpdaterAppName, passing its full path back through the ByRef argument. The order of
    ''' GetFiles is not guaranteed, so with several matches any one may be picked. String.StartsWith
    ''' is case-sensitive and ignores Option Compare Text.
    ''' </summary>
    Public Function GetUpdateManagerAppPathFromIxneriaRoot(ByRef updateManagerFilePath As String) As Boolean
        For Each filename In IO.Directory.GetFiles(My.Application.Info.DirectoryPath)
            If Path.GetFileName(filename).StartsWith(GenDef._UpdaterAppName) Then
                updateManagerFilePath = filename
                Return True
            End If
        Next
        Return False
    End Function
    Public Function CurrentIxneriaIsOlderVersion(ixneriaSetupFilePath As String) As Boolean
        Dim ixneriaStickVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(ixneriaSetupFilePath)
        ' New Version throws if ProductVersion is not a dotted numeric string, and nothing here
        ' catches it.
        Dim ixneriaVerInStick As New Version(ixneriaStickVersionInfo.ProductVersion)
        If My.Application.Info.Version < ixneriaVerInStick Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub StartIxneriaUpdate(updateManagerFilePath As String, ixneriaSetupFilePath As String)
        ' Sends the close-application command through the application's message server before the
        ' updater starts.
        My.Application._server.PushMessage(Support.AppStrings.CloseApplicationCommand())
        Dim strtedCloseAtApplicationRemWithClickTime As Date = Now
        ' Spins on the UI thread until DateDiff reports one second, with no sleep and no message
        ' pumping.
        Do
            'Allow an extra second for the app to close
        Loop While DateDiff(DateInterval.Second, strtedCloseAtApplicationRemWithClickTime, Date.Now) < 1

        Dim proc As New Process
        With proc.StartInfo
            .FileName = updateManagerFilePath
            ' Passes the setup path as one key=value argument with no quotes, so a path containing
            ' spaces reaches the updater as several arguments.
            .Arguments = String.Format("IxneriaSetupFilePath={0}", ixneriaSetupFilePath)
        End With
        proc.Start()
        ' Exits this application right after starting the updater, without waiting for that
        ' process.
        Application.Exit()
    End Sub


    Private Sub SetNetworkIcon(ByVal ActualNetworkAvailability As Boolean)
        If ActualNetworkAvailability = True Then
            picboxNetworkAvailability.Image = App.LocalizedImages.network_40
        Else
            picboxNetworkAvailability.Image = App.LocalizedImages.no_network_40
        End If
    End Sub
    Private Sub OnNetworkAvailabilityChanged(sender As Object, e As Devices.NetworkAvailableEventArgs)
        SetNetworkIcon(e.IsNetworkAvailable)
    End Sub
    Private Sub WireNetworkAvailability()
        Try
            ' Subscribes for later changes, then sets the icon once for the current state. If
            ' either step throws, the exception is swallowed and the icon keeps its previous
            ' image.
            AddHandler My.Computer.Network.NetworkAvailabilityChanged, AddressOf OnNetworkAvailabilityChanged
            SetNetworkIcon(My.Computer.Network.IsAvailable)
        Catch

        End Try
    End Sub


    Private Sub OnWifiClick(sender As Object, e As EventArgs) Handles btnSettingsWiFi.Click
        ' Shows an error when no Wi-Fi is reported; otherwise opens the Wi-Fi dialog modally and
        ' disposes it when it closes.
        If EventTextMapper.wifi.NoWifiAvailable Then
            MessageBox.Show(Support.AppStrings.NoWifiMessage(), titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim wifiF As New frmWifi
            wifiF.ShowDialog()
            wifiF.Dispose()
        End If
    End Sub

    Private Sub OnAppLogoClick(sender As Object, e As EventArgs) Handles picboxAppLogo.Click
        ' Counts logo clicks only while the settings tab is selected. From the third click on, the
        ' manufacturer menu button is shown, and nothing here resets the count.
        If tbcMainTabs.SelectedTab.Equals(tabSettings) Then
            _unlockClickCount += 1
            If _unlockClickCount > 2 Then
                btnSettingsManufacturerMenu.Visible = True
            End If
        End If
    End Sub
#Region "Set Evralor Tablet Emergency Screen Brightness"

    Private Sub SetBrightnessViaWmi(ByVal brightness As Byte)
        Try
            Dim mScope As New ManagementScope(Support.AppStrings.BrightnessScopePath())
            Dim mQuery As New SelectQuery(Support.AppStrings.BrightnessQuery())
            Dim mSearcher As New ManagementObjectSearcher(mScope, mQuery)
            Dim mObjects As ManagementObjectCollection = mSearcher.Get()
            ' Invokes the brightness method on the first returned instance only; Exit For skips
            ' any others. When an exception is thrown, the dispose calls below are skipped.
            For Each mObj As ManagementObject In mObjects
                mObj.InvokeMethod(Support.AppStrings.SetBrightnessMethod(), New Object() {UInt32.MaxValue, brightness})
                Exit For
            Next
            mObjects.Dispose()
            mSearcher.Dispose()
        Catch ex As Exception
            ' Failures are shown as a toast and written with their stack trace to the errors log.
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(Support.AppStrings.ErrorsLogName(), ex.Message & Support.AppStrings.ErrorDetailsSeparator() & ex.StackTrace)
        End Try
    End Sub

    Private Sub OnTabletScreenBrightnessSetClick(sender As Object, e As EventArgs) Handles btnSettingsTabletScreenBrightnessSet.Click
        Dim brightness_lvl As Int32
        brightness_lvl = CInt(Val(cboxSettingsTabletScreenBrightness.SelectedItem))
        ' Clamping to 10..100 keeps CByte from overflowing: "5%" becomes 10 and "120%" becomes
        ' 100.
        If brightness_lvl < 10 Then
            brightness_lvl = 10
        ElseIf brightness_lvl > 100 Then
            brightness_lvl = 100
        End If
        ' Val reads the leading digits, so "70%" is stored as 70; the value kept is the clamped one.
        MasterPanel1.Settings.TabletScreenBrightnessInEmergency = CByte(brightness_lvl)
        ' The button stays disabled until a different selection re-enables it in the
        ' SelectedIndexChanged handler.
        btnSettingsTabletScreenBrightnessSet.Enabled = False
        ' A null Status makes the condition Nothing, which If treats as False. Outside an
        ' emergency, the value is only stored and is not applied.
        If EvralorTabletManager1.Status?.InEmergency Then
            SetBrightnessViaWmi(MasterPanel1.Settings.TabletScreenBrightnessInEmergency)
        End If
    End Sub

    Private Sub OnTabletScreenBrightnessSelectionChanged(sender As Object, e As EventArgs) Handles cboxSettingsTabletScreenBrightness.SelectedIndexChanged
        ' Rebuilds the stored value as text with a percent sign, for example 70 becomes "70%", so
        ' reselecting the saved level leaves the button disabled.
        If cboxSettingsTabletScreenBrightness.SelectedItem = MasterPanel1.Settings.TabletScreenBrightnessInEmergency & "%" Then
            btnSettingsTabletScreenBrightnessSet.Enabled = False
        Else
            btnSettingsTabletScreenBrightnessSet.Enabled = True
        End If
    End Sub

    Private Sub OnTabletFanModeChanged(sender As Object, e As EventArgs) Handles btnSettingsTabletFanModeSet.Click
        EvralorTabletManager1.Set_Fan_Mode(checkboxSettingsTabletFanMode.Checked)
        ' Requests a fresh status right after changing the fan mode.
        EvralorTabletManager1.RequestStatus()
    End Sub

#End Region
#Region "Check IP Gateways availability"
    Private Sub PingAllIpGateways()
        Try
            ' Does nothing while the network is down. Otherwise it starts one new thread per
            ' IP-type gateway on every call.
            If My.Computer.Network.IsAvailable = True Then
                For i As Int32 = 0 To MasterPanel1.Gateways.Count - 1
                    If MasterPanel1.Gateways(i).ConnType = GenDef.GatewayConnType.IP Then
                        Dim tTask As New Thread(Sub(ipGttw) PingHost(ipGttw))
                        ' Each thread gets the gateway IP as its start parameter. Ping results are
                        ' discarded, and only exceptions produce a toast and a log entry.
                        tTask.Start(MasterPanel1.Gateways(i).IP)
                    End If
                Next
            End If
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(Support.AppStrings.ErrorsLogName(), ex.Message & " -- " & ex.StackTrace)
        End Try
    End Sub
    Private Sub PingHost(ipGttw As String)
        Try
            My.Computer.Network.Ping(ipGttw)
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(Support.AppStrings.ErrorsLogName(), ex.Message & " -- " & ex.StackTrace)
        End Try
    End Sub
    Private Sub OnPingEthGatewaysTick(sender As Object, e As EventArgs) Handles tmrPingEthGways.Tick
        PingAllIpGateways()
    End Sub
#End Region
#Region "Utilities"
    Private Sub OnExportLogfilesClick(sender As Object, e As EventArgs) Handles ovlOtherOptsExportLogfilesToUSB.Click
        Dim frmSelectLogfiles As New frmSelectLogfilesToExport(frmSelectLogfilesToExport.ExportMode.LogFiles, Nothing)
        frmSelectLogfiles.ShowDialog()
        frmSelectLogfiles.Dispose()
    End Sub
    Private Sub SelectMainTab(what As Object)
        Dim t As TabPage = TryCast(what, TabPage)
        If Not t Is Nothing Then
            ' A TabPage that is not currently in tbcMainTabs is treated the same as a non-TabPage
            ' argument: only a toast is shown.
            If tbcMainTabs.Contains(t) Then
                tbcMainTabs.SelectedTab = t
            Else
                ShowToast(Support.AppStrings.TabNotVisibleMessage())
            End If
        Else
            ShowToast(Support.AppStrings.TabNotVisibleMessage())
        End If
    End Sub
#Region "Open Browser"
    Private Sub OpenInBrowser(uri As String, Optional fileForLogFile As String = vbNullString)
        Try
            ' With the tablet manager active, the URI opens in a modal in-app browser that also
            ' gets fileForLogFile. Otherwise Process.Start hands it to the system's default
            ' handler, and fileForLogFile is not used.
            If EvralorTabletManager1.IsActive Then
                Dim BrowserForTabletEvent As New frmBrowserForTablet(uri, fileForLogFile)
                BrowserForTabletEvent.ShowDialog()
                BrowserForTabletEvent.Dispose()
            Else
                Process.Start(uri)
            End If
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(Support.AppStrings.ErrorsLogName(), ex.Message & " -- " & ex.StackTrace)
        End Try
    End Sub
#End Region
#End Region
#Region "Software Flavor"
    Public Sub MakeSoftwareFlavorChanges()
        ' Flavor is fixed at 1, so the Ixneria texts and logo are applied. Case Else falls back to
        ' the same.
        Dim flavor As Short = 1
        Select Case flavor
            Case 0
                SetFlavorTo_GR7600()
            Case 1
                SetFlavorTo_Ixneria()
            Case Else
                SetFlavorTo_Ixneria()
        End Select
    End Sub
    ''' <summary>
    ''' Each flavor applies its own text set and then the matching logo image.
    ''' </summary>
    Public Sub SetFlavorTo_GR7600()
        ApplyGR7600Texts()
        picboxAppLogo.Image = App.LocalizedImages.logo_oe_116x37noBG
    End Sub
    Public Sub SetFlavorTo_Ixneria()
        ApplyIxneriaTexts()
        picboxAppLogo.Image = App.LocalizedImages.logo_Honeywell_116x37whiteBG
    End Sub
#End Region
#Region "For linkage to other applications..."
    ''' <summary>
    ''' Both paint handlers have empty bodies, so the panels paint only with their default behavior.
    ''' </summary>
    Private Sub OnSettingsPanelPaint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel11.Paint
    End Sub
    Private Sub OnNetworkPanelPaint(sender As Object, e As PaintEventArgs) Handles dbpAllCommandsContainer.Paint
    End Sub
    Private Sub OnForgotPasswordClick(sender As Object, e As EventArgs) Handles lblAdminForgotPass.Click
        ' Clicking the forgot-password label leads to exporting the current configuration file.
        ExportCurrentConfig()
    End Sub
    Private Sub ExportCurrentConfig()
        Dim ans As DialogResult
        ans = MessageBox.Show(msgForgotPassConfirmationReq, titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes continues; No and Cancel both leave without exporting.
        If ans = Windows.Forms.DialogResult.Yes Then
            Dim frmSelectFiles1 As frmSelectLogfilesToExport
            ' Opens the export dialog in current-config mode with CurrentWorkingFilePath as the
            ' file to export.
            frmSelectFiles1 = New frmSelectLogfilesToExport(frmSelectLogfilesToExport.ExportMode.CurrentConfigFile, CurrentWorkingFilePath)
            frmSelectFiles1.ShowDialog()
            frmSelectFiles1.Dispose()
        End If
    End Sub
    Private Sub OnSetIpClick(sender As Object, e As EventArgs) Handles ovlOtherOptsConfigureIpGateway.Click
        ShowSetIpDialog()
    End Sub
    Private Sub ShowSetIpDialog()
        Dim SetIpF As New frmSetIP(Support.AppStrings.GatewayIpQuestion())
        SetIpF.ShowDialog()
        SetIpF.Dispose()
        If SetIpF.ClosedSuccessfully Then
            Dim GateWayIP As String = SetIpF.GivenIP
            ' The gateway URL is the configured prefix with the entered IP appended. The second
            ' browser argument joins evtDetailsGateway, a tab and "IP=" with that address.
            Dim URL As String = Support.AppStrings.ConfigureGatewayUrl() & GateWayIP
            Dim browserEvent As New frmBrowserForTablet(URL, evtDetailsGateway & vbTab & "IP" & "=" & GateWayIP)
            browserEvent.ShowDialog()
            browserEvent.Dispose()
        End If
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
