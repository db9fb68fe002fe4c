Imports NamedPipeWrapper
Imports System.IO.Ports 'Serial port namespace
Imports System.IO
Imports System.Threading
Imports System.ComponentModel
Imports System.Net.Sockets
Imports DradeTor.Utilities.MiscFunctions
Imports DradeTor.MFMNconfig
Imports DradeTor.FileActions
Imports DradeTor.OverallValueLabel
Imports DradeTor.OnScreenKeyboard
Imports System.Globalization.CultureInfo
Imports My.Resources
Imports FTD2XX_NET
Imports DradeTor.Utilities
Imports System.Linq
Imports System.Timers

Namespace DradeTor
    ''' <summary>
    '''     <para>The highest hierarchical class of the software and a part of the FrmMain class.</para>
    '''     <para>FrmMain class was split into multiple files using partial class property.</para>
    '''     <para>Partial class <see cref="FrmMain"/> contains the variables and methods accessible from all areas of the software.</para>
    '''     <seealso cref="FrmMain"/>
    '''     <seealso cref="FileActions"/>
    '''     <seealso cref="WLessLuminaire"/>
    '''     <seealso cref="Utilities.MiscFunctions"/>
    '''     <seealso cref="UserInterface.DoubleBufferedPanel"/>
    '''     <seealso cref="UserInterface.CustomTabControl"/>
    ''' </summary>
    ''' <remarks>
    ''' For more information about the multifile form design pattern you can visit: https://stackoverflow.com/a/37673039/4833181
    ''' </remarks>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class FrmMain
        Inherits System.Windows.Forms.Form

        '' The b7 is to allow a 1181 module config only if a button has been pushed
        Public rc1181ModuleConfigRunning As Boolean

        ''' <summary>
        ''' Handlers run on whatever thread raises the event. When it is raised from a serial or
        ''' worker thread, handlers that touch controls have to go through Invoke. RaiseEvent with
        ''' no subscribers does nothing.
        ''' </summary>
        Public Event NotRegisteredGatewayDetected As NotRegisteredGatewayDetectedEventHandler
        Public Event NotRegisteredLuminDetected As NotRegisteredLuminDetectedEventHandler

        Private rowthatpagechanged As Short
        Private points_ended As Boolean
        Private eventspage As Integer

#Region "START OF SERIAL COMMUNICATION REGION"

#Region "-> GLOBAL VARIABLES - WATCHERS "
        ''' <summary>
        ''' A Public Const is compiled into the callers that use it, so code in other assemblies
        ''' keeps the old text until it is rebuilt after a change.
        ''' </summary>
        Public Const Dev_FT_Description As String = "USB WLESS LUM GATEWAY"

        ' Define the baudrate. Use a higher value if you are using an FTDI-based USB converter.
        Private Const baudrate As Integer = &H4B00


        ' Window message constants.
        Private Const WM_DEVICECHANGE As Integer = &H219:          '//Device change event
        ''' <summary>
        ''' WM_DEVICECHANGE carries the event kind in wParam, and these two values mark an arrival
        ''' and a completed removal. For both, lParam points to a DEV_BROADCAST_HDR whose
        ''' dbch_devicetype is compared with the DBT_DEVTYP constants below.
        ''' </summary>
        Private Const DBT_DEVICEARRIVAL As Integer = &H8000:       '//system detected a new device        
        Private Const DBT_DEVICEREMOVECOMPLETE = &H8004:           '//device is gone      
        ''' <summary>
        ''' Port and volume notifications are broadcast to every top-level window, so these two
        ''' types arrive without RegisterDeviceNotification. Other device types would need it.
        ''' </summary>
        Private Const DBT_DEVTYP_PORT As Integer = &H3:            '//serial, parallel
        ''' <summary>
        ''' Covers any logical drive letter, including USB flash drives.
        ''' </summary>
        Private Const DBT_DEVTYP_VOL As Integer = &H2:             '//logical drive (includes floppy)

        ' FTDI Devices
        ''' <summary>
        ''' Each FTD2XX_NET call returns an FT_STATUS, and any value other than FT_OK means the call
        ''' failed. This one field is shared by all calls, so it holds only the most recent result.
        ''' </summary>
        Dim FT_status As FTDI.FT_STATUS
        'FTDI ID:0403 6001

        ' At startup we save the current device num of the computer
        ''' <summary>
        ''' AutoResetEvent releases one waiting thread per Set and then resets itself. A Set with no
        ''' waiter is held for the next WaitOne, but two Sets before a wait collapse into one. The
        ''' event therefore signals that something arrived, not how many times.
        ''' </summary>
        Private receivedDataEvent1, receivedDataEvent2 As AutoResetEvent
        ''' <summary>
        ''' DoWork runs on a thread-pool thread. ProgressChanged and RunWorkerCompleted are raised
        ''' on the thread that called RunWorkerAsync when that thread has a synchronization context,
        ''' such as the UI thread. RunWorkerAsync throws InvalidOperationException while IsBusy is
        ''' True.
        ''' </summary>
        Private dataReceivedHandler1, dataReceivedHandler2 As BackgroundWorker

#End Region

#End Region


#Region "GLOBAL VARIABLES - AUTO DETECTION"
        Private autoDetectionRunning As Boolean


#End Region


#Region "START OF THE GLOBAL VARIABLES FOR THE FORM BLINK TIMER "
#End Region


#Region "START OF GLOBAL VARIABLES FOR BEEP TIMER"
#End Region

#Region "Custom error messages 48px icon"
#End Region


#Region "images"
#End Region


#Region "Language"

#Region "Locked lums position image"

#End Region


#End Region


#Region "GLOBAL SEMAPHORES"
#End Region

#Region "GLOBAL VARIABLES FOR THE ANTI BRUTEFORCE SECURITY PASSWORD LOCK WAIT INTERVAL"
        ''' <summary>
        ''' These counters are UInteger, and VB checks integer overflow by default. Subtracting a
        ''' later value from an earlier one throws OverflowException instead of wrapping, and so
        ''' does pushing a count past 4,294,967,295.
        ''' </summary>
        Private lastFailedAttemptAt As UInteger
        Private failedAttemptsCount As UInteger
#End Region

#Region "Declaration Of Spectrum Analyser SoftwareManagerTimer"

#End Region

#Region "System Tests"

#Region "Lamp Tests"
#End Region
#Region "Battery Tests"
#End Region
#Region "ForcedEmergency"

#End Region

#End Region

#Region "LowBatteryTimeoutToShutdown"
        'Shutdown the Evralor when cutOff is reached

#End Region


        'Variable that helps interrupt the pulse drawing thread

#Region "Cryptography variables"

        Private strFileToEncrypt As String
        Private strFileToDecrypt As String
        Private strOutputEncrypt As String
        Private strOutputDecrypt As String
        ''' <summary>
        ''' These fields hold open FileStreams across calls. The file stays locked against other
        ''' writers until Close or Dispose, and a stream left open after an exception keeps that
        ''' lock.
        ''' </summary>
        Private fsInput As FileStream
        Private fsOutput As FileStream
        'https://docs.microsoft.com/en-us/dotnet/visual-basic/developing-apps/programming/computer-resources/how-to-encrypt-and-decrypt-strings
        'https://codereview.stackexchange.com/a/129969

#End Region

        ''' <summary>
        ''' An image loaded with Image.FromFile keeps its source file locked until the image is
        ''' disposed.
        ''' </summary>
        Private newFloorPlanBackground As Drawing.Image

        ''' <summary>
        ''' Designer container. Components added to it are disposed when the form's Dispose runs,
        ''' while components created in code and never added stay alive until disposed by hand.
        ''' </summary>
        Private components As System.ComponentModel.IContainer

        Friend WithEvents Col_ActiveNetIfsMac As DataGridViewTextBoxColumn
        Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
        Friend WithEvents Col_FPlansReorderName As DataGridViewTextBoxColumn
        Friend WithEvents lblSettingsLowRssiLimitMinusPrefix As Label
        Friend WithEvents Label2 As Label
        Friend WithEvents ovlAllCommandsCustom As OverallValueLabel
        Friend WithEvents tabAutoDetection As TabPage
        Friend WithEvents dbpAutoDetectionViewContainer As UserInterface.DoubleBufferedPanel
        Friend WithEvents dbpAutoDetectionContainer As UserInterface.DoubleBufferedPanel
        Friend WithEvents lblAutoDetectionListTitle As Label
        Friend WithEvents dgvAutoDetected As DataGridView
        Friend WithEvents lblAutoDetectionCountdown As Label
        Friend WithEvents btnAutoDetectionGoBack As Button
        Friend WithEvents lblAutoDetectionTitle As Label
        Friend WithEvents btnAllFaultsRegisterGateway As Button
        Friend WithEvents picboxLastNotification As PictureBox
        Friend WithEvents txtLastNotification As TextBox
        Friend WithEvents btnAckn As Button
        Friend WithEvents tabSettingsNotifications As TabPage
        Friend WithEvents dbpSettingsNotificationsContainer As UserInterface.DoubleBufferedPanel
        Friend WithEvents btnBuzzerTest As Button
        Friend WithEvents chkBuzzerBeep As CheckBox
        Friend WithEvents tabSettingsEmails As TabPage
        Friend WithEvents dbpSettingsEmailsContainer As UserInterface.DoubleBufferedPanel
        Friend WithEvents tbcEmailSettings As TabControl
        Friend WithEvents tabEmailSettingsSender As TabPage
        Friend WithEvents dbpSettingsEmailSenderContainer As UserInterface.DoubleBufferedPanel
        Friend WithEvents Button4 As Button
        Friend WithEvents lblSettingEmailSenderTitle As Label
        Friend WithEvents tabEmailSettingsRecipients As TabPage
        Friend WithEvents dbpSettingsEmailRecipientsContainer As UserInterface.DoubleBufferedPanel
        Friend WithEvents Button5 As Button
        Friend WithEvents btnSettingsEmailsRecipientsDelete As Button
        Friend WithEvents btnSettingsEmailsRecipientsAdd As Button
        Friend WithEvents btnSettingsEmailsSendTestMail As Button
        Friend WithEvents tlpSettingsEmailsHowToSmtpHostPort As TableLayoutPanel
        ''' <summary>
        ''' A LinkLabel opens nothing by itself; a click only raises LinkClicked.
        ''' </summary>
        Friend WithEvents lblYahooHostPort As LinkLabel
        Friend WithEvents lblHowToMailServerHostAndPort As Label
        Friend WithEvents lblGmailHostPort As LinkLabel
        Friend WithEvents tlpSettingsEmailsHowToConfigureAcc As TableLayoutPanel
        Friend WithEvents lblConfigureYahoo As LinkLabel
        Friend WithEvents lblHowToConfigureEmail As Label
        Friend WithEvents lblConfigureGmail As LinkLabel
        Friend WithEvents lblSettingsEmailsInfo As Label
        Friend WithEvents chkSettingsEmailsSendNotificationMails As CheckBox
        Friend WithEvents btnSettingsSetSenderMail As Button
        Friend WithEvents lblSettingsEmailSenderMailDisplay As Label
        Friend WithEvents chkSettingsNotificationsNotifyEmergency As CheckBox
        Friend WithEvents chkSettingsNotificationsNotifyTest As CheckBox
        Friend WithEvents chkSettingsNotificationsNotifyNormal As CheckBox
        Friend WithEvents chkSettingsNotificationsNotifyFault As CheckBox
        Friend WithEvents dgvSettingsEmailRecipients As DataGridView
        Friend WithEvents Col_GatewayRCmodVersion As DataGridViewTextBoxColumn
        Friend WithEvents Col_GatewayLumsCount As DataGridViewTextBoxColumn
        Friend WithEvents Col_GatewayExtendersCount As DataGridViewTextBoxColumn
        Friend WithEvents Col_GatewayWirelessIOCount As DataGridViewTextBoxColumn
        Friend WithEvents Col_GatewayNotRegNodesCount As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Name As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_UID As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Type As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Gateway As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Status As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_HopCounter As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_RssiLevel As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_RC1181_version As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Sid As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Channel As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_DeviceVersion As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_EventsCounter As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_StatusCounter As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Relay1Armed As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Relay2Armed As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Signal1Detected As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Signal2Detected As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_VCC_NOK As DataGridViewTextBoxColumn
        Friend WithEvents Col_OtherDevs_Supply_From_DC As DataGridViewTextBoxColumn
        Friend WithEvents ovlSwedishLang As OverallValueLabel
        Friend WithEvents lblTitleBarInForcedEmergencySign As Label
        Friend WithEvents ovlAllCommandsForcedEmergency As OverallValueLabel
        Friend WithEvents txtoskManualNetConfigUpdateNID_to As OnScreenKeyboard.TextBoxEx.TextBoxEx
        Friend WithEvents txtoskManualNetConfigUpdateNID_from As OnScreenKeyboard.TextBoxEx.TextBoxEx
        Friend WithEvents Label14 As Label
        Friend WithEvents Label15 As Label
        Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
        Friend WithEvents btnSettingsTabletFanModeSet As Button
        Friend WithEvents lblSettingsTabletFanMode As Label
        Friend WithEvents checkboxSettingsTabletFanMode As CheckBox
        Friend WithEvents Col_FaultsAddress As DataGridViewTextBoxColumn
        Friend WithEvents Col_FaultsName As DataGridViewTextBoxColumn
        Friend WithEvents Col_FaultsSource As DataGridViewTextBoxColumn
        Friend WithEvents Col_FaultsDescription As DataGridViewTextBoxColumn
        Friend WithEvents ParentGateway As DataGridViewTextBoxColumn

        ''' <summary>
        ''' Passing -1 for both sizes asks Windows to trim the process working set, and a nonzero
        ''' return means success. Trimmed pages are not freed. They come back through page faults on
        ''' next use, so a call can slow the following seconds rather than lower real memory use.
        ''' </summary>
        Private Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal process As IntPtr, ByVal minimumWorkingSetSize As Integer, ByVal maximumWorkingSetSize As Integer) As Integer

        ''' <summary>
        ''' Declare binds lazily: the DLL is loaded on the first call, not at startup. A missing
        ''' Win32Project1.dll raises DllNotFoundException, and a missing MyExportedFunction export
        ''' raises EntryPointNotFoundException, only when that call is made. Declare uses the Winapi
        ''' calling convention, so the native export must match it and take two 32-bit ints.
        ''' </summary>
        Public Declare Function DLL_MyDllFunction Lib "Win32Project1.dll" Alias "MyExportedFunction" (ByVal value1 As Integer, ByVal value2 As Integer) As Integer

    End Class
End Namespace

'End of Partial class FrmMain.vb file
