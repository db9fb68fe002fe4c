Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblNewBGFilename As System.Windows.Forms.Label
    Friend WithEvents lblNewBGFilename2 As System.Windows.Forms.Label

    'Required by the Windows Form Designer. The controls are declared in the other FrmMain
    'designer files and in frmMain.vb; the components container is declared in frmMain.vb.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pTitleBackground = New System.Windows.Forms.Panel()
        Me.picboxAppLogo = New System.Windows.Forms.PictureBox()
        Me.lblSystemDateTime = New System.Windows.Forms.Label()
        Me.lblCurrentWorkingFileName = New System.Windows.Forms.Label()
        Me.lblTitleBarOnlineSign = New System.Windows.Forms.Label()
        Me.lblTitleBarFaultSign = New System.Windows.Forms.Label()
        Me.lblTitleBarInEmergencySign = New System.Windows.Forms.Label()
        Me.lblTitleBarInTestSign = New System.Windows.Forms.Label()
        Me.lblTitleBarInForcedEmergencySign = New System.Windows.Forms.Label()
        Me.picBoxUSB = New System.Windows.Forms.PictureBox()
        Me.picboxLanguageSettingFlag = New System.Windows.Forms.PictureBox()
        Me.lblUserLevel = New System.Windows.Forms.Label()
        Me.picboxUserLevel = New System.Windows.Forms.PictureBox()
        Me.picboxExit = New System.Windows.Forms.PictureBox()
        Me.dbpTabsMenuContainer = New DradeTor.DoubleBufferedPanel()
        Me.flpMainMenu = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnShowHomeView = New System.Windows.Forms.Button()
        Me.btnShowLuminairesView = New System.Windows.Forms.Button()
        Me.btnShowFloorPlansView = New System.Windows.Forms.Button()
        Me.btnShowGatewaysView = New System.Windows.Forms.Button()
        Me.btnShowEvents = New System.Windows.Forms.Button()
        Me.btnShowOtherDevices = New System.Windows.Forms.Button()
        Me.btnShowSettings = New System.Windows.Forms.Button()
        Me.tbcMainTabs = New DradeTor.CustomTabControl()
        Me.tabHome = New System.Windows.Forms.TabPage()
        Me.dbpHomeViewContainer = New DradeTor.DoubleBufferedPanel()
        Me.lblHomeLuminaireStatusTitle = New System.Windows.Forms.Label()
        Me.ovlHomeLumsSum = New DradeTor.OverallValueLabel()
        Me.ovlHomeLumsAllFault = New DradeTor.OverallValueLabel()
        Me.ovlHomeLumsInEmergency = New DradeTor.OverallValueLabel()
        Me.ovlHomeLumsOnTest = New DradeTor.OverallValueLabel()
        Me.lblHomeGatewaysStatusTitle = New System.Windows.Forms.Label()
        Me.lblHomeOtherDevicesStatusTitle = New System.Windows.Forms.Label()
        Me.lblHomeFaultsTitle = New System.Windows.Forms.Label()
        Me.ovlHomeGatewaysSum = New DradeTor.OverallValueLabel()
        Me.ovlHomeGatewaysAllFaults = New DradeTor.OverallValueLabel()
        Me.ovlHomeOtherDevicesSum = New DradeTor.OverallValueLabel()
        Me.ovlHomeOtherDevicesAllFaults = New DradeTor.OverallValueLabel()
        Me.ovlHomeAllFaults = New DradeTor.OverallValueLabel()
        Me.lblHomeCommonActionsTitle = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ovlHomeSwitchUserLevel = New DradeTor.OverallValueLabel()
        Me.ovlHomeShowFileActionsTab = New DradeTor.OverallValueLabel()
        Me.ovlHomeBroadcastCommands = New OverallValueLabel()
        Me.ovlHomeInfo = New OverallValueLabel()
        Me.ovlHomeOtherOptions = New OverallValueLabel()
        Me.ovlHomeTabletInfo = New DradeTor.OverallValueLabel()
        Me.tabLuminairesList = New System.Windows.Forms.TabPage()
        Me.dbpMainViewContainer = New DradeTor.DoubleBufferedPanel()
        Me.dbpLuminairesAdminToolsContainer = New DoubleBufferedPanel()
        Me.ovlLuminairesAddNew = New OverallValueLabel()
        Me.dbpLuminairesFilters = New DoubleBufferedPanel()
        Me.ovlLuminairesLumsSum = New OverallValueLabel()
        Me.ovlLuminairesLumsOnline = New OverallValueLabel()
        Me.ovlLuminairesLumsOffline = New OverallValueLabel()
        Me.ovlLuminairesLumsAllFault = New OverallValueLabel()
        Me.ovlLuminairesLumsBatteryFault = New OverallValueLabel()
        Me.ovlLuminairesLumsLampFault = New OverallValueLabel()
        Me.ovlLuminairesLumsOnTest = New OverallValueLabel()
        Me.ovlLuminairesLumsInEmergency = New OverallValueLabel()
        Me.ovlLuminairesLumsNotLampTestMade = New OverallValueLabel()
        Me.dbpLumList = New DradeTor.DoubleBufferedPanel()
        Me.lblLumListTitle = New System.Windows.Forms.Label()
        Me.lblLuminairesSearch = New System.Windows.Forms.Label()
        Me.txtoskLuminairesSearchbox = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.picboxLuminairesSearch = New System.Windows.Forms.PictureBox()
        Me.lblLuminairesSearchCurrentLang = New System.Windows.Forms.Label()
        Me.btnLuminairesListPrint = New System.Windows.Forms.Button()
        Me.lblLuminairesSearchInfo = New System.Windows.Forms.Label()
        Me.DGVpoints = New System.Windows.Forms.DataGridView()
        Me.Col_Address = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Zone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Gateway = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Installed = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Col_Luminaire = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Duration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Maintained = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Notes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FullyCharged = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_BatteryTest = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_LampTest = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_BatteryFault = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_NotConnectedBattery = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_LampFault = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_ChargerFault = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_MainsFault = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_InForcedEmergency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Hopcounter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Rssi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EventsCounter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StatusCounter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_LumVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ModVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RC1181version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DimmingLevel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_LastAutonomy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_LampTestMade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabLumDetails = New System.Windows.Forms.TabPage()
        Me.dbpLumDetailsViewContainer = New DradeTor.DoubleBufferedPanel()
        Me.dbpLumDetails = New DradeTor.DoubleBufferedPanel()
        Me.btnLumDetailsGoBack = New System.Windows.Forms.Button()
        Me.lblLumName = New System.Windows.Forms.Label()
        Me.lblLumDetailsUID = New System.Windows.Forms.Label()
        Me.lblLumDetailsOnlineSign = New System.Windows.Forms.Label()
        Me.lblLumDetailsFaultSign = New System.Windows.Forms.Label()
        Me.lblLumDetailsEmergencySign = New System.Windows.Forms.Label()
        Me.picboxLumDetailsPulseOnMessage = New System.Windows.Forms.PictureBox()
        Me.lblLumModelDesc = New System.Windows.Forms.Label()
        Me.picboxLumDetailsNote = New System.Windows.Forms.PictureBox()
        Me.lblLumDetailsNotes = New System.Windows.Forms.Label()
        Me.btnLumDetailsRequestStatusCmd = New System.Windows.Forms.Button()
        Me.btnLumDetailsMoreCommands = New System.Windows.Forms.Button()
        Me.btnLumDetailsEdit = New System.Windows.Forms.Button()
        Me.btnLumDetailsDelete = New System.Windows.Forms.Button()
        Me.btnLumDetailsShowInFloorPlan = New System.Windows.Forms.Button()
        Me.lblLumDetailsLiveStatusTitle = New System.Windows.Forms.Label()
        Me.DGVLumDetails = New System.Windows.Forms.DataGridView()
        Me.Col_ValueName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabFloorPlans = New System.Windows.Forms.TabPage()
        Me.dbpFloorPlansViewContainer = New DradeTor.DoubleBufferedPanel()
        Me.dbpFloorPlansAdminToolsContainer = New DoubleBufferedPanel()
        Me.ovlFloorPlansAddNewFloor = New DradeTor.OverallValueLabel()
        Me.ovlFloorPlansEditFloor = New OverallValueLabel()
        Me.ovlFloorPlansDeleteFloor = New DradeTor.OverallValueLabel()
        Me.ovlFloorPlansReorderPlans = New DradeTor.OverallValueLabel()
        Me.lblNewBGFilename = New System.Windows.Forms.Label()
        Me.lblNewBGFilename2 = New System.Windows.Forms.Label()
        Me.DGVavailableLuminaires = New System.Windows.Forms.DataGridView()
        Me.Col_AvailableLumsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkDrawLuminSign = New System.Windows.Forms.CheckBox()
        Me.btnFloorPlansRemoveLuminaireSign = New System.Windows.Forms.Button()
        Me.btnFloorPlansLockSignsPosition = New System.Windows.Forms.Button()
        Me.dbpFloorPlansContainer = New DradeTor.DoubleBufferedPanel()
        Me.lblFloorPlansTitle = New System.Windows.Forms.Label()
        Me.lblFloorPlansZoomTitle = New System.Windows.Forms.Label()
        Me.btnFloorPlansSizeMinus10 = New System.Windows.Forms.Button()
        Me.lblFloorPlansCurrentPlanZoomLevel = New System.Windows.Forms.Label()
        Me.btnFloorPlansSizePlus10 = New System.Windows.Forms.Button()
        Me.btnFloorPlansPrint = New System.Windows.Forms.Button()
        Me.btnFloorPlansFullScreen = New System.Windows.Forms.Button()
        Me.chkFloorPlansAlternateScreens = New System.Windows.Forms.CheckBox()
        Me.tbcFloorPlans = New System.Windows.Forms.TabControl()
        Me.tabLanguages = New System.Windows.Forms.TabPage()
        Me.dbpLanguagesContainer = New DradeTor.DoubleBufferedPanel()
        Me.lblLanguagesTitle = New System.Windows.Forms.Label()
        Me.ovlEnglishLang = New DradeTor.OverallValueLabel()
        Me.ovlGreekLang = New OverallValueLabel()
        Me.ovlNorwegianLang = New DradeTor.OverallValueLabel()
        Me.ovlSwedishLang = New OverallValueLabel()
        Me.tabInsertPoint = New System.Windows.Forms.TabPage()
        Me.dbpInsertPointContainer = New DoubleBufferedPanel()
        Me.btnInsertPointGoBack = New System.Windows.Forms.Button()
        Me.lblInsertPointTitle = New System.Windows.Forms.Label()
        Me.lblInsertPointSelectModel = New System.Windows.Forms.Label()
        Me.cboxInsertPointSelectModel = New System.Windows.Forms.ComboBox()
        Me.lblInsertPointModelDescription = New System.Windows.Forms.Label()
        Me.lblInsertPointAddress = New System.Windows.Forms.Label()
        Me.txtoskInsertPointAddress = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblInsertPointBubbleAddNewAddress = New System.Windows.Forms.Label()
        Me.picboxInsertPointLuminAddedOk = New System.Windows.Forms.PictureBox()
        Me.lblInsertPointName = New System.Windows.Forms.Label()
        Me.txtoskInsertPointName = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblInsertPointSelectZone = New System.Windows.Forms.Label()
        Me.cboxInsertPointSelectZone = New System.Windows.Forms.ComboBox()
        Me.lblInsertPointSelectGateway = New System.Windows.Forms.Label()
        Me.cboxInsertPointSelectGateway = New System.Windows.Forms.ComboBox()
        Me.lblInsertPointNotes = New System.Windows.Forms.Label()
        Me.txtoskInsertPointNotes = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.chkInsertPointInstalled = New System.Windows.Forms.CheckBox()
        Me.gboxInsertPointMaintained = New System.Windows.Forms.GroupBox()
        Me.lblInsertPointMaintained = New System.Windows.Forms.Label()
        Me.gboxInsertPointDuration = New System.Windows.Forms.GroupBox()
        Me.lblInsertPointDuration = New System.Windows.Forms.Label()
        Me.btnInsertPointAddNext = New System.Windows.Forms.Button()
        Me.btnInsertPointAddFinish = New System.Windows.Forms.Button()
        Me.btnInsertPointCancel = New System.Windows.Forms.Button()
        Me.picboxInsertPointLuminPic = New System.Windows.Forms.PictureBox()
        Me.tabInsertFloorPlan = New System.Windows.Forms.TabPage()
        Me.dbpInsertFloorPlanContainer = New DoubleBufferedPanel()
        Me.btnInsertFloorPlanGoBack = New System.Windows.Forms.Button()
        Me.lblInsertFloorPlanTitle = New System.Windows.Forms.Label()
        Me.lblInsertFloorPlanName = New System.Windows.Forms.Label()
        Me.txtoskInsertFloorPlanName = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.gboxInsertFloorPlanBackground = New System.Windows.Forms.GroupBox()
        Me.rbInsertFloorPlanBGnone = New System.Windows.Forms.RadioButton()
        Me.rbInsertFloorPlanBGexisting = New System.Windows.Forms.RadioButton()
        Me.rbInsertFloorPlanBGset = New System.Windows.Forms.RadioButton()
        Me.txtInsertFloorPlanBackgroundFilename = New System.Windows.Forms.TextBox()
        Me.btnInsertFloorPlanLoadBackground = New System.Windows.Forms.Button()
        Me.gboxInsertFloorPlanSize = New System.Windows.Forms.GroupBox()
        Me.rbInsertFloorPlanPresetSize1 = New System.Windows.Forms.RadioButton()
        Me.rbInsertFloorPlanPresetSize2 = New System.Windows.Forms.RadioButton()
        Me.rbInsertFloorPlanPresetSize3 = New System.Windows.Forms.RadioButton()
        Me.rbInsertFloorPlanCustomSize = New System.Windows.Forms.RadioButton()
        Me.lblInsertFloorPlanWidth = New System.Windows.Forms.Label()
        Me.txtoskInsertFloorPlanCustomWidth = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblInsertFloorPlanPX1 = New System.Windows.Forms.Label()
        Me.lblInsertFloorPlanHeight = New System.Windows.Forms.Label()
        Me.txtoskInsertFloorPlanCustomHeight = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblInsertFloorPlanPX2 = New System.Windows.Forms.Label()
        Me.btnInsertFloorPlanAdd = New System.Windows.Forms.Button()
        Me.btnInsertFloorPlanCancel = New System.Windows.Forms.Button()
        Me.tabAdminLogin = New System.Windows.Forms.TabPage()
        Me.dbpAdminLoginViewContainer = New DoubleBufferedPanel()
        Me.btnAdminLoginGoBack = New System.Windows.Forms.Button()
        Me.lblAdminLoginAdminTitle = New System.Windows.Forms.Label()
        Me.picboxAdminLoginUser = New System.Windows.Forms.PictureBox()
        Me.lblAdminLoginPassTitle = New System.Windows.Forms.Label()
        Me.txtoskAdminLoginPassword = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.chkAdminLoginRevealPass = New System.Windows.Forms.CheckBox()
        Me.btnAdminLoginLogin = New System.Windows.Forms.Button()
        Me.lblAdminLoginWrongPass = New System.Windows.Forms.Label()
        Me.lblAdminForgotPass = New System.Windows.Forms.Label()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.dbpSettingsViewContainer = New DoubleBufferedPanel()
        Me.lblSettingsTabTitle = New System.Windows.Forms.Label()
        Me.btnSettingsChangeAdminPass = New System.Windows.Forms.Button()
        Me.btnSettingsManufacturerMenu = New System.Windows.Forms.Button()
        Me.tbcSettings = New System.Windows.Forms.TabControl()
        Me.tabSettingsGeneral = New System.Windows.Forms.TabPage()
        Me.dbpSettingsGeneralContainer = New DoubleBufferedPanel()
        Me.tlpSettingsHowManyTimesFaultDebounce = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSettingsHowManyTimesFaultDebounce = New System.Windows.Forms.Label()
        Me.txtoskTimesFaultDebounceLimit = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.btnSetDebounceLimit = New System.Windows.Forms.Button()
        Me.tlpSettingsTimeoutCounterLimit = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSettingsTimeoutCounterLimit = New System.Windows.Forms.Label()
        Me.txtoskTimeoutCounterLimit = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.btnSetTimeoutCounterLimit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkSettingsLowRssiAsFault = New System.Windows.Forms.CheckBox()
        Me.lblSettingsLowRssiLimitMinusPrefix = New System.Windows.Forms.Label()
        Me.txtoskSettingsLowRssiLimit = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSettingsLowRssiLimitSet = New System.Windows.Forms.Button()
        Me.btnSettingsWiFi = New System.Windows.Forms.Button()
        Me.btnSettingsNetSettings = New System.Windows.Forms.Button()
        Me.btnSettingsDateTimeSettings = New System.Windows.Forms.Button()
        Me.btnSettingsScreensaverSettings = New System.Windows.Forms.Button()
        Me.tabSettingsTests = New System.Windows.Forms.TabPage()
        Me.dbpSettingsTestsContainer = New DoubleBufferedPanel()
        Me.lblSettingsFunctionTestTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFunctionTestIntervalRunEveryTitle = New System.Windows.Forms.Label()
        Me.cboxSettingsFunctionTestDayInterval = New System.Windows.Forms.ComboBox()
        Me.lblFunctionTestIntervalAtTitle = New System.Windows.Forms.Label()
        Me.dtSettingsFunctionTestTimeInterval = New System.Windows.Forms.DateTimePicker()
        Me.btnSettingsFunctionTestSet = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSettingsLampTestResendInterval = New System.Windows.Forms.Label()
        Me.txtoskSettingsLampTestResendIntervalValue = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.btnSettingsLampTestResendIntervalSet = New System.Windows.Forms.Button()
        Me.lblSettingsBatteryTestTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkSettingsCapacityTestEnabled1 = New System.Windows.Forms.CheckBox()
        Me.dtSettingsCapacityTestDate1 = New System.Windows.Forms.DateTimePicker()
        Me.dtSettingsCapacityTestTime1 = New System.Windows.Forms.DateTimePicker()
        Me.btnSettingsCapacityTest1Set = New System.Windows.Forms.Button()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkSettingsCapacityTestEnabled2 = New System.Windows.Forms.CheckBox()
        Me.dtSettingsCapacityTestDate2 = New System.Windows.Forms.DateTimePicker()
        Me.dtSettingsCapacityTestTime2 = New System.Windows.Forms.DateTimePicker()
        Me.btnSettingsCapacityTest2Set = New System.Windows.Forms.Button()
        Me.tabSettingsNotifications = New System.Windows.Forms.TabPage()
        Me.dbpSettingsNotificationsContainer = New UserInterface.DoubleBufferedPanel()
        Me.chkSettingsNotificationsNotifyFault = New System.Windows.Forms.CheckBox()
        Me.chkSettingsNotificationsNotifyEmergency = New System.Windows.Forms.CheckBox()
        Me.chkSettingsNotificationsNotifyTest = New System.Windows.Forms.CheckBox()
        Me.chkSettingsNotificationsNotifyNormal = New System.Windows.Forms.CheckBox()
        Me.chkBuzzerBeep = New System.Windows.Forms.CheckBox()
        Me.btnBuzzerTest = New System.Windows.Forms.Button()
        Me.tabSettingsEmails = New System.Windows.Forms.TabPage()
        Me.dbpSettingsEmailsContainer = New UserInterface.DoubleBufferedPanel()
        Me.chkSettingsEmailsSendNotificationMails = New System.Windows.Forms.CheckBox()
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails = New System.Windows.Forms.TableLayoutPanel()
        Me.chkSettingsEmailsSendScheduledReportMails = New System.Windows.Forms.CheckBox()
        Me.cboxSettingsEmailsSendScheduledReportMailsInterval = New System.Windows.Forms.ComboBox()
        Me.btnSettingsEmailsSendScheduledReportMailsIntervalSet = New System.Windows.Forms.Button()
        Me.lblSettingsEmailsInfo = New System.Windows.Forms.Label()
        Me.tbcEmailSettings = New System.Windows.Forms.TabControl()
        Me.tabEmailSettingsSender = New System.Windows.Forms.TabPage()
        Me.dbpSettingsEmailSenderContainer = New UserInterface.DoubleBufferedPanel()
        Me.lblSettingEmailSenderTitle = New System.Windows.Forms.Label()
        Me.lblSettingsEmailSenderMailDisplay = New System.Windows.Forms.Label()
        Me.btnSettingsSetSenderMail = New System.Windows.Forms.Button()
        Me.btnSettingsEmailsDeleteSenderMail = New System.Windows.Forms.Button()
        Me.btnSettingsEmailsSendTestMail = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.tlpSettingsEmailsHowToConfigureAcc = New System.Windows.Forms.TableLayoutPanel()
        Me.lblHowToConfigureEmail = New System.Windows.Forms.Label()
        Me.lblConfigureGmail = New System.Windows.Forms.LinkLabel()
        Me.lblConfigureYahoo = New System.Windows.Forms.LinkLabel()
        Me.tlpSettingsEmailsHowToSmtpHostPort = New System.Windows.Forms.TableLayoutPanel()
        Me.lblHowToMailServerHostAndPort = New System.Windows.Forms.Label()
        Me.lblGmailHostPort = New System.Windows.Forms.LinkLabel()
        Me.lblYahooHostPort = New System.Windows.Forms.LinkLabel()
        Me.tabEmailSettingsRecipients = New System.Windows.Forms.TabPage()
        Me.dbpSettingsEmailRecipientsContainer = New UserInterface.DoubleBufferedPanel()
        Me.btnSettingsEmailsRecipientsAdd = New System.Windows.Forms.Button()
        Me.btnSettingsEmailsRecipientsDelete = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.dgvSettingsEmailRecipients = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabSettingsTablet = New System.Windows.Forms.TabPage()
        Me.dbpSettingsTabletContainer = New DoubleBufferedPanel()
        Me.tlpSettingsScreenBrightness = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSettingsTabletScreenBrightness = New System.Windows.Forms.Label()
        Me.cboxSettingsTabletScreenBrightness = New System.Windows.Forms.ComboBox()
        Me.btnSettingsTabletScreenBrightnessSet = New System.Windows.Forms.Button()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSettingsTabletFanMode = New System.Windows.Forms.Label()
        Me.checkboxSettingsTabletFanMode = New System.Windows.Forms.CheckBox()
        Me.btnSettingsTabletFanModeSet = New System.Windows.Forms.Button()
        Me.tabGateways = New System.Windows.Forms.TabPage()
        Me.dbpGatewaysViewContainer = New DoubleBufferedPanel()
        Me.dbpGatewaysAdminTools = New DoubleBufferedPanel()
        Me.lblGatewaysTitle = New System.Windows.Forms.Label()
        Me.ovlGatewaysAddNew = New DradeTor.OverallValueLabel()
        Me.ovlGatewaysEditSelected = New DradeTor.OverallValueLabel()
        Me.ovlGatewaysDeleteSelected = New DradeTor.OverallValueLabel()
        Me.dbpGatewaysList = New DoubleBufferedPanel()
        Me.lblGatewaysListTitle = New System.Windows.Forms.Label()
        Me.tlpGatewaysListSum = New System.Windows.Forms.TableLayoutPanel()
        Me.lblGatewaysListSumTitle = New System.Windows.Forms.Label()
        Me.lblGatewaysListSumValue = New System.Windows.Forms.Label()
        Me.btnGateWayListPrint = New System.Windows.Forms.Button()
        Me.DGVgateways = New System.Windows.Forms.DataGridView()
        Me.Col_GatewayName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayIPSerial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayUid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayModel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayConnStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewaySID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayRFChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayRCmodVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayLumsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayExtendersCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayWirelessIOCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GatewayNotRegNodesCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabInsertGateway = New System.Windows.Forms.TabPage()
        Me.dbpInsertGatewayViewContainer = New DoubleBufferedPanel()
        Me.btnInsertGatewayGoBack = New System.Windows.Forms.Button()
        Me.lblInsertGatewayTitle = New System.Windows.Forms.Label()
        Me.lblInsertGatewaySelectGateway = New System.Windows.Forms.Label()
        Me.cboxInsertGatewaySelectGateway = New System.Windows.Forms.ComboBox()
        Me.lblInsertGatewayModelDescription = New System.Windows.Forms.Label()
        Me.lblInsertGatewayName = New System.Windows.Forms.Label()
        Me.txtoskInsertGatewayName = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblInsertGatewayBubbleAddNewName = New System.Windows.Forms.Label()
        Me.gboxInsertGatewayConnectionType = New System.Windows.Forms.GroupBox()
        Me.lblInsertGatewayConnectionType = New System.Windows.Forms.Label()
        Me.lblInsertGatewayIP = New System.Windows.Forms.Label()
        Me.txtoskInsertGatewayIP = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblInsertGatewayBubbleAddNewIP = New System.Windows.Forms.Label()
        Me.lblInsertGatewayFTserial = New System.Windows.Forms.Label()
        Me.txtoskInsertGatewayFTSerialNumber = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblInsertGatewayBubbleAddNewSerial = New System.Windows.Forms.Label()
        Me.lblInsertGatewaySysID = New System.Windows.Forms.Label()
        Me.txtoskInsertGatewaySysID = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblInsertGatewayDevID = New System.Windows.Forms.Label()
        Me.txtoskInsertGatewayDevID = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.btnInsertGatewayAddNext = New System.Windows.Forms.Button()
        Me.btnInsertGatewayAddFinish = New System.Windows.Forms.Button()
        Me.btnInsertGatewayCancel = New System.Windows.Forms.Button()
        Me.picboxInsertGatewayAddedOk = New System.Windows.Forms.PictureBox()
        Me.picboxInsertGateway = New System.Windows.Forms.PictureBox()
        Me.tabFloorPlansReorder = New System.Windows.Forms.TabPage()
        Me.dbpFloorPlansReorderViewContainer = New DradeTor.DoubleBufferedPanel()
        Me.dgvFloorPlansReorderList = New System.Windows.Forms.DataGridView()
        Me.Col_FPlansReorderName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnFloorPlansReorderMoveUp = New System.Windows.Forms.Button()
        Me.btnFloorPlansReorderMoveDown = New System.Windows.Forms.Button()
        Me.btnFloorPlansReorderApply = New System.Windows.Forms.Button()
        Me.btnFloorPlansReorderCancel = New System.Windows.Forms.Button()
        Me.tabInsertPointSelectType = New System.Windows.Forms.TabPage()
        Me.dbpInsertPointSelectTypeView = New DoubleBufferedPanel()
        Me.btnPointTypesGoBack = New System.Windows.Forms.Button()
        Me.lblPointTypesTitle = New System.Windows.Forms.Label()
        Me.ovlPointTypeLuminaire = New OverallValueLabel()
        Me.ovlPointTypeExtender = New OverallValueLabel()
        Me.ovlPointTypeWirelessIO = New OverallValueLabel()
        Me.tabEvents = New System.Windows.Forms.TabPage()
        Me.dbpEventsViewContainer = New DoubleBufferedPanel()
        Me.dbpEventsContainer = New DoubleBufferedPanel()
        Me.lblEventsListTitle = New System.Windows.Forms.Label()
        Me.btnEventsListClear = New System.Windows.Forms.Button()
        Me.btnEventsListExport = New System.Windows.Forms.Button()
        Me.btnEventsListPrint = New System.Windows.Forms.Button()
        Me.DGVevents = New System.Windows.Forms.DataGridView()
        Me.Col_EventDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EventCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EventName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EventSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EventDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabEventDetails = New System.Windows.Forms.TabPage()
        Me.dbpEventDetailsViewContainer = New DoubleBufferedPanel()
        Me.dbpEventDetailsContainer = New DoubleBufferedPanel()
        Me.btnEventDetailsGoBack = New System.Windows.Forms.Button()
        Me.lblEventDetailsTitle = New System.Windows.Forms.Label()
        Me.picboxEventDetails = New System.Windows.Forms.PictureBox()
        Me.lblEventDetailsTime = New System.Windows.Forms.Label()
        Me.lblEventDetailsDescription = New System.Windows.Forms.Label()
        Me.btnEventDetailsShowInFloorPlan = New System.Windows.Forms.Button()
        Me.DGVeventDetails = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabAllCommands = New System.Windows.Forms.TabPage()
        Me.dbpAllCommandsContainer = New DoubleBufferedPanel()
        Me.btnAllCommandsGoBack = New System.Windows.Forms.Button()
        Me.lblAllCommandsTitle = New System.Windows.Forms.Label()
        Me.ovlAllCommandsStartLampTest = New OverallValueLabel()
        Me.ovlAllCommandsStartBatTest = New OverallValueLabel()
        Me.ovlAllCommandsStopTest = New OverallValueLabel()
        Me.ovlAllCommandsRequestStatus = New OverallValueLabel()
        Me.ovlAllCommandsForcedEmergency = New OverallValueLabel()
        Me.ovlAllCommandsResetFaults = New OverallValueLabel()
        Me.ovlAllCommandsInihibitLuminairy = New OverallValueLabel()
        Me.ovlAllCommandsCloseLamp = New OverallValueLabel()
        Me.ovlAllCommandsResetSoftware = New OverallValueLabel()
        Me.ovlAllCommandsDaliStartIdentification = New OverallValueLabel()
        Me.ovlAllCommandsSetTimeToSend = New DradeTor.OverallValueLabel()
        Me.ovlAllCommandsCustom = New OverallValueLabel()
        Me.ovlAllCommandsDimmingLevel0 = New OverallValueLabel()
        Me.ovlAllCommandsDimmingLevel20 = New OverallValueLabel()
        Me.ovlAllCommandsDimmingLevel40 = New OverallValueLabel()
        Me.ovlAllCommandsDimmingLevel60 = New OverallValueLabel()
        Me.ovlAllCommandsDimmingLevel80 = New OverallValueLabel()
        Me.ovlAllCommandsDimmingLevel100 = New OverallValueLabel()
        Me.tabInfo = New System.Windows.Forms.TabPage()
        Me.dbpInfoContainer = New DoubleBufferedPanel()
        Me.btnInfoGoBack = New System.Windows.Forms.Button()
        Me.lblTabInfoTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblInfoSoftwareVersion = New System.Windows.Forms.Label()
        Me.lblInfoSoftwareVersionValue = New System.Windows.Forms.Label()
        Me.lblInfoNetworkStatus = New System.Windows.Forms.Label()
        Me.picboxNetworkAvailability = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblInfoTechInfo = New System.Windows.Forms.Label()
        Me.txtoskInfoTechInfoValue = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.btnInfoTechInfoSet = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblInfoTechTelephone = New System.Windows.Forms.Label()
        Me.txtoskInfoTechTelephoneValue = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.btnInfoTechTelephoneSet = New System.Windows.Forms.Button()
        Me.dbpNetworkInterfacesContainer = New DradeTor.DoubleBufferedPanel()
        Me.lblInfoNetworkIfsTitle = New System.Windows.Forms.Label()
        Me.DGVnetworkInterfaces = New System.Windows.Forms.DataGridView()
        Me.Col_ActiveNetIfsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ActiveNetIfsIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ActiveNetIfsMac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dbpCommunicationStatistics = New DradeTor.DoubleBufferedPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGoodPacks = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBadPacks = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEventsCount = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtStatusCount = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnReceive = New System.Windows.Forms.Button()
        Me.OvalShape1 = New System.Windows.Forms.PictureBox()
        Me.tabAllFaults = New System.Windows.Forms.TabPage()
        Me.dbpAllFaultsViewContainer = New DradeTor.DoubleBufferedPanel()
        Me.dbpAllFaultsContainer = New DradeTor.DoubleBufferedPanel()
        Me.btnAllFaultsGoBack = New System.Windows.Forms.Button()
        Me.lblAllFaultsTitle = New System.Windows.Forms.Label()
        Me.btnAllFaultsRegisterLuminaire = New System.Windows.Forms.Button()
        Me.btnAllFaultsRegisterGateway = New System.Windows.Forms.Button()
        Me.dgvAllFaults = New System.Windows.Forms.DataGridView()
        Me.Col_FaultsAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FaultsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FaultsSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FaultsDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ParentGateway = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabSystemTest = New System.Windows.Forms.TabPage()
        Me.dbpSystemTestViewContainer = New DradeTor.DoubleBufferedPanel()
        Me.btnSystemTestGoBack = New System.Windows.Forms.Button()
        Me.lblSystemTestTitle = New System.Windows.Forms.Label()
        Me.lblSystemTestCountdown = New System.Windows.Forms.Label()
        Me.btnSystemTestLampTestCancel = New System.Windows.Forms.Button()
        Me.DoubleBufferedPanel3 = New DradeTor.DoubleBufferedPanel()
        Me.ovlSystemTestAllPoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestOnlinePoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestOfflinePoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestInTestPoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestInEmergencyPoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestInForcedEmergencyPoints = New OverallValueLabel()
        Me.ovlSystemTestAnyFaultPoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestLampFaultPoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestBatteryFaultPoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestNotFullyChargedPoints = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestLampTestMadePoints = New OverallValueLabel()
        Me.ovlSystemTestUIDsSentStatusCount = New DradeTor.OverallValueLabel()
        Me.ovlSystemTestAllStatusRXcount = New DradeTor.OverallValueLabel()
        Me.dbpLampTestViewContainer = New DradeTor.DoubleBufferedPanel()
        Me.lblSystemTestTxStartTestCounter = New System.Windows.Forms.Label()
        Me.picboxSystemTestTxStartTestCmd = New System.Windows.Forms.PictureBox()
        Me.lblLampTestTxStartLampTestCounterValue = New System.Windows.Forms.Label()
        Me.lblSystemTestUIDsSentStatus = New System.Windows.Forms.Label()
        Me.lblSystemTestTxStopTestCounter = New System.Windows.Forms.Label()
        Me.picboxSystemTestTxStopTestCmd = New System.Windows.Forms.PictureBox()
        Me.lblLampTestTxStopTestCounterValue = New System.Windows.Forms.Label()
        Me.lbSystemTestUIDsSentStatus = New System.Windows.Forms.ListBox()
        Me.tabAutoDetection = New System.Windows.Forms.TabPage()
        Me.dbpAutoDetectionViewContainer = New UserInterface.DoubleBufferedPanel()
        Me.dbpAutoDetectionContainer = New UserInterface.DoubleBufferedPanel()
        Me.btnAutoDetectionGoBack = New System.Windows.Forms.Button()
        Me.lblAutoDetectionTitle = New System.Windows.Forms.Label()
        Me.lblAutoDetectionCountdown = New System.Windows.Forms.Label()
        Me.lblAutoDetectionListTitle = New System.Windows.Forms.Label()
        Me.tlpAutoDetectionTotalFound = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAutoDetectionTotalFoundTitle = New System.Windows.Forms.Label()
        Me.lblAutoDetectionTotalFoundValue = New System.Windows.Forms.Label()
        Me.dgvAutoDetected = New System.Windows.Forms.DataGridView()
        Me.Col_AutoDetectedName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_AutoDetectedType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_AutoDetectedModel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabOtherOptions = New System.Windows.Forms.TabPage()
        Me.dbpOtherOptionsViewContainer = New DoubleBufferedPanel()
        Me.btnOtherOptionsGoBack = New System.Windows.Forms.Button()
        Me.lblOtherOptionsTitle = New System.Windows.Forms.Label()
        Me.ovlOtherOptsAddPoint = New OverallValueLabel()
        Me.ovlOtherOptsAutoDetection = New OverallValueLabel()
        Me.ovlOtherOptsInstallWizard = New OverallValueLabel()
        Me.ovlOtherOptsImportNamingFile = New OverallValueLabel()
        Me.ovlOtherOptsExportNamingFile = New OverallValueLabel()
        Me.ovlOtherOptsResetEntitiesStatus = New OverallValueLabel()
        Me.ovlOtherOptsPrintReport = New OverallValueLabel()
        Me.ovlOtherOptsExportLogfilesToUSB = New OverallValueLabel()
        Me.ovlOtherOptsCheck4Update = New OverallValueLabel()
        Me.ovlOtherOptsConfigureIpGateway = New OverallValueLabel()
        Me.ovlOtherOptsMultifuncDevices = New OverallValueLabel()
        Me.ovlOtherOptsManualInstallTool = New OverallValueLabel()
        Me.ovlOtherOptsRssiTest = New OverallValueLabel()
        Me.ovlOtherOptsSpectrumAnalysis = New DradeTor.OverallValueLabel()
        Me.tabOtherDevices = New System.Windows.Forms.TabPage()
        Me.dbpOtherDevsContainer = New DoubleBufferedPanel()
        Me.dbpOtherDevsAdminTools = New DoubleBufferedPanel()
        Me.lblOtherDevicesTitle = New System.Windows.Forms.Label()
        Me.ovlOtherDevsAddExtender = New OverallValueLabel()
        Me.ovlOtherDevsEditExtender = New OverallValueLabel()
        Me.ovlOtherDevsDeleteExtender = New OverallValueLabel()
        Me.dbpOtherDevsList = New DoubleBufferedPanel()
        Me.lblOtherDevicesListTitle = New System.Windows.Forms.Label()
        Me.tlbOtherDevicesSum = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOtherDevicesSumTitle = New System.Windows.Forms.Label()
        Me.lblOtherDevicesSumValue = New System.Windows.Forms.Label()
        Me.btnOtherDevsPrint = New System.Windows.Forms.Button()
        Me.dgvOtherDevices = New System.Windows.Forms.DataGridView()
        Me.Col_OtherDevs_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_UID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Gateway = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_HopCounter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_RssiLevel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_RC1181_version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Sid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Channel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_DeviceVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_EventsCounter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_StatusCounter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Relay1Armed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Relay2Armed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Signal1Detected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Signal2Detected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_VCC_NOK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_OtherDevs_Supply_From_DC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabRSSITester = New System.Windows.Forms.TabPage()
        Me.dbpRssiTesterContainer = New DradeTor.DoubleBufferedPanel()
        Me.btnRssiTesterGoBack = New System.Windows.Forms.Button()
        Me.lblRssiTesterConfigTitle = New System.Windows.Forms.Label()
        Me.lblRssiTesterSelectDevice = New System.Windows.Forms.Label()
        Me.cboxRssiTesterSelectDevice = New System.Windows.Forms.ComboBox()
        Me.lblRssiTesterConfigSID = New System.Windows.Forms.Label()
        Me.txtoskRssiTesterConfigSID = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblRssiTesterConfigChannel = New System.Windows.Forms.Label()
        Me.cboxRssiTesterConfigRFChannel = New System.Windows.Forms.ComboBox()
        Me.btnRSSITesterConfigUpdate = New System.Windows.Forms.Button()
        Me.btnRssiTesterConfigDefaultValues = New System.Windows.Forms.Button()
        Me.tabWlessNetConfig = New System.Windows.Forms.TabPage()
        Me.dbpWlessNetConfigContainer = New DradeTor.DoubleBufferedPanel()
        Me.btnManualNetConfigUpdateProcessGoBack = New System.Windows.Forms.Button()
        Me.lblManualNetConfigUpdateProcessTitle = New System.Windows.Forms.Label()
        Me.lblManualNetConfigUpdateSelectDevice = New System.Windows.Forms.Label()
        Me.cboxManualNetConfigUpdateSelectDevice = New System.Windows.Forms.ComboBox()
        Me.btnManualNetConfigUpdateProcessScan = New System.Windows.Forms.Button()
        Me.lblManualNetConfigUpdateProcessFrom = New System.Windows.Forms.Label()
        Me.lblManualNetConfigUpdateProcessTo = New System.Windows.Forms.Label()
        Me.lblManualNetConfigUpdateSID_from = New System.Windows.Forms.Label()
        Me.txtoskManualNetConfigUpdateSID_from = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblManualNetConfigUpdateRFChannel_from = New System.Windows.Forms.Label()
        Me.cboxManualNetConfigUpdateCH_from = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtoskManualNetConfigUpdateSID_to = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboxManualNetConfigUpdateCH_to = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtoskManualNetConfigUpdateNID_from = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtoskManualNetConfigUpdateNID_to = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.dgvListManualNetConfigUpdate_from = New System.Windows.Forms.DataGridView()
        Me.Col_ManualNetConfigFromUid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ManualNetConfigFromNodeType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvListManualNetConfigUpdate_to = New System.Windows.Forms.DataGridView()
        Me.Col_ManualNetConfigToUid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ManualNetConfigToNodeType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnManualNetConfigUpdateProcessUpdateSelected = New System.Windows.Forms.Button()
        Me.tabEvralorTabletInfo = New System.Windows.Forms.TabPage()
        Me.dbpEvralorTabletInfo = New DradeTor.DoubleBufferedPanel()
        Me.btnTabletInfoGoBack = New System.Windows.Forms.Button()
        Me.lblTabletInfoTitle = New System.Windows.Forms.Label()
        Me.BatteryIndicatorTabletInfo1 = New BatteryIndicator()
        Me.tlpTabletInfo = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTabletInfoFWversion = New System.Windows.Forms.Label()
        Me.txtoskTabletInfoFWversion = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblTabletInfoBatteryLevel = New System.Windows.Forms.Label()
        Me.txtoskTabletInfoBatteryLevel = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblTabletInfoBatteryConnected = New System.Windows.Forms.Label()
        Me.txtoskTabletInfoBatteryConnected = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblTabletInfoBatteryCharging = New System.Windows.Forms.Label()
        Me.txtoskTabletInfoBatteryCharging = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblTabletInfoBatteryCutoff = New System.Windows.Forms.Label()
        Me.txtoskTabletInfoBatteryCutoff = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblTabletInfoInEmergency = New System.Windows.Forms.Label()
        Me.txtoskTabletInfoInEmergency = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblTabletInfoInternalComm = New System.Windows.Forms.Label()
        Me.txtoskTabletInfoInternalComm = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtoskTabletInfoBatLevelNoAvgDebug = New OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtoskTabletInfoBatVoltageDebug = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.cboxOlyTabletBuzzerMode = New System.Windows.Forms.ComboBox()
        Me.cboxOlyTabletLedMode = New System.Windows.Forms.ComboBox()
        Me.btnTestCommTablet = New System.Windows.Forms.Button()
        Me.picboxOlyTabletRX_LED = New System.Windows.Forms.PictureBox()
        Me.tabDeviceFunctionSelect = New System.Windows.Forms.TabPage()
        Me.dbpDevFuncSelectContainer = New DradeTor.DoubleBufferedPanel()
        Me.btnDevFuncSelectGoBack = New System.Windows.Forms.Button()
        Me.lblDevFuncSelectTitle = New System.Windows.Forms.Label()
        Me.lblDevFuncSelectAvailable = New System.Windows.Forms.Label()
        Me.lblDevFuncSelectAssigned = New System.Windows.Forms.Label()
        Me.dgvDevFunctSel_Available = New System.Windows.Forms.DataGridView()
        Me.Col_DevFunctSel_ftdiserial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDevFunctSel_Assigned = New System.Windows.Forms.DataGridView()
        Me.Col_DevFunctSel_name2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DevFunctSel_ftdiserial2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DevFunctSel_function2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboxDevFuncSelectFunctions = New System.Windows.Forms.ComboBox()
        Me.btnDevFuncSelectAddSelected = New System.Windows.Forms.Button()
        Me.btnDevFuncSelectRemoveSelected = New System.Windows.Forms.Button()
        Me.tabSpectrumAnalysis = New System.Windows.Forms.TabPage()
        Me.dbpSpectrumAnalyze = New DradeTor.DoubleBufferedPanel()
        Me.btnSpectrumAnalyzerGoBack = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblSpecAnSelectDevice = New System.Windows.Forms.Label()
        Me.cboxSpecAnSelectDevice = New System.Windows.Forms.ComboBox()
        Me.btnSpecAnalysisStart = New System.Windows.Forms.Button()
        Me.btnSpecAnalysisStop = New System.Windows.Forms.Button()
        Me.btnSpecAnPositionNext = New System.Windows.Forms.Button()
        Me.lblSpecAnPositionTimeDisplay = New System.Windows.Forms.Label()
        Me.btnSpecAnPrint = New System.Windows.Forms.Button()
        Me.dbpSpecAnDisplaysContainer = New DradeTor.DoubleBufferedPanel()
        Me.SpectrumChannel18Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel17Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel15Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel13Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel11Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel10Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel9Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel8Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel5Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel4Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel3Display = New DradeTor.SpectrumVolumeDisplay()
        Me.SpectrumChannel2Display = New DradeTor.SpectrumVolumeDisplay()
        Me.lblSpectAnalysisChannel2 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel3 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel4 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel5 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel8 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel9 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel10 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel11 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel13 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel15 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel17 = New System.Windows.Forms.Label()
        Me.lblSpectAnalysisChannel18 = New System.Windows.Forms.Label()
        Me.lblSpecAnLastRunMeasurements = New System.Windows.Forms.Label()
        Me.lblSpecAnLastRunDuration = New System.Windows.Forms.Label()
        Me.picboxSpecAnShortDurationWarning = New System.Windows.Forms.PictureBox()
        Me.lblSpecAnShortDurationWarning = New System.Windows.Forms.Label()
        Me.lblMaxColorMemo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabFile = New System.Windows.Forms.TabPage()
        Me.dbpFileViewContainer = New DoubleBufferedPanel()
        Me.btnFileGoBack = New System.Windows.Forms.Button()
        Me.lblFileTitle = New System.Windows.Forms.Label()
        Me.ovlFileNew = New OverallValueLabel()
        Me.ovlFileOpen = New DradeTor.OverallValueLabel()
        Me.ovlFileSaveFile = New DradeTor.OverallValueLabel()
        Me.ovlFileSaveFileAs = New DradeTor.OverallValueLabel()
        Me.dbpNotificationsBar = New DoubleBufferedPanel()
        Me.picboxLastNotification = New System.Windows.Forms.PictureBox()
        Me.txtLastNotification = New System.Windows.Forms.TextBox()
        Me.btnAckn = New System.Windows.Forms.Button()
        Me.dbpToastNotification = New DradeTor.DoubleBufferedPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNotification = New System.Windows.Forms.Label()
        Me.btnToastClose = New System.Windows.Forms.Button()
        Me.tmrPingEthGways = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateCurrentDatetime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAlternateScreens = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoRefreshLuminairesStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrConnDelay = New System.Windows.Forms.Timer(Me.components)
        Me.tmrShowRemainingTimeForRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPerformScheduledTests = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MyToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmr_Insttool_UpdateAvailable = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_RSSITester_Update = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_DevFunctSel_UpdateAvailable = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSendScheduledGeneralReport = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.TimerOverallValuesUpdater = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCheckSaved = New System.Windows.Forms.Timer(Me.components)
        Me.pTitleBackground.SuspendLayout()
        Me.dbpTabsMenuContainer.SuspendLayout()
        Me.flpMainMenu.SuspendLayout()
        Me.tbcMainTabs.SuspendLayout()
        Me.tabHome.SuspendLayout()
        Me.dbpHomeViewContainer.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.tabLuminairesList.SuspendLayout()
        Me.dbpMainViewContainer.SuspendLayout()
        Me.dbpLuminairesAdminToolsContainer.SuspendLayout()
        Me.dbpLuminairesFilters.SuspendLayout()
        Me.dbpLumList.SuspendLayout()
        Me.tabLumDetails.SuspendLayout()
        Me.dbpLumDetailsViewContainer.SuspendLayout()
        Me.dbpLumDetails.SuspendLayout()
        Me.tabFloorPlans.SuspendLayout()
        Me.dbpFloorPlansViewContainer.SuspendLayout()
        Me.dbpFloorPlansAdminToolsContainer.SuspendLayout()
        Me.dbpFloorPlansContainer.SuspendLayout()
        Me.tabLanguages.SuspendLayout()
        Me.dbpLanguagesContainer.SuspendLayout()
        Me.tabInsertPoint.SuspendLayout()
        Me.dbpInsertPointContainer.SuspendLayout()
        Me.gboxInsertPointMaintained.SuspendLayout()
        Me.gboxInsertPointDuration.SuspendLayout()
        Me.tabInsertFloorPlan.SuspendLayout()
        Me.dbpInsertFloorPlanContainer.SuspendLayout()
        Me.gboxInsertFloorPlanBackground.SuspendLayout()
        Me.gboxInsertFloorPlanSize.SuspendLayout()
        Me.tabAdminLogin.SuspendLayout()
        Me.dbpAdminLoginViewContainer.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.dbpSettingsViewContainer.SuspendLayout()
        Me.tbcSettings.SuspendLayout()
        Me.tabSettingsGeneral.SuspendLayout()
        Me.dbpSettingsGeneralContainer.SuspendLayout()
        Me.tlpSettingsHowManyTimesFaultDebounce.SuspendLayout()
        Me.tlpSettingsTimeoutCounterLimit.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tabSettingsTests.SuspendLayout()
        Me.dbpSettingsTestsContainer.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.tabSettingsNotifications.SuspendLayout()
        Me.dbpSettingsNotificationsContainer.SuspendLayout()
        Me.tabSettingsEmails.SuspendLayout()
        Me.dbpSettingsEmailsContainer.SuspendLayout()
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.SuspendLayout()
        Me.tbcEmailSettings.SuspendLayout()
        Me.tabEmailSettingsSender.SuspendLayout()
        Me.dbpSettingsEmailSenderContainer.SuspendLayout()
        Me.tlpSettingsEmailsHowToConfigureAcc.SuspendLayout()
        Me.tlpSettingsEmailsHowToSmtpHostPort.SuspendLayout()
        Me.tabEmailSettingsRecipients.SuspendLayout()
        Me.dbpSettingsEmailRecipientsContainer.SuspendLayout()
        Me.tabSettingsTablet.SuspendLayout()
        Me.dbpSettingsTabletContainer.SuspendLayout()
        Me.tlpSettingsScreenBrightness.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.tabGateways.SuspendLayout()
        Me.dbpGatewaysViewContainer.SuspendLayout()
        Me.dbpGatewaysAdminTools.SuspendLayout()
        Me.dbpGatewaysList.SuspendLayout()
        Me.tlpGatewaysListSum.SuspendLayout()
        Me.tabInsertGateway.SuspendLayout()
        Me.dbpInsertGatewayViewContainer.SuspendLayout()
        Me.gboxInsertGatewayConnectionType.SuspendLayout()
        Me.tabFloorPlansReorder.SuspendLayout()
        Me.dbpFloorPlansReorderViewContainer.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.tabInsertPointSelectType.SuspendLayout()
        Me.dbpInsertPointSelectTypeView.SuspendLayout()
        Me.tabEvents.SuspendLayout()
        Me.dbpEventsViewContainer.SuspendLayout()
        Me.dbpEventsContainer.SuspendLayout()
        Me.tabEventDetails.SuspendLayout()
        Me.dbpEventDetailsViewContainer.SuspendLayout()
        Me.dbpEventDetailsContainer.SuspendLayout()
        Me.tabAllCommands.SuspendLayout()
        Me.dbpAllCommandsContainer.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        Me.dbpInfoContainer.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.dbpNetworkInterfacesContainer.SuspendLayout()
        Me.dbpCommunicationStatistics.SuspendLayout()
        Me.tabAllFaults.SuspendLayout()
        Me.dbpAllFaultsViewContainer.SuspendLayout()
        Me.dbpAllFaultsContainer.SuspendLayout()
        Me.tabSystemTest.SuspendLayout()
        Me.dbpSystemTestViewContainer.SuspendLayout()
        Me.DoubleBufferedPanel3.SuspendLayout()
        Me.dbpLampTestViewContainer.SuspendLayout()
        Me.tabAutoDetection.SuspendLayout()
        Me.dbpAutoDetectionViewContainer.SuspendLayout()
        Me.dbpAutoDetectionContainer.SuspendLayout()
        Me.tlpAutoDetectionTotalFound.SuspendLayout()
        Me.tabOtherOptions.SuspendLayout()
        Me.dbpOtherOptionsViewContainer.SuspendLayout()
        Me.tabOtherDevices.SuspendLayout()
        Me.dbpOtherDevsContainer.SuspendLayout()
        Me.dbpOtherDevsAdminTools.SuspendLayout()
        Me.dbpOtherDevsList.SuspendLayout()
        Me.tlbOtherDevicesSum.SuspendLayout()
        Me.tabRSSITester.SuspendLayout()
        Me.dbpRssiTesterContainer.SuspendLayout()
        Me.tabWlessNetConfig.SuspendLayout()
        Me.dbpWlessNetConfigContainer.SuspendLayout()
        Me.tabEvralorTabletInfo.SuspendLayout()
        Me.dbpEvralorTabletInfo.SuspendLayout()
        Me.tlpTabletInfo.SuspendLayout()
        Me.tabDeviceFunctionSelect.SuspendLayout()
        Me.dbpDevFuncSelectContainer.SuspendLayout()
        Me.tabSpectrumAnalysis.SuspendLayout()
        Me.dbpSpectrumAnalyze.SuspendLayout()
        Me.dbpSpecAnDisplaysContainer.SuspendLayout()
        Me.tabFile.SuspendLayout()
        Me.dbpFileViewContainer.SuspendLayout()
        Me.dbpNotificationsBar.SuspendLayout()
        Me.dbpToastNotification.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.picboxAppLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxUSB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxLanguageSettingFlag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxUserLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxLuminairesSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVpoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxLumDetailsPulseOnMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxLumDetailsNote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVLumDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVavailableLuminaires, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxInsertPointLuminAddedOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxInsertPointLuminPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxAdminLoginUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSettingsEmailRecipients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVgateways, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxInsertGatewayAddedOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxInsertGateway, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFloorPlansReorderList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVevents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxEventDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVeventDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxNetworkAvailability, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVnetworkInterfaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OvalShape1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAllFaults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxSystemTestTxStartTestCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxSystemTestTxStopTestCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAutoDetected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvOtherDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvListManualNetConfigUpdate_from, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvListManualNetConfigUpdate_to, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxOlyTabletRX_LED, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevFunctSel_Available, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDevFunctSel_Assigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxSpecAnShortDurationWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxLastNotification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pTitleBackground
        '
        Me.pTitleBackground.Controls.Add(Me.picboxAppLogo)
        Me.pTitleBackground.Controls.Add(Me.lblSystemDateTime)
        Me.pTitleBackground.Controls.Add(Me.lblCurrentWorkingFileName)
        Me.pTitleBackground.Controls.Add(Me.lblTitleBarOnlineSign)
        Me.pTitleBackground.Controls.Add(Me.lblTitleBarFaultSign)
        Me.pTitleBackground.Controls.Add(Me.lblTitleBarInEmergencySign)
        Me.pTitleBackground.Controls.Add(Me.lblTitleBarInTestSign)
        Me.pTitleBackground.Controls.Add(Me.lblTitleBarInForcedEmergencySign)
        Me.pTitleBackground.Controls.Add(Me.picBoxUSB)
        Me.pTitleBackground.Controls.Add(Me.picboxLanguageSettingFlag)
        Me.pTitleBackground.Controls.Add(Me.lblUserLevel)
        Me.pTitleBackground.Controls.Add(Me.picboxUserLevel)
        Me.pTitleBackground.Controls.Add(Me.picboxExit)
        Me.pTitleBackground.Location = New System.Drawing.Point(0, 0)
        Me.pTitleBackground.Name = "pTitleBackground"
        Me.pTitleBackground.Size = New System.Drawing.Size(1024, 33)
        Me.pTitleBackground.TabIndex = 0
        '
        'picboxAppLogo
        '
        Me.picboxAppLogo.Location = New System.Drawing.Point(0, 0)
        Me.picboxAppLogo.Name = "picboxAppLogo"
        Me.picboxAppLogo.Size = New System.Drawing.Size(110, 33)
        Me.picboxAppLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxAppLogo.TabIndex = 0
        '
        'lblSystemDateTime
        '
        Me.lblSystemDateTime.Location = New System.Drawing.Point(112, 0)
        Me.lblSystemDateTime.Name = "lblSystemDateTime"
        Me.lblSystemDateTime.Size = New System.Drawing.Size(150, 33)
        Me.lblSystemDateTime.TabIndex = 1
        Me.lblSystemDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrentWorkingFileName
        '
        Me.lblCurrentWorkingFileName.Location = New System.Drawing.Point(264, 0)
        Me.lblCurrentWorkingFileName.Name = "lblCurrentWorkingFileName"
        Me.lblCurrentWorkingFileName.Size = New System.Drawing.Size(140, 33)
        Me.lblCurrentWorkingFileName.TabIndex = 2
        Me.lblCurrentWorkingFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitleBarOnlineSign
        '
        Me.lblTitleBarOnlineSign.Location = New System.Drawing.Point(406, 0)
        Me.lblTitleBarOnlineSign.Name = "lblTitleBarOnlineSign"
        Me.lblTitleBarOnlineSign.Size = New System.Drawing.Size(64, 33)
        Me.lblTitleBarOnlineSign.TabIndex = 3
        Me.lblTitleBarOnlineSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitleBarFaultSign
        '
        Me.lblTitleBarFaultSign.Location = New System.Drawing.Point(472, 0)
        Me.lblTitleBarFaultSign.Name = "lblTitleBarFaultSign"
        Me.lblTitleBarFaultSign.Size = New System.Drawing.Size(64, 33)
        Me.lblTitleBarFaultSign.TabIndex = 4
        Me.lblTitleBarFaultSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleBarFaultSign.Visible = False
        '
        'lblTitleBarInEmergencySign
        '
        Me.lblTitleBarInEmergencySign.Location = New System.Drawing.Point(538, 0)
        Me.lblTitleBarInEmergencySign.Name = "lblTitleBarInEmergencySign"
        Me.lblTitleBarInEmergencySign.Size = New System.Drawing.Size(64, 33)
        Me.lblTitleBarInEmergencySign.TabIndex = 5
        Me.lblTitleBarInEmergencySign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleBarInEmergencySign.Visible = False
        '
        'lblTitleBarInTestSign
        '
        Me.lblTitleBarInTestSign.Location = New System.Drawing.Point(604, 0)
        Me.lblTitleBarInTestSign.Name = "lblTitleBarInTestSign"
        Me.lblTitleBarInTestSign.Size = New System.Drawing.Size(64, 33)
        Me.lblTitleBarInTestSign.TabIndex = 6
        Me.lblTitleBarInTestSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleBarInTestSign.Visible = False
        '
        'lblTitleBarInForcedEmergencySign
        '
        Me.lblTitleBarInForcedEmergencySign.Location = New System.Drawing.Point(670, 0)
        Me.lblTitleBarInForcedEmergencySign.Name = "lblTitleBarInForcedEmergencySign"
        Me.lblTitleBarInForcedEmergencySign.Size = New System.Drawing.Size(64, 33)
        Me.lblTitleBarInForcedEmergencySign.TabIndex = 7
        Me.lblTitleBarInForcedEmergencySign.Text = "Forced emergency"
        Me.lblTitleBarInForcedEmergencySign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleBarInForcedEmergencySign.Visible = False
        '
        'picBoxUSB
        '
        Me.picBoxUSB.Location = New System.Drawing.Point(736, 0)
        Me.picBoxUSB.Name = "picBoxUSB"
        Me.picBoxUSB.Size = New System.Drawing.Size(33, 33)
        Me.picBoxUSB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBoxUSB.TabIndex = 8
        '
        'picboxLanguageSettingFlag
        '
        Me.picboxLanguageSettingFlag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picboxLanguageSettingFlag.Location = New System.Drawing.Point(771, 0)
        Me.picboxLanguageSettingFlag.Name = "picboxLanguageSettingFlag"
        Me.picboxLanguageSettingFlag.Size = New System.Drawing.Size(38, 33)
        Me.picboxLanguageSettingFlag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxLanguageSettingFlag.TabIndex = 9
        '
        'lblUserLevel
        '
        Me.lblUserLevel.Location = New System.Drawing.Point(811, 0)
        Me.lblUserLevel.Name = "lblUserLevel"
        Me.lblUserLevel.Size = New System.Drawing.Size(100, 33)
        Me.lblUserLevel.TabIndex = 10
        Me.lblUserLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxUserLevel
        '
        Me.picboxUserLevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picboxUserLevel.Location = New System.Drawing.Point(913, 0)
        Me.picboxUserLevel.Name = "picboxUserLevel"
        Me.picboxUserLevel.Size = New System.Drawing.Size(33, 33)
        Me.picboxUserLevel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxUserLevel.TabIndex = 11
        '
        'picboxExit
        '
        Me.picboxExit.Image = Global.App.LocalizedImages.Close_Window_48
        Me.picboxExit.Location = New System.Drawing.Point(948, 0)
        Me.picboxExit.Name = "picboxExit"
        Me.picboxExit.Size = New System.Drawing.Size(33, 33)
        Me.picboxExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxExit.TabIndex = 12
        '
        'dbpTabsMenuContainer
        '
        Me.dbpTabsMenuContainer.Controls.Add(Me.flpMainMenu)
        Me.dbpTabsMenuContainer.Location = New System.Drawing.Point(0, 33)
        Me.dbpTabsMenuContainer.Name = "dbpTabsMenuContainer"
        Me.dbpTabsMenuContainer.Size = New System.Drawing.Size(150, 525)
        Me.dbpTabsMenuContainer.TabIndex = 1
        '
        'flpMainMenu
        '
        Me.flpMainMenu.Controls.Add(Me.btnShowHomeView)
        Me.flpMainMenu.Controls.Add(Me.btnShowLuminairesView)
        Me.flpMainMenu.Controls.Add(Me.btnShowFloorPlansView)
        Me.flpMainMenu.Controls.Add(Me.btnShowGatewaysView)
        Me.flpMainMenu.Controls.Add(Me.btnShowEvents)
        Me.flpMainMenu.Controls.Add(Me.btnShowOtherDevices)
        Me.flpMainMenu.Controls.Add(Me.btnShowSettings)
        Me.flpMainMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpMainMenu.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpMainMenu.Name = "flpMainMenu"
        Me.flpMainMenu.Size = New System.Drawing.Size(150, 525)
        Me.flpMainMenu.TabIndex = 0
        '
        'btnShowHomeView
        '
        Me.btnShowHomeView.Name = "btnShowHomeView"
        Me.btnShowHomeView.Size = New System.Drawing.Size(140, 56)
        Me.btnShowHomeView.TabIndex = 0
        Me.btnShowHomeView.UseVisualStyleBackColor = True
        '
        'btnShowLuminairesView
        '
        Me.btnShowLuminairesView.Name = "btnShowLuminairesView"
        Me.btnShowLuminairesView.Size = New System.Drawing.Size(140, 56)
        Me.btnShowLuminairesView.TabIndex = 1
        Me.btnShowLuminairesView.UseVisualStyleBackColor = True
        '
        'btnShowFloorPlansView
        '
        Me.btnShowFloorPlansView.Name = "btnShowFloorPlansView"
        Me.btnShowFloorPlansView.Size = New System.Drawing.Size(140, 56)
        Me.btnShowFloorPlansView.TabIndex = 2
        Me.btnShowFloorPlansView.UseVisualStyleBackColor = True
        '
        'btnShowGatewaysView
        '
        Me.btnShowGatewaysView.Name = "btnShowGatewaysView"
        Me.btnShowGatewaysView.Size = New System.Drawing.Size(140, 56)
        Me.btnShowGatewaysView.TabIndex = 3
        Me.btnShowGatewaysView.UseVisualStyleBackColor = True
        '
        'btnShowEvents
        '
        Me.btnShowEvents.Name = "btnShowEvents"
        Me.btnShowEvents.Size = New System.Drawing.Size(140, 56)
        Me.btnShowEvents.TabIndex = 4
        Me.btnShowEvents.UseVisualStyleBackColor = True
        '
        'btnShowOtherDevices
        '
        Me.btnShowOtherDevices.Name = "btnShowOtherDevices"
        Me.btnShowOtherDevices.Size = New System.Drawing.Size(140, 56)
        Me.btnShowOtherDevices.TabIndex = 5
        Me.btnShowOtherDevices.UseVisualStyleBackColor = True
        '
        'btnShowSettings
        '
        Me.btnShowSettings.Name = "btnShowSettings"
        Me.btnShowSettings.Size = New System.Drawing.Size(140, 56)
        Me.btnShowSettings.TabIndex = 6
        Me.btnShowSettings.UseVisualStyleBackColor = True
        '
        'tbcMainTabs
        '
        Me.tbcMainTabs.Controls.Add(Me.tabHome)
        Me.tbcMainTabs.Controls.Add(Me.tabLuminairesList)
        Me.tbcMainTabs.Controls.Add(Me.tabLumDetails)
        Me.tbcMainTabs.Controls.Add(Me.tabFloorPlans)
        Me.tbcMainTabs.Controls.Add(Me.tabLanguages)
        Me.tbcMainTabs.Controls.Add(Me.tabInsertPoint)
        Me.tbcMainTabs.Controls.Add(Me.tabInsertFloorPlan)
        Me.tbcMainTabs.Controls.Add(Me.tabAdminLogin)
        Me.tbcMainTabs.Controls.Add(Me.tabSettings)
        Me.tbcMainTabs.Controls.Add(Me.tabGateways)
        Me.tbcMainTabs.Controls.Add(Me.tabInsertGateway)
        Me.tbcMainTabs.Controls.Add(Me.tabFloorPlansReorder)
        Me.tbcMainTabs.Controls.Add(Me.tabInsertPointSelectType)
        Me.tbcMainTabs.Controls.Add(Me.tabEvents)
        Me.tbcMainTabs.Controls.Add(Me.tabEventDetails)
        Me.tbcMainTabs.Controls.Add(Me.tabAllCommands)
        Me.tbcMainTabs.Controls.Add(Me.tabInfo)
        Me.tbcMainTabs.Controls.Add(Me.tabAllFaults)
        Me.tbcMainTabs.Controls.Add(Me.tabSystemTest)
        Me.tbcMainTabs.Controls.Add(Me.tabAutoDetection)
        Me.tbcMainTabs.Controls.Add(Me.tabOtherOptions)
        Me.tbcMainTabs.Controls.Add(Me.tabOtherDevices)
        Me.tbcMainTabs.Controls.Add(Me.tabRSSITester)
        Me.tbcMainTabs.Controls.Add(Me.tabWlessNetConfig)
        Me.tbcMainTabs.Controls.Add(Me.tabEvralorTabletInfo)
        Me.tbcMainTabs.Controls.Add(Me.tabDeviceFunctionSelect)
        Me.tbcMainTabs.Controls.Add(Me.tabSpectrumAnalysis)
        Me.tbcMainTabs.Controls.Add(Me.tabFile)
        Me.tbcMainTabs.Location = New System.Drawing.Point(150, 33)
        Me.tbcMainTabs.Name = "tbcMainTabs"
        Me.tbcMainTabs.Size = New System.Drawing.Size(874, 525)
        Me.tbcMainTabs.TabIndex = 2
        '
        'tabHome
        '
        Me.tabHome.Controls.Add(Me.dbpHomeViewContainer)
        Me.tabHome.Location = New System.Drawing.Point(4, 22)
        Me.tabHome.Name = "tabHome"
        Me.tabHome.Size = New System.Drawing.Size(866, 499)
        Me.tabHome.TabIndex = 0
        Me.tabHome.Text = "Home"
        Me.tabHome.UseVisualStyleBackColor = True
        '
        'dbpHomeViewContainer
        '
        Me.dbpHomeViewContainer.Controls.Add(Me.lblHomeLuminaireStatusTitle)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeLumsSum)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeLumsAllFault)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeLumsInEmergency)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeLumsOnTest)
        Me.dbpHomeViewContainer.Controls.Add(Me.lblHomeGatewaysStatusTitle)
        Me.dbpHomeViewContainer.Controls.Add(Me.lblHomeOtherDevicesStatusTitle)
        Me.dbpHomeViewContainer.Controls.Add(Me.lblHomeFaultsTitle)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeGatewaysSum)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeGatewaysAllFaults)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeOtherDevicesSum)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeOtherDevicesAllFaults)
        Me.dbpHomeViewContainer.Controls.Add(Me.ovlHomeAllFaults)
        Me.dbpHomeViewContainer.Controls.Add(Me.lblHomeCommonActionsTitle)
        Me.dbpHomeViewContainer.Controls.Add(Me.FlowLayoutPanel1)
        Me.dbpHomeViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpHomeViewContainer.Name = "dbpHomeViewContainer"
        Me.dbpHomeViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpHomeViewContainer.TabIndex = 0
        '
        'lblHomeLuminaireStatusTitle
        '
        Me.lblHomeLuminaireStatusTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblHomeLuminaireStatusTitle.Name = "lblHomeLuminaireStatusTitle"
        Me.lblHomeLuminaireStatusTitle.Size = New System.Drawing.Size(480, 22)
        Me.lblHomeLuminaireStatusTitle.TabIndex = 0
        Me.lblHomeLuminaireStatusTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlHomeLumsSum
        '
        Me.ovlHomeLumsSum.Location = New System.Drawing.Point(8, 36)
        Me.ovlHomeLumsSum.Name = "ovlHomeLumsSum"
        Me.ovlHomeLumsSum.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeLumsSum.TabIndex = 1
        '
        'ovlHomeLumsAllFault
        '
        Me.ovlHomeLumsAllFault.Location = New System.Drawing.Point(129, 36)
        Me.ovlHomeLumsAllFault.Name = "ovlHomeLumsAllFault"
        Me.ovlHomeLumsAllFault.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeLumsAllFault.TabIndex = 2
        '
        'ovlHomeLumsInEmergency
        '
        Me.ovlHomeLumsInEmergency.Location = New System.Drawing.Point(250, 36)
        Me.ovlHomeLumsInEmergency.Name = "ovlHomeLumsInEmergency"
        Me.ovlHomeLumsInEmergency.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeLumsInEmergency.TabIndex = 3
        '
        'ovlHomeLumsOnTest
        '
        Me.ovlHomeLumsOnTest.Location = New System.Drawing.Point(371, 36)
        Me.ovlHomeLumsOnTest.Name = "ovlHomeLumsOnTest"
        Me.ovlHomeLumsOnTest.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeLumsOnTest.TabIndex = 4
        '
        'lblHomeGatewaysStatusTitle
        '
        Me.lblHomeGatewaysStatusTitle.Location = New System.Drawing.Point(8, 132)
        Me.lblHomeGatewaysStatusTitle.Name = "lblHomeGatewaysStatusTitle"
        Me.lblHomeGatewaysStatusTitle.Size = New System.Drawing.Size(236, 22)
        Me.lblHomeGatewaysStatusTitle.TabIndex = 5
        Me.lblHomeGatewaysStatusTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHomeOtherDevicesStatusTitle
        '
        Me.lblHomeOtherDevicesStatusTitle.Location = New System.Drawing.Point(250, 132)
        Me.lblHomeOtherDevicesStatusTitle.Name = "lblHomeOtherDevicesStatusTitle"
        Me.lblHomeOtherDevicesStatusTitle.Size = New System.Drawing.Size(236, 22)
        Me.lblHomeOtherDevicesStatusTitle.TabIndex = 6
        Me.lblHomeOtherDevicesStatusTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHomeFaultsTitle
        '
        Me.lblHomeFaultsTitle.Location = New System.Drawing.Point(492, 132)
        Me.lblHomeFaultsTitle.Name = "lblHomeFaultsTitle"
        Me.lblHomeFaultsTitle.Size = New System.Drawing.Size(236, 22)
        Me.lblHomeFaultsTitle.TabIndex = 7
        Me.lblHomeFaultsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlHomeGatewaysSum
        '
        Me.ovlHomeGatewaysSum.Location = New System.Drawing.Point(8, 160)
        Me.ovlHomeGatewaysSum.Name = "ovlHomeGatewaysSum"
        Me.ovlHomeGatewaysSum.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeGatewaysSum.TabIndex = 8
        '
        'ovlHomeGatewaysAllFaults
        '
        Me.ovlHomeGatewaysAllFaults.Location = New System.Drawing.Point(129, 160)
        Me.ovlHomeGatewaysAllFaults.Name = "ovlHomeGatewaysAllFaults"
        Me.ovlHomeGatewaysAllFaults.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeGatewaysAllFaults.TabIndex = 9
        '
        'ovlHomeOtherDevicesSum
        '
        Me.ovlHomeOtherDevicesSum.Location = New System.Drawing.Point(250, 160)
        Me.ovlHomeOtherDevicesSum.Name = "ovlHomeOtherDevicesSum"
        Me.ovlHomeOtherDevicesSum.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeOtherDevicesSum.TabIndex = 10
        '
        'ovlHomeOtherDevicesAllFaults
        '
        Me.ovlHomeOtherDevicesAllFaults.Location = New System.Drawing.Point(371, 160)
        Me.ovlHomeOtherDevicesAllFaults.Name = "ovlHomeOtherDevicesAllFaults"
        Me.ovlHomeOtherDevicesAllFaults.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeOtherDevicesAllFaults.TabIndex = 11
        '
        'ovlHomeAllFaults
        '
        Me.ovlHomeAllFaults.Location = New System.Drawing.Point(492, 160)
        Me.ovlHomeAllFaults.Name = "ovlHomeAllFaults"
        Me.ovlHomeAllFaults.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeAllFaults.TabIndex = 12
        '
        'lblHomeCommonActionsTitle
        '
        Me.lblHomeCommonActionsTitle.Location = New System.Drawing.Point(8, 256)
        Me.lblHomeCommonActionsTitle.Name = "lblHomeCommonActionsTitle"
        Me.lblHomeCommonActionsTitle.Size = New System.Drawing.Size(480, 22)
        Me.lblHomeCommonActionsTitle.TabIndex = 13
        Me.lblHomeCommonActionsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.ovlHomeSwitchUserLevel)
        Me.FlowLayoutPanel1.Controls.Add(Me.ovlHomeShowFileActionsTab)
        Me.FlowLayoutPanel1.Controls.Add(Me.ovlHomeBroadcastCommands)
        Me.FlowLayoutPanel1.Controls.Add(Me.ovlHomeInfo)
        Me.FlowLayoutPanel1.Controls.Add(Me.ovlHomeOtherOptions)
        Me.FlowLayoutPanel1.Controls.Add(Me.ovlHomeTabletInfo)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(8, 284)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(850, 104)
        Me.FlowLayoutPanel1.TabIndex = 14
        '
        'ovlHomeSwitchUserLevel
        '
        Me.ovlHomeSwitchUserLevel.Name = "ovlHomeSwitchUserLevel"
        Me.ovlHomeSwitchUserLevel.ValueName = "Administrator login"
        Me.ovlHomeSwitchUserLevel.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeSwitchUserLevel.TabIndex = 0
        Me.ovlHomeSwitchUserLevel.Value = ""
        Me.ovlHomeSwitchUserLevel.ValueName = "Administrator login"
        '
        'ovlHomeShowFileActionsTab
        '
        Me.ovlHomeShowFileActionsTab.Name = "ovlHomeShowFileActionsTab"
        Me.ovlHomeShowFileActionsTab.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeShowFileActionsTab.TabIndex = 1
        Me.ovlHomeShowFileActionsTab.Value = ""
        '
        'ovlHomeBroadcastCommands
        '
        Me.ovlHomeBroadcastCommands.Name = "ovlHomeBroadcastCommands"
        Me.ovlHomeBroadcastCommands.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeBroadcastCommands.TabIndex = 2
        Me.ovlHomeBroadcastCommands.Value = ""
        '
        'ovlHomeInfo
        '
        Me.ovlHomeInfo.Name = "ovlHomeInfo"
        Me.ovlHomeInfo.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeInfo.TabIndex = 3
        Me.ovlHomeInfo.Value = ""
        '
        'ovlHomeOtherOptions
        '
        Me.ovlHomeOtherOptions.Name = "ovlHomeOtherOptions"
        Me.ovlHomeOtherOptions.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeOtherOptions.TabIndex = 4
        Me.ovlHomeOtherOptions.Value = ""
        '
        'ovlHomeTabletInfo
        '
        Me.ovlHomeTabletInfo.Name = "ovlHomeTabletInfo"
        Me.ovlHomeTabletInfo.Size = New System.Drawing.Size(115, 90)
        Me.ovlHomeTabletInfo.TabIndex = 5
        Me.ovlHomeTabletInfo.Value = ""
        '
        'tabLuminairesList
        '
        Me.tabLuminairesList.Controls.Add(Me.dbpMainViewContainer)
        Me.tabLuminairesList.Location = New System.Drawing.Point(4, 22)
        Me.tabLuminairesList.Name = "tabLuminairesList"
        Me.tabLuminairesList.Size = New System.Drawing.Size(866, 499)
        Me.tabLuminairesList.TabIndex = 1
        Me.tabLuminairesList.Text = "Luminaires list"
        Me.tabLuminairesList.UseVisualStyleBackColor = True
        '
        'dbpMainViewContainer
        '
        Me.dbpMainViewContainer.Controls.Add(Me.dbpLuminairesAdminToolsContainer)
        Me.dbpMainViewContainer.Controls.Add(Me.dbpLuminairesFilters)
        Me.dbpMainViewContainer.Controls.Add(Me.dbpLumList)
        Me.dbpMainViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpMainViewContainer.Name = "dbpMainViewContainer"
        Me.dbpMainViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpMainViewContainer.TabIndex = 0
        '
        'dbpLuminairesAdminToolsContainer
        '
        Me.dbpLuminairesAdminToolsContainer.Controls.Add(Me.ovlLuminairesAddNew)
        Me.dbpLuminairesAdminToolsContainer.Location = New System.Drawing.Point(15, 5)
        Me.dbpLuminairesAdminToolsContainer.Name = "dbpLuminairesAdminToolsContainer"
        Me.dbpLuminairesAdminToolsContainer.Size = New System.Drawing.Size(90, 80)
        Me.dbpLuminairesAdminToolsContainer.TabIndex = 0
        '
        'ovlLuminairesAddNew
        '
        Me.ovlLuminairesAddNew.Location = New System.Drawing.Point(5, 5)
        Me.ovlLuminairesAddNew.Name = "ovlLuminairesAddNew"
        Me.ovlLuminairesAddNew.Size = New System.Drawing.Size(80, 70)
        Me.ovlLuminairesAddNew.TabIndex = 0
        Me.ovlLuminairesAddNew.Value = ""
        '
        'dbpLuminairesFilters
        '
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsSum)
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsOnline)
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsOffline)
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsAllFault)
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsBatteryFault)
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsLampFault)
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsOnTest)
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsInEmergency)
        Me.dbpLuminairesFilters.Controls.Add(Me.ovlLuminairesLumsNotLampTestMade)
        Me.dbpLuminairesFilters.Location = New System.Drawing.Point(110, 5)
        Me.dbpLuminairesFilters.Name = "dbpLuminairesFilters"
        Me.dbpLuminairesFilters.Size = New System.Drawing.Size(735, 80)
        Me.dbpLuminairesFilters.TabIndex = 1
        '
        'ovlLuminairesLumsSum
        '
        Me.ovlLuminairesLumsSum.Location = New System.Drawing.Point(5, 5)
        Me.ovlLuminairesLumsSum.Name = "ovlLuminairesLumsSum"
        Me.ovlLuminairesLumsSum.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsSum.TabIndex = 0
        '
        'ovlLuminairesLumsOnline
        '
        Me.ovlLuminairesLumsOnline.Location = New System.Drawing.Point(85, 5)
        Me.ovlLuminairesLumsOnline.Name = "ovlLuminairesLumsOnline"
        Me.ovlLuminairesLumsOnline.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsOnline.TabIndex = 1
        '
        'ovlLuminairesLumsOffline
        '
        Me.ovlLuminairesLumsOffline.Location = New System.Drawing.Point(165, 5)
        Me.ovlLuminairesLumsOffline.Name = "ovlLuminairesLumsOffline"
        Me.ovlLuminairesLumsOffline.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsOffline.TabIndex = 2
        '
        'ovlLuminairesLumsAllFault
        '
        Me.ovlLuminairesLumsAllFault.Location = New System.Drawing.Point(245, 5)
        Me.ovlLuminairesLumsAllFault.Name = "ovlLuminairesLumsAllFault"
        Me.ovlLuminairesLumsAllFault.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsAllFault.TabIndex = 3
        '
        'ovlLuminairesLumsBatteryFault
        '
        Me.ovlLuminairesLumsBatteryFault.Location = New System.Drawing.Point(325, 5)
        Me.ovlLuminairesLumsBatteryFault.Name = "ovlLuminairesLumsBatteryFault"
        Me.ovlLuminairesLumsBatteryFault.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsBatteryFault.TabIndex = 4
        '
        'ovlLuminairesLumsLampFault
        '
        Me.ovlLuminairesLumsLampFault.Location = New System.Drawing.Point(405, 5)
        Me.ovlLuminairesLumsLampFault.Name = "ovlLuminairesLumsLampFault"
        Me.ovlLuminairesLumsLampFault.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsLampFault.TabIndex = 5
        '
        'ovlLuminairesLumsOnTest
        '
        Me.ovlLuminairesLumsOnTest.Location = New System.Drawing.Point(485, 5)
        Me.ovlLuminairesLumsOnTest.Name = "ovlLuminairesLumsOnTest"
        Me.ovlLuminairesLumsOnTest.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsOnTest.TabIndex = 6
        '
        'ovlLuminairesLumsInEmergency
        '
        Me.ovlLuminairesLumsInEmergency.Location = New System.Drawing.Point(565, 5)
        Me.ovlLuminairesLumsInEmergency.Name = "ovlLuminairesLumsInEmergency"
        Me.ovlLuminairesLumsInEmergency.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsInEmergency.TabIndex = 7
        '
        'ovlLuminairesLumsNotLampTestMade
        '
        Me.ovlLuminairesLumsNotLampTestMade.Location = New System.Drawing.Point(645, 5)
        Me.ovlLuminairesLumsNotLampTestMade.Name = "ovlLuminairesLumsNotLampTestMade"
        Me.ovlLuminairesLumsNotLampTestMade.Size = New System.Drawing.Size(76, 70)
        Me.ovlLuminairesLumsNotLampTestMade.TabIndex = 8
        Me.ovlLuminairesLumsNotLampTestMade.ValueName = "Lamp test not made"
        '
        'dbpLumList
        '
        Me.dbpLumList.Controls.Add(Me.lblLumListTitle)
        Me.dbpLumList.Controls.Add(Me.lblLuminairesSearch)
        Me.dbpLumList.Controls.Add(Me.txtoskLuminairesSearchbox)
        Me.dbpLumList.Controls.Add(Me.picboxLuminairesSearch)
        Me.dbpLumList.Controls.Add(Me.lblLuminairesSearchCurrentLang)
        Me.dbpLumList.Controls.Add(Me.btnLuminairesListPrint)
        Me.dbpLumList.Controls.Add(Me.lblLuminairesSearchInfo)
        Me.dbpLumList.Controls.Add(Me.DGVpoints)
        Me.dbpLumList.Location = New System.Drawing.Point(15, 90)
        Me.dbpLumList.Name = "dbpLumList"
        Me.dbpLumList.Size = New System.Drawing.Size(830, 395)
        Me.dbpLumList.TabIndex = 2
        '
        'lblLumListTitle
        '
        Me.lblLumListTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblLumListTitle.Name = "lblLumListTitle"
        Me.lblLumListTitle.Size = New System.Drawing.Size(200, 26)
        Me.lblLumListTitle.TabIndex = 0
        Me.lblLumListTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLuminairesSearch
        '
        Me.lblLuminairesSearch.Location = New System.Drawing.Point(214, 8)
        Me.lblLuminairesSearch.Name = "lblLuminairesSearch"
        Me.lblLuminairesSearch.Size = New System.Drawing.Size(70, 24)
        Me.lblLuminairesSearch.TabIndex = 1
        Me.lblLuminairesSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskLuminairesSearchbox
        '
        Me.txtoskLuminairesSearchbox.Location = New System.Drawing.Point(290, 8)
        Me.txtoskLuminairesSearchbox.Name = "txtoskLuminairesSearchbox"
        Me.txtoskLuminairesSearchbox.Size = New System.Drawing.Size(180, 24)
        Me.txtoskLuminairesSearchbox.TabIndex = 2
        '
        'picboxLuminairesSearch
        '
        Me.picboxLuminairesSearch.Image = Global.App.LocalizedImages.Search_38
        Me.picboxLuminairesSearch.Location = New System.Drawing.Point(476, 8)
        Me.picboxLuminairesSearch.Name = "picboxLuminairesSearch"
        Me.picboxLuminairesSearch.Size = New System.Drawing.Size(24, 24)
        Me.picboxLuminairesSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxLuminairesSearch.TabIndex = 3
        '
        'lblLuminairesSearchCurrentLang
        '
        Me.lblLuminairesSearchCurrentLang.Location = New System.Drawing.Point(506, 8)
        Me.lblLuminairesSearchCurrentLang.Name = "lblLuminairesSearchCurrentLang"
        Me.lblLuminairesSearchCurrentLang.Size = New System.Drawing.Size(60, 24)
        Me.lblLuminairesSearchCurrentLang.TabIndex = 4
        Me.lblLuminairesSearchCurrentLang.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLuminairesListPrint
        '
        Me.btnLuminairesListPrint.Location = New System.Drawing.Point(572, 8)
        Me.btnLuminairesListPrint.Name = "btnLuminairesListPrint"
        Me.btnLuminairesListPrint.Size = New System.Drawing.Size(110, 30)
        Me.btnLuminairesListPrint.TabIndex = 5
        Me.btnLuminairesListPrint.Text = "Print"
        Me.btnLuminairesListPrint.UseVisualStyleBackColor = True
        '
        'lblLuminairesSearchInfo
        '
        Me.lblLuminairesSearchInfo.Location = New System.Drawing.Point(8, 44)
        Me.lblLuminairesSearchInfo.Name = "lblLuminairesSearchInfo"
        Me.lblLuminairesSearchInfo.Size = New System.Drawing.Size(810, 20)
        Me.lblLuminairesSearchInfo.TabIndex = 6
        Me.lblLuminairesSearchInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVpoints
        '
        Me.DGVpoints.AllowUserToAddRows = False
        Me.DGVpoints.AllowUserToDeleteRows = False
        Me.DGVpoints.AllowUserToResizeRows = False
        Me.DGVpoints.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVpoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVpoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Address, Me.Col_Zone, Me.Col_Name, Me.Col_Gateway, Me.Col_Type, Me.Col_Installed, Me.Col_Luminaire, Me.Col_Duration, Me.Col_Maintained, Me.Col_Notes, Me.Col_FullyCharged, Me.Col_BatteryTest, Me.Col_LampTest, Me.Col_BatteryFault, Me.Col_NotConnectedBattery, Me.Col_LampFault, Me.Col_ChargerFault, Me.Col_MainsFault, Me.Col_InForcedEmergency, Me.Col_Hopcounter, Me.Col_Rssi, Me.Col_EventsCounter, Me.Col_StatusCounter, Me.Col_LumVersion, Me.Col_ModVersion, Me.Col_RC1181version, Me.Col_DimmingLevel, Me.Col_LastAutonomy, Me.Col_LampTestMade})
        Me.DGVpoints.Location = New System.Drawing.Point(8, 70)
        Me.DGVpoints.MultiSelect = False
        Me.DGVpoints.Name = "DGVpoints"
        Me.DGVpoints.ReadOnly = True
        Me.DGVpoints.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVpoints.Size = New System.Drawing.Size(814, 317)
        Me.DGVpoints.TabIndex = 7
        '
        'Col_Address
        '
        Me.Col_Address.HeaderText = "Address"
        Me.Col_Address.Name = "Col_Address"
        Me.Col_Address.ReadOnly = True
        '
        'Col_Zone
        '
        Me.Col_Zone.Name = "Col_Zone"
        Me.Col_Zone.ReadOnly = True
        '
        'Col_Name
        '
        Me.Col_Name.Name = "Col_Name"
        Me.Col_Name.ReadOnly = True
        '
        'Col_Gateway
        '
        Me.Col_Gateway.Name = "Col_Gateway"
        Me.Col_Gateway.ReadOnly = True
        '
        'Col_Type
        '
        Me.Col_Type.Name = "Col_Type"
        Me.Col_Type.ReadOnly = True
        '
        'Col_Installed
        '
        Me.Col_Installed.Name = "Col_Installed"
        Me.Col_Installed.ReadOnly = True
        '
        'Col_Luminaire
        '
        Me.Col_Luminaire.Name = "Col_Luminaire"
        Me.Col_Luminaire.ReadOnly = True
        '
        'Col_Duration
        '
        Me.Col_Duration.Name = "Col_Duration"
        Me.Col_Duration.ReadOnly = True
        '
        'Col_Maintained
        '
        Me.Col_Maintained.Name = "Col_Maintained"
        Me.Col_Maintained.ReadOnly = True
        '
        'Col_Notes
        '
        Me.Col_Notes.Name = "Col_Notes"
        Me.Col_Notes.ReadOnly = True
        '
        'Col_FullyCharged
        '
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Col_FullyCharged.DefaultCellStyle = DataGridViewCellStyle1
        Me.Col_FullyCharged.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Col_FullyCharged.Name = "Col_FullyCharged"
        Me.Col_FullyCharged.ReadOnly = True
        Me.Col_FullyCharged.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Col_BatteryTest
        '
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Col_BatteryTest.DefaultCellStyle = DataGridViewCellStyle2
        Me.Col_BatteryTest.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Col_BatteryTest.Name = "Col_BatteryTest"
        Me.Col_BatteryTest.ReadOnly = True
        Me.Col_BatteryTest.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Col_LampTest
        '
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Col_LampTest.DefaultCellStyle = DataGridViewCellStyle3
        Me.Col_LampTest.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Col_LampTest.Name = "Col_LampTest"
        Me.Col_LampTest.ReadOnly = True
        Me.Col_LampTest.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Col_BatteryFault
        '
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Col_BatteryFault.DefaultCellStyle = DataGridViewCellStyle4
        Me.Col_BatteryFault.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Col_BatteryFault.Name = "Col_BatteryFault"
        Me.Col_BatteryFault.ReadOnly = True
        Me.Col_BatteryFault.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Col_NotConnectedBattery
        '
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Col_NotConnectedBattery.DefaultCellStyle = DataGridViewCellStyle5
        Me.Col_NotConnectedBattery.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Col_NotConnectedBattery.Name = "Col_NotConnectedBattery"
        Me.Col_NotConnectedBattery.ReadOnly = True
        Me.Col_NotConnectedBattery.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Col_LampFault
        '
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Col_LampFault.DefaultCellStyle = DataGridViewCellStyle6
        Me.Col_LampFault.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Col_LampFault.Name = "Col_LampFault"
        Me.Col_LampFault.ReadOnly = True
        Me.Col_LampFault.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Col_ChargerFault
        '
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Col_ChargerFault.DefaultCellStyle = DataGridViewCellStyle7
        Me.Col_ChargerFault.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Col_ChargerFault.Name = "Col_ChargerFault"
        Me.Col_ChargerFault.ReadOnly = True
        Me.Col_ChargerFault.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Col_MainsFault
        '
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Col_MainsFault.DefaultCellStyle = DataGridViewCellStyle8
        Me.Col_MainsFault.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Col_MainsFault.Name = "Col_MainsFault"
        Me.Col_MainsFault.ReadOnly = True
        Me.Col_MainsFault.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Col_InForcedEmergency
        '
        Me.Col_InForcedEmergency.HeaderText = "In forced emergency"
        Me.Col_InForcedEmergency.Name = "Col_InForcedEmergency"
        Me.Col_InForcedEmergency.ReadOnly = True
        '
        'Col_Hopcounter
        '
        Me.Col_Hopcounter.Name = "Col_Hopcounter"
        Me.Col_Hopcounter.ReadOnly = True
        '
        'Col_Rssi
        '
        Me.Col_Rssi.HeaderText = "RSSI"
        Me.Col_Rssi.Name = "Col_Rssi"
        Me.Col_Rssi.ReadOnly = True
        '
        'Col_EventsCounter
        '
        Me.Col_EventsCounter.Name = "Col_EventsCounter"
        Me.Col_EventsCounter.ReadOnly = True
        '
        'Col_StatusCounter
        '
        Me.Col_StatusCounter.Name = "Col_StatusCounter"
        Me.Col_StatusCounter.ReadOnly = True
        '
        'Col_LumVersion
        '
        Me.Col_LumVersion.Name = "Col_LumVersion"
        Me.Col_LumVersion.ReadOnly = True
        '
        'Col_ModVersion
        '
        Me.Col_ModVersion.Name = "Col_ModVersion"
        Me.Col_ModVersion.ReadOnly = True
        '
        'Col_RC1181version
        '
        Me.Col_RC1181version.Name = "Col_RC1181version"
        Me.Col_RC1181version.ReadOnly = True
        '
        'Col_DimmingLevel
        '
        Me.Col_DimmingLevel.Name = "Col_DimmingLevel"
        Me.Col_DimmingLevel.ReadOnly = True
        '
        'Col_LastAutonomy
        '
        Me.Col_LastAutonomy.Name = "Col_LastAutonomy"
        Me.Col_LastAutonomy.ReadOnly = True
        '
        'Col_LampTestMade
        '
        Me.Col_LampTestMade.HeaderText = "Lamp test made"
        Me.Col_LampTestMade.Name = "Col_LampTestMade"
        Me.Col_LampTestMade.ReadOnly = True
        '
        'tabLumDetails
        '
        Me.tabLumDetails.Controls.Add(Me.dbpLumDetailsViewContainer)
        Me.tabLumDetails.Location = New System.Drawing.Point(4, 22)
        Me.tabLumDetails.Name = "tabLumDetails"
        Me.tabLumDetails.Size = New System.Drawing.Size(866, 499)
        Me.tabLumDetails.TabIndex = 2
        Me.tabLumDetails.Text = "Luminaire details"
        Me.tabLumDetails.UseVisualStyleBackColor = True
        '
        'dbpLumDetailsViewContainer
        '
        Me.dbpLumDetailsViewContainer.Controls.Add(Me.dbpLumDetails)
        Me.dbpLumDetailsViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpLumDetailsViewContainer.Name = "dbpLumDetailsViewContainer"
        Me.dbpLumDetailsViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpLumDetailsViewContainer.TabIndex = 0
        '
        'dbpLumDetails
        '
        Me.dbpLumDetails.Controls.Add(Me.btnLumDetailsGoBack)
        Me.dbpLumDetails.Controls.Add(Me.lblLumName)
        Me.dbpLumDetails.Controls.Add(Me.lblLumDetailsUID)
        Me.dbpLumDetails.Controls.Add(Me.lblLumDetailsOnlineSign)
        Me.dbpLumDetails.Controls.Add(Me.lblLumDetailsFaultSign)
        Me.dbpLumDetails.Controls.Add(Me.lblLumDetailsEmergencySign)
        Me.dbpLumDetails.Controls.Add(Me.picboxLumDetailsPulseOnMessage)
        Me.dbpLumDetails.Controls.Add(Me.lblLumModelDesc)
        Me.dbpLumDetails.Controls.Add(Me.picboxLumDetailsNote)
        Me.dbpLumDetails.Controls.Add(Me.lblLumDetailsNotes)
        Me.dbpLumDetails.Controls.Add(Me.btnLumDetailsRequestStatusCmd)
        Me.dbpLumDetails.Controls.Add(Me.btnLumDetailsMoreCommands)
        Me.dbpLumDetails.Controls.Add(Me.btnLumDetailsEdit)
        Me.dbpLumDetails.Controls.Add(Me.btnLumDetailsDelete)
        Me.dbpLumDetails.Controls.Add(Me.btnLumDetailsShowInFloorPlan)
        Me.dbpLumDetails.Controls.Add(Me.lblLumDetailsLiveStatusTitle)
        Me.dbpLumDetails.Controls.Add(Me.DGVLumDetails)
        Me.dbpLumDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpLumDetails.Name = "dbpLumDetails"
        Me.dbpLumDetails.Size = New System.Drawing.Size(866, 499)
        Me.dbpLumDetails.TabIndex = 0
        '
        'btnLumDetailsGoBack
        '
        Me.btnLumDetailsGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnLumDetailsGoBack.Name = "btnLumDetailsGoBack"
        Me.btnLumDetailsGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnLumDetailsGoBack.TabIndex = 0
        Me.btnLumDetailsGoBack.UseVisualStyleBackColor = True
        '
        'lblLumName
        '
        Me.lblLumName.Location = New System.Drawing.Point(104, 8)
        Me.lblLumName.Name = "lblLumName"
        Me.lblLumName.Size = New System.Drawing.Size(300, 30)
        Me.lblLumName.TabIndex = 1
        Me.lblLumName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLumDetailsUID
        '
        Me.lblLumDetailsUID.Location = New System.Drawing.Point(410, 8)
        Me.lblLumDetailsUID.Name = "lblLumDetailsUID"
        Me.lblLumDetailsUID.Size = New System.Drawing.Size(140, 24)
        Me.lblLumDetailsUID.TabIndex = 2
        Me.lblLumDetailsUID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLumDetailsOnlineSign
        '
        Me.lblLumDetailsOnlineSign.Location = New System.Drawing.Point(556, 8)
        Me.lblLumDetailsOnlineSign.Name = "lblLumDetailsOnlineSign"
        Me.lblLumDetailsOnlineSign.Size = New System.Drawing.Size(80, 24)
        Me.lblLumDetailsOnlineSign.TabIndex = 3
        Me.lblLumDetailsOnlineSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLumDetailsFaultSign
        '
        Me.lblLumDetailsFaultSign.Location = New System.Drawing.Point(642, 8)
        Me.lblLumDetailsFaultSign.Name = "lblLumDetailsFaultSign"
        Me.lblLumDetailsFaultSign.Size = New System.Drawing.Size(80, 24)
        Me.lblLumDetailsFaultSign.TabIndex = 4
        Me.lblLumDetailsFaultSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLumDetailsEmergencySign
        '
        Me.lblLumDetailsEmergencySign.Location = New System.Drawing.Point(728, 8)
        Me.lblLumDetailsEmergencySign.Name = "lblLumDetailsEmergencySign"
        Me.lblLumDetailsEmergencySign.Size = New System.Drawing.Size(80, 24)
        Me.lblLumDetailsEmergencySign.TabIndex = 5
        Me.lblLumDetailsEmergencySign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxLumDetailsPulseOnMessage
        '
        Me.picboxLumDetailsPulseOnMessage.Location = New System.Drawing.Point(814, 8)
        Me.picboxLumDetailsPulseOnMessage.Name = "picboxLumDetailsPulseOnMessage"
        Me.picboxLumDetailsPulseOnMessage.Size = New System.Drawing.Size(24, 24)
        Me.picboxLumDetailsPulseOnMessage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxLumDetailsPulseOnMessage.TabIndex = 6
        '
        'lblLumModelDesc
        '
        Me.lblLumModelDesc.Location = New System.Drawing.Point(8, 50)
        Me.lblLumModelDesc.Name = "lblLumModelDesc"
        Me.lblLumModelDesc.Size = New System.Drawing.Size(500, 24)
        Me.lblLumModelDesc.TabIndex = 7
        Me.lblLumModelDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxLumDetailsNote
        '
        Me.picboxLumDetailsNote.Image = Global.App.LocalizedImages.Note_48
        Me.picboxLumDetailsNote.Location = New System.Drawing.Point(514, 50)
        Me.picboxLumDetailsNote.Name = "picboxLumDetailsNote"
        Me.picboxLumDetailsNote.Size = New System.Drawing.Size(24, 24)
        Me.picboxLumDetailsNote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxLumDetailsNote.TabIndex = 8
        '
        'lblLumDetailsNotes
        '
        Me.lblLumDetailsNotes.Location = New System.Drawing.Point(544, 50)
        Me.lblLumDetailsNotes.Name = "lblLumDetailsNotes"
        Me.lblLumDetailsNotes.Size = New System.Drawing.Size(280, 24)
        Me.lblLumDetailsNotes.TabIndex = 9
        Me.lblLumDetailsNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLumDetailsRequestStatusCmd
        '
        Me.btnLumDetailsRequestStatusCmd.Location = New System.Drawing.Point(8, 80)
        Me.btnLumDetailsRequestStatusCmd.Name = "btnLumDetailsRequestStatusCmd"
        Me.btnLumDetailsRequestStatusCmd.Size = New System.Drawing.Size(150, 36)
        Me.btnLumDetailsRequestStatusCmd.TabIndex = 10
        Me.btnLumDetailsRequestStatusCmd.UseVisualStyleBackColor = True
        '
        'btnLumDetailsMoreCommands
        '
        Me.btnLumDetailsMoreCommands.Location = New System.Drawing.Point(164, 80)
        Me.btnLumDetailsMoreCommands.Name = "btnLumDetailsMoreCommands"
        Me.btnLumDetailsMoreCommands.Size = New System.Drawing.Size(150, 36)
        Me.btnLumDetailsMoreCommands.TabIndex = 11
        Me.btnLumDetailsMoreCommands.UseVisualStyleBackColor = True
        '
        'btnLumDetailsEdit
        '
        Me.btnLumDetailsEdit.Location = New System.Drawing.Point(320, 80)
        Me.btnLumDetailsEdit.Name = "btnLumDetailsEdit"
        Me.btnLumDetailsEdit.Size = New System.Drawing.Size(150, 36)
        Me.btnLumDetailsEdit.TabIndex = 12
        Me.btnLumDetailsEdit.UseVisualStyleBackColor = True
        '
        'btnLumDetailsDelete
        '
        Me.btnLumDetailsDelete.Location = New System.Drawing.Point(476, 80)
        Me.btnLumDetailsDelete.Name = "btnLumDetailsDelete"
        Me.btnLumDetailsDelete.Size = New System.Drawing.Size(150, 36)
        Me.btnLumDetailsDelete.TabIndex = 13
        Me.btnLumDetailsDelete.UseVisualStyleBackColor = True
        '
        'btnLumDetailsShowInFloorPlan
        '
        Me.btnLumDetailsShowInFloorPlan.Location = New System.Drawing.Point(632, 80)
        Me.btnLumDetailsShowInFloorPlan.Name = "btnLumDetailsShowInFloorPlan"
        Me.btnLumDetailsShowInFloorPlan.Size = New System.Drawing.Size(150, 36)
        Me.btnLumDetailsShowInFloorPlan.TabIndex = 14
        Me.btnLumDetailsShowInFloorPlan.Text = "Show in floor plan"
        Me.btnLumDetailsShowInFloorPlan.UseVisualStyleBackColor = True
        '
        'lblLumDetailsLiveStatusTitle
        '
        Me.lblLumDetailsLiveStatusTitle.Location = New System.Drawing.Point(8, 122)
        Me.lblLumDetailsLiveStatusTitle.Name = "lblLumDetailsLiveStatusTitle"
        Me.lblLumDetailsLiveStatusTitle.Size = New System.Drawing.Size(400, 24)
        Me.lblLumDetailsLiveStatusTitle.TabIndex = 15
        Me.lblLumDetailsLiveStatusTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVLumDetails
        '
        Me.DGVLumDetails.AllowUserToAddRows = False
        Me.DGVLumDetails.AllowUserToDeleteRows = False
        Me.DGVLumDetails.AllowUserToResizeRows = False
        Me.DGVLumDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVLumDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVLumDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVLumDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ValueName, Me.Col_Value})
        Me.DGVLumDetails.Location = New System.Drawing.Point(8, 152)
        Me.DGVLumDetails.MultiSelect = False
        Me.DGVLumDetails.Name = "DGVLumDetails"
        Me.DGVLumDetails.ReadOnly = True
        Me.DGVLumDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVLumDetails.Size = New System.Drawing.Size(850, 339)
        Me.DGVLumDetails.TabIndex = 16
        '
        'Col_ValueName
        '
        Me.Col_ValueName.HeaderText = "Value name"
        Me.Col_ValueName.Name = "Col_ValueName"
        Me.Col_ValueName.ReadOnly = True
        '
        'Col_Value
        '
        Me.Col_Value.HeaderText = "Value"
        Me.Col_Value.Name = "Col_Value"
        Me.Col_Value.ReadOnly = True
        '
        'tabFloorPlans
        '
        Me.tabFloorPlans.Controls.Add(Me.dbpFloorPlansViewContainer)
        Me.tabFloorPlans.Location = New System.Drawing.Point(4, 22)
        Me.tabFloorPlans.Name = "tabFloorPlans"
        Me.tabFloorPlans.Size = New System.Drawing.Size(866, 499)
        Me.tabFloorPlans.TabIndex = 3
        Me.tabFloorPlans.Text = "Floor plans"
        Me.tabFloorPlans.UseVisualStyleBackColor = True
        '
        'dbpFloorPlansViewContainer
        '
        Me.dbpFloorPlansViewContainer.Controls.Add(Me.dbpFloorPlansAdminToolsContainer)
        Me.dbpFloorPlansViewContainer.Controls.Add(Me.dbpFloorPlansContainer)
        Me.dbpFloorPlansViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpFloorPlansViewContainer.Name = "dbpFloorPlansViewContainer"
        Me.dbpFloorPlansViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpFloorPlansViewContainer.TabIndex = 0
        '
        'dbpFloorPlansAdminToolsContainer
        '
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.ovlFloorPlansAddNewFloor)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.ovlFloorPlansEditFloor)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.ovlFloorPlansDeleteFloor)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.ovlFloorPlansReorderPlans)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.lblNewBGFilename)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.lblNewBGFilename2)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.DGVavailableLuminaires)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.chkDrawLuminSign)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.btnFloorPlansRemoveLuminaireSign)
        Me.dbpFloorPlansAdminToolsContainer.Controls.Add(Me.btnFloorPlansLockSignsPosition)
        Me.dbpFloorPlansAdminToolsContainer.Location = New System.Drawing.Point(15, 5)
        Me.dbpFloorPlansAdminToolsContainer.Name = "dbpFloorPlansAdminToolsContainer"
        Me.dbpFloorPlansAdminToolsContainer.Size = New System.Drawing.Size(830, 128)
        Me.dbpFloorPlansAdminToolsContainer.TabIndex = 0
        '
        'ovlFloorPlansAddNewFloor
        '
        Me.ovlFloorPlansAddNewFloor.Location = New System.Drawing.Point(4, 4)
        Me.ovlFloorPlansAddNewFloor.Name = "ovlFloorPlansAddNewFloor"
        Me.ovlFloorPlansAddNewFloor.Size = New System.Drawing.Size(80, 70)
        Me.ovlFloorPlansAddNewFloor.TabIndex = 0
        Me.ovlFloorPlansAddNewFloor.Value = ""
        '
        'ovlFloorPlansEditFloor
        '
        Me.ovlFloorPlansEditFloor.Location = New System.Drawing.Point(88, 4)
        Me.ovlFloorPlansEditFloor.Name = "ovlFloorPlansEditFloor"
        Me.ovlFloorPlansEditFloor.Size = New System.Drawing.Size(80, 70)
        Me.ovlFloorPlansEditFloor.TabIndex = 1
        Me.ovlFloorPlansEditFloor.Value = ""
        '
        'ovlFloorPlansDeleteFloor
        '
        Me.ovlFloorPlansDeleteFloor.Location = New System.Drawing.Point(172, 4)
        Me.ovlFloorPlansDeleteFloor.Name = "ovlFloorPlansDeleteFloor"
        Me.ovlFloorPlansDeleteFloor.Size = New System.Drawing.Size(80, 70)
        Me.ovlFloorPlansDeleteFloor.TabIndex = 2
        Me.ovlFloorPlansDeleteFloor.Value = ""
        '
        'ovlFloorPlansReorderPlans
        '
        Me.ovlFloorPlansReorderPlans.Location = New System.Drawing.Point(256, 4)
        Me.ovlFloorPlansReorderPlans.Name = "ovlFloorPlansReorderPlans"
        Me.ovlFloorPlansReorderPlans.Size = New System.Drawing.Size(80, 70)
        Me.ovlFloorPlansReorderPlans.TabIndex = 3
        Me.ovlFloorPlansReorderPlans.Value = ""
        '
        'lblNewBGFilename
        '
        Me.lblNewBGFilename.Location = New System.Drawing.Point(4, 82)
        Me.lblNewBGFilename.Name = "lblNewBGFilename"
        Me.lblNewBGFilename.Size = New System.Drawing.Size(160, 20)
        Me.lblNewBGFilename.TabIndex = 4
        Me.lblNewBGFilename.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNewBGFilename2
        '
        Me.lblNewBGFilename2.Location = New System.Drawing.Point(170, 82)
        Me.lblNewBGFilename2.Name = "lblNewBGFilename2"
        Me.lblNewBGFilename2.Size = New System.Drawing.Size(160, 20)
        Me.lblNewBGFilename2.TabIndex = 5
        Me.lblNewBGFilename2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVavailableLuminaires
        '
        Me.DGVavailableLuminaires.AllowUserToAddRows = False
        Me.DGVavailableLuminaires.AllowUserToDeleteRows = False
        Me.DGVavailableLuminaires.AllowUserToResizeRows = False
        Me.DGVavailableLuminaires.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVavailableLuminaires.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVavailableLuminaires.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_AvailableLumsName})
        Me.DGVavailableLuminaires.Location = New System.Drawing.Point(344, 4)
        Me.DGVavailableLuminaires.MultiSelect = False
        Me.DGVavailableLuminaires.Name = "DGVavailableLuminaires"
        Me.DGVavailableLuminaires.ReadOnly = True
        Me.DGVavailableLuminaires.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVavailableLuminaires.Size = New System.Drawing.Size(250, 118)
        Me.DGVavailableLuminaires.TabIndex = 6
        '
        'Col_AvailableLumsName
        '
        Me.Col_AvailableLumsName.Name = "Col_AvailableLumsName"
        Me.Col_AvailableLumsName.ReadOnly = True
        '
        'chkDrawLuminSign
        '
        Me.chkDrawLuminSign.Location = New System.Drawing.Point(600, 8)
        Me.chkDrawLuminSign.Name = "chkDrawLuminSign"
        Me.chkDrawLuminSign.Size = New System.Drawing.Size(220, 24)
        Me.chkDrawLuminSign.TabIndex = 7
        Me.chkDrawLuminSign.Text = "Draw luminaire sign"
        '
        'btnFloorPlansRemoveLuminaireSign
        '
        Me.btnFloorPlansRemoveLuminaireSign.Location = New System.Drawing.Point(600, 40)
        Me.btnFloorPlansRemoveLuminaireSign.Name = "btnFloorPlansRemoveLuminaireSign"
        Me.btnFloorPlansRemoveLuminaireSign.Size = New System.Drawing.Size(220, 34)
        Me.btnFloorPlansRemoveLuminaireSign.TabIndex = 8
        Me.btnFloorPlansRemoveLuminaireSign.Text = "Remove luminaire sign"
        Me.btnFloorPlansRemoveLuminaireSign.UseVisualStyleBackColor = True
        '
        'btnFloorPlansLockSignsPosition
        '
        Me.btnFloorPlansLockSignsPosition.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFloorPlansLockSignsPosition.Location = New System.Drawing.Point(600, 80)
        Me.btnFloorPlansLockSignsPosition.Name = "btnFloorPlansLockSignsPosition"
        Me.btnFloorPlansLockSignsPosition.Size = New System.Drawing.Size(40, 40)
        Me.btnFloorPlansLockSignsPosition.TabIndex = 9
        Me.btnFloorPlansLockSignsPosition.UseVisualStyleBackColor = True
        '
        'dbpFloorPlansContainer
        '
        Me.dbpFloorPlansContainer.Controls.Add(Me.lblFloorPlansTitle)
        Me.dbpFloorPlansContainer.Controls.Add(Me.lblFloorPlansZoomTitle)
        Me.dbpFloorPlansContainer.Controls.Add(Me.btnFloorPlansSizeMinus10)
        Me.dbpFloorPlansContainer.Controls.Add(Me.lblFloorPlansCurrentPlanZoomLevel)
        Me.dbpFloorPlansContainer.Controls.Add(Me.btnFloorPlansSizePlus10)
        Me.dbpFloorPlansContainer.Controls.Add(Me.btnFloorPlansPrint)
        Me.dbpFloorPlansContainer.Controls.Add(Me.btnFloorPlansFullScreen)
        Me.dbpFloorPlansContainer.Controls.Add(Me.chkFloorPlansAlternateScreens)
        Me.dbpFloorPlansContainer.Controls.Add(Me.tbcFloorPlans)
        Me.dbpFloorPlansContainer.Location = New System.Drawing.Point(15, 138)
        Me.dbpFloorPlansContainer.Name = "dbpFloorPlansContainer"
        Me.dbpFloorPlansContainer.Size = New System.Drawing.Size(830, 355)
        Me.dbpFloorPlansContainer.TabIndex = 1
        '
        'lblFloorPlansTitle
        '
        Me.lblFloorPlansTitle.Location = New System.Drawing.Point(4, 4)
        Me.lblFloorPlansTitle.Name = "lblFloorPlansTitle"
        Me.lblFloorPlansTitle.Size = New System.Drawing.Size(220, 24)
        Me.lblFloorPlansTitle.TabIndex = 0
        Me.lblFloorPlansTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFloorPlansZoomTitle
        '
        Me.lblFloorPlansZoomTitle.Location = New System.Drawing.Point(230, 4)
        Me.lblFloorPlansZoomTitle.Name = "lblFloorPlansZoomTitle"
        Me.lblFloorPlansZoomTitle.Size = New System.Drawing.Size(60, 24)
        Me.lblFloorPlansZoomTitle.TabIndex = 1
        Me.lblFloorPlansZoomTitle.Text = "Zoom"
        Me.lblFloorPlansZoomTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFloorPlansSizeMinus10
        '
        Me.btnFloorPlansSizeMinus10.Location = New System.Drawing.Point(296, 4)
        Me.btnFloorPlansSizeMinus10.Name = "btnFloorPlansSizeMinus10"
        Me.btnFloorPlansSizeMinus10.Size = New System.Drawing.Size(50, 28)
        Me.btnFloorPlansSizeMinus10.TabIndex = 2
        Me.btnFloorPlansSizeMinus10.Text = "-10%"
        Me.btnFloorPlansSizeMinus10.UseVisualStyleBackColor = True
        '
        'lblFloorPlansCurrentPlanZoomLevel
        '
        Me.lblFloorPlansCurrentPlanZoomLevel.Location = New System.Drawing.Point(352, 4)
        Me.lblFloorPlansCurrentPlanZoomLevel.Name = "lblFloorPlansCurrentPlanZoomLevel"
        Me.lblFloorPlansCurrentPlanZoomLevel.Size = New System.Drawing.Size(50, 24)
        Me.lblFloorPlansCurrentPlanZoomLevel.TabIndex = 3
        Me.lblFloorPlansCurrentPlanZoomLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFloorPlansSizePlus10
        '
        Me.btnFloorPlansSizePlus10.Location = New System.Drawing.Point(408, 4)
        Me.btnFloorPlansSizePlus10.Name = "btnFloorPlansSizePlus10"
        Me.btnFloorPlansSizePlus10.Size = New System.Drawing.Size(50, 28)
        Me.btnFloorPlansSizePlus10.TabIndex = 4
        Me.btnFloorPlansSizePlus10.Text = "+10%"
        Me.btnFloorPlansSizePlus10.UseVisualStyleBackColor = True
        '
        'btnFloorPlansPrint
        '
        Me.btnFloorPlansPrint.Location = New System.Drawing.Point(464, 4)
        Me.btnFloorPlansPrint.Name = "btnFloorPlansPrint"
        Me.btnFloorPlansPrint.Size = New System.Drawing.Size(90, 28)
        Me.btnFloorPlansPrint.TabIndex = 5
        Me.btnFloorPlansPrint.Text = "Print"
        Me.btnFloorPlansPrint.UseVisualStyleBackColor = True
        '
        'btnFloorPlansFullScreen
        '
        Me.btnFloorPlansFullScreen.Location = New System.Drawing.Point(560, 4)
        Me.btnFloorPlansFullScreen.Name = "btnFloorPlansFullScreen"
        Me.btnFloorPlansFullScreen.Size = New System.Drawing.Size(110, 28)
        Me.btnFloorPlansFullScreen.TabIndex = 6
        Me.btnFloorPlansFullScreen.UseVisualStyleBackColor = True
        '
        'chkFloorPlansAlternateScreens
        '
        Me.chkFloorPlansAlternateScreens.Location = New System.Drawing.Point(676, 4)
        Me.chkFloorPlansAlternateScreens.Name = "chkFloorPlansAlternateScreens"
        Me.chkFloorPlansAlternateScreens.Size = New System.Drawing.Size(140, 24)
        Me.chkFloorPlansAlternateScreens.TabIndex = 7
        '
        'tbcFloorPlans
        '
        Me.tbcFloorPlans.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcFloorPlans.Location = New System.Drawing.Point(4, 38)
        Me.tbcFloorPlans.Name = "tbcFloorPlans"
        Me.tbcFloorPlans.Size = New System.Drawing.Size(822, 313)
        Me.tbcFloorPlans.TabIndex = 8
        '
        'tabLanguages
        '
        Me.tabLanguages.Controls.Add(Me.dbpLanguagesContainer)
        Me.tabLanguages.Location = New System.Drawing.Point(4, 22)
        Me.tabLanguages.Name = "tabLanguages"
        Me.tabLanguages.Size = New System.Drawing.Size(866, 499)
        Me.tabLanguages.TabIndex = 4
        Me.tabLanguages.Text = "Languages"
        Me.tabLanguages.UseVisualStyleBackColor = True
        '
        'dbpLanguagesContainer
        '
        Me.dbpLanguagesContainer.Controls.Add(Me.lblLanguagesTitle)
        Me.dbpLanguagesContainer.Controls.Add(Me.ovlEnglishLang)
        Me.dbpLanguagesContainer.Controls.Add(Me.ovlGreekLang)
        Me.dbpLanguagesContainer.Controls.Add(Me.ovlNorwegianLang)
        Me.dbpLanguagesContainer.Controls.Add(Me.ovlSwedishLang)
        Me.dbpLanguagesContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpLanguagesContainer.Name = "dbpLanguagesContainer"
        Me.dbpLanguagesContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpLanguagesContainer.TabIndex = 0
        '
        'lblLanguagesTitle
        '
        Me.lblLanguagesTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblLanguagesTitle.Name = "lblLanguagesTitle"
        Me.lblLanguagesTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblLanguagesTitle.TabIndex = 0
        Me.lblLanguagesTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlEnglishLang
        '
        Me.ovlEnglishLang.Location = New System.Drawing.Point(8, 44)
        Me.ovlEnglishLang.Name = "ovlEnglishLang"
        Me.ovlEnglishLang.Size = New System.Drawing.Size(130, 110)
        Me.ovlEnglishLang.TabIndex = 1
        Me.ovlEnglishLang.Value = ""
        Me.ovlEnglishLang.ValueName = "English"
        '
        'ovlGreekLang
        '
        Me.ovlGreekLang.Location = New System.Drawing.Point(144, 44)
        Me.ovlGreekLang.Name = "ovlGreekLang"
        Me.ovlGreekLang.Size = New System.Drawing.Size(130, 110)
        Me.ovlGreekLang.TabIndex = 2
        Me.ovlGreekLang.Value = ""
        Me.ovlGreekLang.ValueName = "Greek"
        '
        'ovlNorwegianLang
        '
        Me.ovlNorwegianLang.Location = New System.Drawing.Point(280, 44)
        Me.ovlNorwegianLang.Name = "ovlNorwegianLang"
        Me.ovlNorwegianLang.Size = New System.Drawing.Size(130, 110)
        Me.ovlNorwegianLang.TabIndex = 3
        Me.ovlNorwegianLang.Value = ""
        Me.ovlNorwegianLang.ValueName = "Norwegian"
        '
        'ovlSwedishLang
        '
        Me.ovlSwedishLang.Location = New System.Drawing.Point(416, 44)
        Me.ovlSwedishLang.Name = "ovlSwedishLang"
        Me.ovlSwedishLang.Size = New System.Drawing.Size(130, 110)
        Me.ovlSwedishLang.TabIndex = 4
        Me.ovlSwedishLang.Value = ""
        Me.ovlSwedishLang.ValueName = "Swedish"
        '
        'tabInsertPoint
        '
        Me.tabInsertPoint.Controls.Add(Me.dbpInsertPointContainer)
        Me.tabInsertPoint.Location = New System.Drawing.Point(4, 22)
        Me.tabInsertPoint.Name = "tabInsertPoint"
        Me.tabInsertPoint.Size = New System.Drawing.Size(866, 499)
        Me.tabInsertPoint.TabIndex = 5
        Me.tabInsertPoint.Text = "Insert point"
        Me.tabInsertPoint.UseVisualStyleBackColor = True
        '
        'dbpInsertPointContainer
        '
        Me.dbpInsertPointContainer.Controls.Add(Me.btnInsertPointGoBack)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointTitle)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointSelectModel)
        Me.dbpInsertPointContainer.Controls.Add(Me.cboxInsertPointSelectModel)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointModelDescription)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointAddress)
        Me.dbpInsertPointContainer.Controls.Add(Me.txtoskInsertPointAddress)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointBubbleAddNewAddress)
        Me.dbpInsertPointContainer.Controls.Add(Me.picboxInsertPointLuminAddedOk)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointName)
        Me.dbpInsertPointContainer.Controls.Add(Me.txtoskInsertPointName)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointSelectZone)
        Me.dbpInsertPointContainer.Controls.Add(Me.cboxInsertPointSelectZone)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointSelectGateway)
        Me.dbpInsertPointContainer.Controls.Add(Me.cboxInsertPointSelectGateway)
        Me.dbpInsertPointContainer.Controls.Add(Me.lblInsertPointNotes)
        Me.dbpInsertPointContainer.Controls.Add(Me.txtoskInsertPointNotes)
        Me.dbpInsertPointContainer.Controls.Add(Me.chkInsertPointInstalled)
        Me.dbpInsertPointContainer.Controls.Add(Me.gboxInsertPointMaintained)
        Me.dbpInsertPointContainer.Controls.Add(Me.gboxInsertPointDuration)
        Me.dbpInsertPointContainer.Controls.Add(Me.btnInsertPointAddNext)
        Me.dbpInsertPointContainer.Controls.Add(Me.btnInsertPointAddFinish)
        Me.dbpInsertPointContainer.Controls.Add(Me.btnInsertPointCancel)
        Me.dbpInsertPointContainer.Controls.Add(Me.picboxInsertPointLuminPic)
        Me.dbpInsertPointContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpInsertPointContainer.Name = "dbpInsertPointContainer"
        Me.dbpInsertPointContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpInsertPointContainer.TabIndex = 0
        '
        'btnInsertPointGoBack
        '
        Me.btnInsertPointGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnInsertPointGoBack.Name = "btnInsertPointGoBack"
        Me.btnInsertPointGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnInsertPointGoBack.TabIndex = 0
        Me.btnInsertPointGoBack.UseVisualStyleBackColor = True
        '
        'lblInsertPointTitle
        '
        Me.lblInsertPointTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblInsertPointTitle.Name = "lblInsertPointTitle"
        Me.lblInsertPointTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblInsertPointTitle.TabIndex = 1
        Me.lblInsertPointTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInsertPointSelectModel
        '
        Me.lblInsertPointSelectModel.Location = New System.Drawing.Point(8, 50)
        Me.lblInsertPointSelectModel.Name = "lblInsertPointSelectModel"
        Me.lblInsertPointSelectModel.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertPointSelectModel.TabIndex = 2
        Me.lblInsertPointSelectModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxInsertPointSelectModel
        '
        Me.cboxInsertPointSelectModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxInsertPointSelectModel.FormattingEnabled = True
        Me.cboxInsertPointSelectModel.Location = New System.Drawing.Point(174, 50)
        Me.cboxInsertPointSelectModel.Name = "cboxInsertPointSelectModel"
        Me.cboxInsertPointSelectModel.Size = New System.Drawing.Size(260, 24)
        Me.cboxInsertPointSelectModel.TabIndex = 3
        '
        'lblInsertPointModelDescription
        '
        Me.lblInsertPointModelDescription.Location = New System.Drawing.Point(440, 50)
        Me.lblInsertPointModelDescription.Name = "lblInsertPointModelDescription"
        Me.lblInsertPointModelDescription.Size = New System.Drawing.Size(260, 24)
        Me.lblInsertPointModelDescription.TabIndex = 4
        Me.lblInsertPointModelDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInsertPointAddress
        '
        Me.lblInsertPointAddress.Location = New System.Drawing.Point(8, 80)
        Me.lblInsertPointAddress.Name = "lblInsertPointAddress"
        Me.lblInsertPointAddress.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertPointAddress.TabIndex = 5
        Me.lblInsertPointAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertPointAddress
        '
        Me.txtoskInsertPointAddress.Location = New System.Drawing.Point(174, 80)
        Me.txtoskInsertPointAddress.Name = "txtoskInsertPointAddress"
        Me.txtoskInsertPointAddress.Size = New System.Drawing.Size(260, 24)
        Me.txtoskInsertPointAddress.TabIndex = 6
        '
        'lblInsertPointBubbleAddNewAddress
        '
        Me.lblInsertPointBubbleAddNewAddress.Location = New System.Drawing.Point(440, 80)
        Me.lblInsertPointBubbleAddNewAddress.Name = "lblInsertPointBubbleAddNewAddress"
        Me.lblInsertPointBubbleAddNewAddress.Size = New System.Drawing.Size(220, 24)
        Me.lblInsertPointBubbleAddNewAddress.TabIndex = 7
        Me.lblInsertPointBubbleAddNewAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInsertPointBubbleAddNewAddress.Visible = False
        '
        'picboxInsertPointLuminAddedOk
        '
        Me.picboxInsertPointLuminAddedOk.Image = Global.App.LocalizedImages.Ok_48
        Me.picboxInsertPointLuminAddedOk.Location = New System.Drawing.Point(666, 80)
        Me.picboxInsertPointLuminAddedOk.Name = "picboxInsertPointLuminAddedOk"
        Me.picboxInsertPointLuminAddedOk.Size = New System.Drawing.Size(33, 33)
        Me.picboxInsertPointLuminAddedOk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxInsertPointLuminAddedOk.TabIndex = 8
        Me.picboxInsertPointLuminAddedOk.Visible = False
        '
        'lblInsertPointName
        '
        Me.lblInsertPointName.Location = New System.Drawing.Point(8, 119)
        Me.lblInsertPointName.Name = "lblInsertPointName"
        Me.lblInsertPointName.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertPointName.TabIndex = 9
        Me.lblInsertPointName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertPointName
        '
        Me.txtoskInsertPointName.Location = New System.Drawing.Point(174, 119)
        Me.txtoskInsertPointName.Name = "txtoskInsertPointName"
        Me.txtoskInsertPointName.Size = New System.Drawing.Size(260, 24)
        Me.txtoskInsertPointName.TabIndex = 10
        '
        'lblInsertPointSelectZone
        '
        Me.lblInsertPointSelectZone.Location = New System.Drawing.Point(8, 149)
        Me.lblInsertPointSelectZone.Name = "lblInsertPointSelectZone"
        Me.lblInsertPointSelectZone.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertPointSelectZone.TabIndex = 11
        Me.lblInsertPointSelectZone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxInsertPointSelectZone
        '
        Me.cboxInsertPointSelectZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxInsertPointSelectZone.FormattingEnabled = True
        Me.cboxInsertPointSelectZone.Location = New System.Drawing.Point(174, 149)
        Me.cboxInsertPointSelectZone.Name = "cboxInsertPointSelectZone"
        Me.cboxInsertPointSelectZone.Size = New System.Drawing.Size(260, 24)
        Me.cboxInsertPointSelectZone.TabIndex = 12
        '
        'lblInsertPointSelectGateway
        '
        Me.lblInsertPointSelectGateway.Location = New System.Drawing.Point(8, 179)
        Me.lblInsertPointSelectGateway.Name = "lblInsertPointSelectGateway"
        Me.lblInsertPointSelectGateway.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertPointSelectGateway.TabIndex = 13
        Me.lblInsertPointSelectGateway.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxInsertPointSelectGateway
        '
        Me.cboxInsertPointSelectGateway.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxInsertPointSelectGateway.FormattingEnabled = True
        Me.cboxInsertPointSelectGateway.Location = New System.Drawing.Point(174, 179)
        Me.cboxInsertPointSelectGateway.Name = "cboxInsertPointSelectGateway"
        Me.cboxInsertPointSelectGateway.Size = New System.Drawing.Size(260, 24)
        Me.cboxInsertPointSelectGateway.TabIndex = 14
        '
        'lblInsertPointNotes
        '
        Me.lblInsertPointNotes.Location = New System.Drawing.Point(8, 209)
        Me.lblInsertPointNotes.Name = "lblInsertPointNotes"
        Me.lblInsertPointNotes.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertPointNotes.TabIndex = 15
        Me.lblInsertPointNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertPointNotes
        '
        Me.txtoskInsertPointNotes.Location = New System.Drawing.Point(174, 209)
        Me.txtoskInsertPointNotes.Name = "txtoskInsertPointNotes"
        Me.txtoskInsertPointNotes.Size = New System.Drawing.Size(260, 24)
        Me.txtoskInsertPointNotes.TabIndex = 16
        '
        'chkInsertPointInstalled
        '
        Me.chkInsertPointInstalled.Location = New System.Drawing.Point(8, 239)
        Me.chkInsertPointInstalled.Name = "chkInsertPointInstalled"
        Me.chkInsertPointInstalled.Size = New System.Drawing.Size(260, 24)
        Me.chkInsertPointInstalled.TabIndex = 17
        '
        'gboxInsertPointMaintained
        '
        Me.gboxInsertPointMaintained.Controls.Add(Me.lblInsertPointMaintained)
        Me.gboxInsertPointMaintained.Location = New System.Drawing.Point(8, 269)
        Me.gboxInsertPointMaintained.Name = "gboxInsertPointMaintained"
        Me.gboxInsertPointMaintained.Size = New System.Drawing.Size(212, 56)
        Me.gboxInsertPointMaintained.TabIndex = 18
        '
        'lblInsertPointMaintained
        '
        Me.lblInsertPointMaintained.Location = New System.Drawing.Point(20, 20)
        Me.lblInsertPointMaintained.Name = "lblInsertPointMaintained"
        Me.lblInsertPointMaintained.Size = New System.Drawing.Size(180, 24)
        Me.lblInsertPointMaintained.TabIndex = 0
        Me.lblInsertPointMaintained.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gboxInsertPointDuration
        '
        Me.gboxInsertPointDuration.Controls.Add(Me.lblInsertPointDuration)
        Me.gboxInsertPointDuration.Location = New System.Drawing.Point(226, 269)
        Me.gboxInsertPointDuration.Name = "gboxInsertPointDuration"
        Me.gboxInsertPointDuration.Size = New System.Drawing.Size(212, 56)
        Me.gboxInsertPointDuration.TabIndex = 19
        '
        'lblInsertPointDuration
        '
        Me.lblInsertPointDuration.Location = New System.Drawing.Point(20, 20)
        Me.lblInsertPointDuration.Name = "lblInsertPointDuration"
        Me.lblInsertPointDuration.Size = New System.Drawing.Size(180, 24)
        Me.lblInsertPointDuration.TabIndex = 0
        Me.lblInsertPointDuration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInsertPointAddNext
        '
        Me.btnInsertPointAddNext.Location = New System.Drawing.Point(8, 331)
        Me.btnInsertPointAddNext.Name = "btnInsertPointAddNext"
        Me.btnInsertPointAddNext.Size = New System.Drawing.Size(140, 40)
        Me.btnInsertPointAddNext.TabIndex = 20
        Me.btnInsertPointAddNext.UseVisualStyleBackColor = True
        '
        'btnInsertPointAddFinish
        '
        Me.btnInsertPointAddFinish.Location = New System.Drawing.Point(154, 331)
        Me.btnInsertPointAddFinish.Name = "btnInsertPointAddFinish"
        Me.btnInsertPointAddFinish.Size = New System.Drawing.Size(140, 40)
        Me.btnInsertPointAddFinish.TabIndex = 21
        Me.btnInsertPointAddFinish.UseVisualStyleBackColor = True
        '
        'btnInsertPointCancel
        '
        Me.btnInsertPointCancel.Location = New System.Drawing.Point(300, 331)
        Me.btnInsertPointCancel.Name = "btnInsertPointCancel"
        Me.btnInsertPointCancel.Size = New System.Drawing.Size(140, 40)
        Me.btnInsertPointCancel.TabIndex = 22
        Me.btnInsertPointCancel.UseVisualStyleBackColor = True
        '
        'picboxInsertPointLuminPic
        '
        Me.picboxInsertPointLuminPic.Location = New System.Drawing.Point(700, 50)
        Me.picboxInsertPointLuminPic.Name = "picboxInsertPointLuminPic"
        Me.picboxInsertPointLuminPic.Size = New System.Drawing.Size(140, 140)
        Me.picboxInsertPointLuminPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxInsertPointLuminPic.TabIndex = 23
        '
        'tabInsertFloorPlan
        '
        Me.tabInsertFloorPlan.Controls.Add(Me.dbpInsertFloorPlanContainer)
        Me.tabInsertFloorPlan.Location = New System.Drawing.Point(4, 22)
        Me.tabInsertFloorPlan.Name = "tabInsertFloorPlan"
        Me.tabInsertFloorPlan.Size = New System.Drawing.Size(866, 499)
        Me.tabInsertFloorPlan.TabIndex = 6
        Me.tabInsertFloorPlan.Text = "Insert floor plan"
        Me.tabInsertFloorPlan.UseVisualStyleBackColor = True
        '
        'dbpInsertFloorPlanContainer
        '
        Me.dbpInsertFloorPlanContainer.Controls.Add(Me.btnInsertFloorPlanGoBack)
        Me.dbpInsertFloorPlanContainer.Controls.Add(Me.lblInsertFloorPlanTitle)
        Me.dbpInsertFloorPlanContainer.Controls.Add(Me.lblInsertFloorPlanName)
        Me.dbpInsertFloorPlanContainer.Controls.Add(Me.txtoskInsertFloorPlanName)
        Me.dbpInsertFloorPlanContainer.Controls.Add(Me.gboxInsertFloorPlanBackground)
        Me.dbpInsertFloorPlanContainer.Controls.Add(Me.gboxInsertFloorPlanSize)
        Me.dbpInsertFloorPlanContainer.Controls.Add(Me.btnInsertFloorPlanAdd)
        Me.dbpInsertFloorPlanContainer.Controls.Add(Me.btnInsertFloorPlanCancel)
        Me.dbpInsertFloorPlanContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpInsertFloorPlanContainer.Name = "dbpInsertFloorPlanContainer"
        Me.dbpInsertFloorPlanContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpInsertFloorPlanContainer.TabIndex = 0
        '
        'btnInsertFloorPlanGoBack
        '
        Me.btnInsertFloorPlanGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnInsertFloorPlanGoBack.Name = "btnInsertFloorPlanGoBack"
        Me.btnInsertFloorPlanGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnInsertFloorPlanGoBack.TabIndex = 0
        Me.btnInsertFloorPlanGoBack.UseVisualStyleBackColor = True
        '
        'lblInsertFloorPlanTitle
        '
        Me.lblInsertFloorPlanTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblInsertFloorPlanTitle.Name = "lblInsertFloorPlanTitle"
        Me.lblInsertFloorPlanTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblInsertFloorPlanTitle.TabIndex = 1
        Me.lblInsertFloorPlanTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInsertFloorPlanName
        '
        Me.lblInsertFloorPlanName.Location = New System.Drawing.Point(8, 50)
        Me.lblInsertFloorPlanName.Name = "lblInsertFloorPlanName"
        Me.lblInsertFloorPlanName.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertFloorPlanName.TabIndex = 2
        Me.lblInsertFloorPlanName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertFloorPlanName
        '
        Me.txtoskInsertFloorPlanName.Location = New System.Drawing.Point(174, 50)
        Me.txtoskInsertFloorPlanName.Name = "txtoskInsertFloorPlanName"
        Me.txtoskInsertFloorPlanName.Size = New System.Drawing.Size(300, 24)
        Me.txtoskInsertFloorPlanName.TabIndex = 3
        '
        'gboxInsertFloorPlanBackground
        '
        Me.gboxInsertFloorPlanBackground.Controls.Add(Me.rbInsertFloorPlanBGnone)
        Me.gboxInsertFloorPlanBackground.Controls.Add(Me.rbInsertFloorPlanBGexisting)
        Me.gboxInsertFloorPlanBackground.Controls.Add(Me.rbInsertFloorPlanBGset)
        Me.gboxInsertFloorPlanBackground.Controls.Add(Me.txtInsertFloorPlanBackgroundFilename)
        Me.gboxInsertFloorPlanBackground.Controls.Add(Me.btnInsertFloorPlanLoadBackground)
        Me.gboxInsertFloorPlanBackground.Location = New System.Drawing.Point(8, 80)
        Me.gboxInsertFloorPlanBackground.Name = "gboxInsertFloorPlanBackground"
        Me.gboxInsertFloorPlanBackground.Size = New System.Drawing.Size(410, 160)
        Me.gboxInsertFloorPlanBackground.TabIndex = 4
        '
        'rbInsertFloorPlanBGnone
        '
        Me.rbInsertFloorPlanBGnone.Location = New System.Drawing.Point(20, 20)
        Me.rbInsertFloorPlanBGnone.Name = "rbInsertFloorPlanBGnone"
        Me.rbInsertFloorPlanBGnone.Size = New System.Drawing.Size(380, 24)
        Me.rbInsertFloorPlanBGnone.TabIndex = 0
        '
        'rbInsertFloorPlanBGexisting
        '
        Me.rbInsertFloorPlanBGexisting.Location = New System.Drawing.Point(20, 50)
        Me.rbInsertFloorPlanBGexisting.Name = "rbInsertFloorPlanBGexisting"
        Me.rbInsertFloorPlanBGexisting.Size = New System.Drawing.Size(380, 24)
        Me.rbInsertFloorPlanBGexisting.TabIndex = 1
        '
        'rbInsertFloorPlanBGset
        '
        Me.rbInsertFloorPlanBGset.Location = New System.Drawing.Point(20, 80)
        Me.rbInsertFloorPlanBGset.Name = "rbInsertFloorPlanBGset"
        Me.rbInsertFloorPlanBGset.Size = New System.Drawing.Size(380, 24)
        Me.rbInsertFloorPlanBGset.TabIndex = 2
        '
        'txtInsertFloorPlanBackgroundFilename
        '
        Me.txtInsertFloorPlanBackgroundFilename.Location = New System.Drawing.Point(20, 110)
        Me.txtInsertFloorPlanBackgroundFilename.Name = "txtInsertFloorPlanBackgroundFilename"
        Me.txtInsertFloorPlanBackgroundFilename.Size = New System.Drawing.Size(264, 24)
        Me.txtInsertFloorPlanBackgroundFilename.TabIndex = 3
        '
        'btnInsertFloorPlanLoadBackground
        '
        Me.btnInsertFloorPlanLoadBackground.Location = New System.Drawing.Point(290, 110)
        Me.btnInsertFloorPlanLoadBackground.Name = "btnInsertFloorPlanLoadBackground"
        Me.btnInsertFloorPlanLoadBackground.Size = New System.Drawing.Size(110, 28)
        Me.btnInsertFloorPlanLoadBackground.TabIndex = 4
        Me.btnInsertFloorPlanLoadBackground.UseVisualStyleBackColor = True
        '
        'gboxInsertFloorPlanSize
        '
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.rbInsertFloorPlanPresetSize1)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.rbInsertFloorPlanPresetSize2)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.rbInsertFloorPlanPresetSize3)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.rbInsertFloorPlanCustomSize)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.lblInsertFloorPlanWidth)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.txtoskInsertFloorPlanCustomWidth)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.lblInsertFloorPlanPX1)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.lblInsertFloorPlanHeight)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.txtoskInsertFloorPlanCustomHeight)
        Me.gboxInsertFloorPlanSize.Controls.Add(Me.lblInsertFloorPlanPX2)
        Me.gboxInsertFloorPlanSize.Location = New System.Drawing.Point(424, 80)
        Me.gboxInsertFloorPlanSize.Name = "gboxInsertFloorPlanSize"
        Me.gboxInsertFloorPlanSize.Size = New System.Drawing.Size(410, 190)
        Me.gboxInsertFloorPlanSize.TabIndex = 5
        '
        'rbInsertFloorPlanPresetSize1
        '
        Me.rbInsertFloorPlanPresetSize1.Location = New System.Drawing.Point(20, 20)
        Me.rbInsertFloorPlanPresetSize1.Name = "rbInsertFloorPlanPresetSize1"
        Me.rbInsertFloorPlanPresetSize1.Size = New System.Drawing.Size(380, 24)
        Me.rbInsertFloorPlanPresetSize1.TabIndex = 0
        Me.rbInsertFloorPlanPresetSize1.Text = "800 x 600"
        '
        'rbInsertFloorPlanPresetSize2
        '
        Me.rbInsertFloorPlanPresetSize2.Location = New System.Drawing.Point(20, 50)
        Me.rbInsertFloorPlanPresetSize2.Name = "rbInsertFloorPlanPresetSize2"
        Me.rbInsertFloorPlanPresetSize2.Size = New System.Drawing.Size(380, 24)
        Me.rbInsertFloorPlanPresetSize2.TabIndex = 1
        Me.rbInsertFloorPlanPresetSize2.Text = "1024 x 768"
        '
        'rbInsertFloorPlanPresetSize3
        '
        Me.rbInsertFloorPlanPresetSize3.Location = New System.Drawing.Point(20, 80)
        Me.rbInsertFloorPlanPresetSize3.Name = "rbInsertFloorPlanPresetSize3"
        Me.rbInsertFloorPlanPresetSize3.Size = New System.Drawing.Size(380, 24)
        Me.rbInsertFloorPlanPresetSize3.TabIndex = 2
        Me.rbInsertFloorPlanPresetSize3.Text = "1280 x 1024"
        '
        'rbInsertFloorPlanCustomSize
        '
        Me.rbInsertFloorPlanCustomSize.Location = New System.Drawing.Point(20, 110)
        Me.rbInsertFloorPlanCustomSize.Name = "rbInsertFloorPlanCustomSize"
        Me.rbInsertFloorPlanCustomSize.Size = New System.Drawing.Size(380, 24)
        Me.rbInsertFloorPlanCustomSize.TabIndex = 3
        '
        'lblInsertFloorPlanWidth
        '
        Me.lblInsertFloorPlanWidth.Location = New System.Drawing.Point(20, 140)
        Me.lblInsertFloorPlanWidth.Name = "lblInsertFloorPlanWidth"
        Me.lblInsertFloorPlanWidth.Size = New System.Drawing.Size(60, 24)
        Me.lblInsertFloorPlanWidth.TabIndex = 4
        Me.lblInsertFloorPlanWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertFloorPlanCustomWidth
        '
        Me.txtoskInsertFloorPlanCustomWidth.Location = New System.Drawing.Point(86, 140)
        Me.txtoskInsertFloorPlanCustomWidth.Name = "txtoskInsertFloorPlanCustomWidth"
        Me.txtoskInsertFloorPlanCustomWidth.Size = New System.Drawing.Size(70, 24)
        Me.txtoskInsertFloorPlanCustomWidth.TabIndex = 5
        '
        'lblInsertFloorPlanPX1
        '
        Me.lblInsertFloorPlanPX1.Location = New System.Drawing.Point(162, 140)
        Me.lblInsertFloorPlanPX1.Name = "lblInsertFloorPlanPX1"
        Me.lblInsertFloorPlanPX1.Size = New System.Drawing.Size(30, 24)
        Me.lblInsertFloorPlanPX1.TabIndex = 6
        Me.lblInsertFloorPlanPX1.Text = "px"
        Me.lblInsertFloorPlanPX1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInsertFloorPlanHeight
        '
        Me.lblInsertFloorPlanHeight.Location = New System.Drawing.Point(198, 140)
        Me.lblInsertFloorPlanHeight.Name = "lblInsertFloorPlanHeight"
        Me.lblInsertFloorPlanHeight.Size = New System.Drawing.Size(60, 24)
        Me.lblInsertFloorPlanHeight.TabIndex = 7
        Me.lblInsertFloorPlanHeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertFloorPlanCustomHeight
        '
        Me.txtoskInsertFloorPlanCustomHeight.Location = New System.Drawing.Point(264, 140)
        Me.txtoskInsertFloorPlanCustomHeight.Name = "txtoskInsertFloorPlanCustomHeight"
        Me.txtoskInsertFloorPlanCustomHeight.Size = New System.Drawing.Size(70, 24)
        Me.txtoskInsertFloorPlanCustomHeight.TabIndex = 8
        '
        'lblInsertFloorPlanPX2
        '
        Me.lblInsertFloorPlanPX2.Location = New System.Drawing.Point(340, 140)
        Me.lblInsertFloorPlanPX2.Name = "lblInsertFloorPlanPX2"
        Me.lblInsertFloorPlanPX2.Size = New System.Drawing.Size(30, 24)
        Me.lblInsertFloorPlanPX2.TabIndex = 9
        Me.lblInsertFloorPlanPX2.Text = "px"
        Me.lblInsertFloorPlanPX2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInsertFloorPlanAdd
        '
        Me.btnInsertFloorPlanAdd.Location = New System.Drawing.Point(8, 276)
        Me.btnInsertFloorPlanAdd.Name = "btnInsertFloorPlanAdd"
        Me.btnInsertFloorPlanAdd.Size = New System.Drawing.Size(140, 40)
        Me.btnInsertFloorPlanAdd.TabIndex = 6
        Me.btnInsertFloorPlanAdd.UseVisualStyleBackColor = True
        '
        'btnInsertFloorPlanCancel
        '
        Me.btnInsertFloorPlanCancel.Location = New System.Drawing.Point(154, 276)
        Me.btnInsertFloorPlanCancel.Name = "btnInsertFloorPlanCancel"
        Me.btnInsertFloorPlanCancel.Size = New System.Drawing.Size(140, 40)
        Me.btnInsertFloorPlanCancel.TabIndex = 7
        Me.btnInsertFloorPlanCancel.UseVisualStyleBackColor = True
        '
        'tabAdminLogin
        '
        Me.tabAdminLogin.Controls.Add(Me.dbpAdminLoginViewContainer)
        Me.tabAdminLogin.Location = New System.Drawing.Point(4, 22)
        Me.tabAdminLogin.Name = "tabAdminLogin"
        Me.tabAdminLogin.Size = New System.Drawing.Size(866, 499)
        Me.tabAdminLogin.TabIndex = 7
        Me.tabAdminLogin.Text = "Admin login"
        Me.tabAdminLogin.UseVisualStyleBackColor = True
        '
        'dbpAdminLoginViewContainer
        '
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.btnAdminLoginGoBack)
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.lblAdminLoginAdminTitle)
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.picboxAdminLoginUser)
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.lblAdminLoginPassTitle)
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.txtoskAdminLoginPassword)
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.chkAdminLoginRevealPass)
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.btnAdminLoginLogin)
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.lblAdminLoginWrongPass)
        Me.dbpAdminLoginViewContainer.Controls.Add(Me.lblAdminForgotPass)
        Me.dbpAdminLoginViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpAdminLoginViewContainer.Name = "dbpAdminLoginViewContainer"
        Me.dbpAdminLoginViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpAdminLoginViewContainer.TabIndex = 0
        '
        'btnAdminLoginGoBack
        '
        Me.btnAdminLoginGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnAdminLoginGoBack.Name = "btnAdminLoginGoBack"
        Me.btnAdminLoginGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnAdminLoginGoBack.TabIndex = 0
        Me.btnAdminLoginGoBack.UseVisualStyleBackColor = True
        '
        'lblAdminLoginAdminTitle
        '
        Me.lblAdminLoginAdminTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblAdminLoginAdminTitle.Name = "lblAdminLoginAdminTitle"
        Me.lblAdminLoginAdminTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblAdminLoginAdminTitle.TabIndex = 1
        Me.lblAdminLoginAdminTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxAdminLoginUser
        '
        Me.picboxAdminLoginUser.Location = New System.Drawing.Point(8, 50)
        Me.picboxAdminLoginUser.Name = "picboxAdminLoginUser"
        Me.picboxAdminLoginUser.Size = New System.Drawing.Size(96, 96)
        Me.picboxAdminLoginUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxAdminLoginUser.TabIndex = 2
        '
        'lblAdminLoginPassTitle
        '
        Me.lblAdminLoginPassTitle.Location = New System.Drawing.Point(8, 152)
        Me.lblAdminLoginPassTitle.Name = "lblAdminLoginPassTitle"
        Me.lblAdminLoginPassTitle.Size = New System.Drawing.Size(200, 24)
        Me.lblAdminLoginPassTitle.TabIndex = 3
        Me.lblAdminLoginPassTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskAdminLoginPassword
        '
        Me.txtoskAdminLoginPassword.Location = New System.Drawing.Point(214, 152)
        Me.txtoskAdminLoginPassword.Name = "txtoskAdminLoginPassword"
        Me.txtoskAdminLoginPassword.Size = New System.Drawing.Size(250, 24)
        Me.txtoskAdminLoginPassword.TabIndex = 4
        Me.txtoskAdminLoginPassword.UseSystemPasswordChar = True
        '
        'chkAdminLoginRevealPass
        '
        Me.chkAdminLoginRevealPass.Location = New System.Drawing.Point(470, 152)
        Me.chkAdminLoginRevealPass.Name = "chkAdminLoginRevealPass"
        Me.chkAdminLoginRevealPass.Size = New System.Drawing.Size(200, 24)
        Me.chkAdminLoginRevealPass.TabIndex = 5
        Me.chkAdminLoginRevealPass.Text = "Reveal password"
        '
        'btnAdminLoginLogin
        '
        Me.btnAdminLoginLogin.Location = New System.Drawing.Point(8, 182)
        Me.btnAdminLoginLogin.Name = "btnAdminLoginLogin"
        Me.btnAdminLoginLogin.Size = New System.Drawing.Size(150, 40)
        Me.btnAdminLoginLogin.TabIndex = 6
        Me.btnAdminLoginLogin.UseVisualStyleBackColor = True
        '
        'lblAdminLoginWrongPass
        '
        Me.lblAdminLoginWrongPass.Location = New System.Drawing.Point(164, 182)
        Me.lblAdminLoginWrongPass.Name = "lblAdminLoginWrongPass"
        Me.lblAdminLoginWrongPass.Size = New System.Drawing.Size(400, 24)
        Me.lblAdminLoginWrongPass.TabIndex = 7
        Me.lblAdminLoginWrongPass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAdminForgotPass
        '
        Me.lblAdminForgotPass.Location = New System.Drawing.Point(8, 228)
        Me.lblAdminForgotPass.Name = "lblAdminForgotPass"
        Me.lblAdminForgotPass.Size = New System.Drawing.Size(300, 24)
        Me.lblAdminForgotPass.TabIndex = 8
        Me.lblAdminForgotPass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.dbpSettingsViewContainer)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Size = New System.Drawing.Size(866, 499)
        Me.tabSettings.TabIndex = 8
        Me.tabSettings.Text = "Settings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'dbpSettingsViewContainer
        '
        Me.dbpSettingsViewContainer.Controls.Add(Me.lblSettingsTabTitle)
        Me.dbpSettingsViewContainer.Controls.Add(Me.btnSettingsChangeAdminPass)
        Me.dbpSettingsViewContainer.Controls.Add(Me.btnSettingsManufacturerMenu)
        Me.dbpSettingsViewContainer.Controls.Add(Me.tbcSettings)
        Me.dbpSettingsViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSettingsViewContainer.Name = "dbpSettingsViewContainer"
        Me.dbpSettingsViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpSettingsViewContainer.TabIndex = 0
        '
        'lblSettingsTabTitle
        '
        Me.lblSettingsTabTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblSettingsTabTitle.Name = "lblSettingsTabTitle"
        Me.lblSettingsTabTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblSettingsTabTitle.TabIndex = 0
        Me.lblSettingsTabTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSettingsChangeAdminPass
        '
        Me.btnSettingsChangeAdminPass.Location = New System.Drawing.Point(414, 8)
        Me.btnSettingsChangeAdminPass.Name = "btnSettingsChangeAdminPass"
        Me.btnSettingsChangeAdminPass.Size = New System.Drawing.Size(190, 34)
        Me.btnSettingsChangeAdminPass.TabIndex = 1
        Me.btnSettingsChangeAdminPass.UseVisualStyleBackColor = True
        '
        'btnSettingsManufacturerMenu
        '
        Me.btnSettingsManufacturerMenu.Location = New System.Drawing.Point(610, 8)
        Me.btnSettingsManufacturerMenu.Name = "btnSettingsManufacturerMenu"
        Me.btnSettingsManufacturerMenu.Size = New System.Drawing.Size(190, 34)
        Me.btnSettingsManufacturerMenu.TabIndex = 2
        Me.btnSettingsManufacturerMenu.UseVisualStyleBackColor = True
        Me.btnSettingsManufacturerMenu.Visible = False
        '
        'tbcSettings
        '
        Me.tbcSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcSettings.Controls.Add(Me.tabSettingsGeneral)
        Me.tbcSettings.Controls.Add(Me.tabSettingsTests)
        Me.tbcSettings.Controls.Add(Me.tabSettingsNotifications)
        Me.tbcSettings.Controls.Add(Me.tabSettingsEmails)
        Me.tbcSettings.Controls.Add(Me.tabSettingsTablet)
        Me.tbcSettings.Location = New System.Drawing.Point(8, 48)
        Me.tbcSettings.Name = "tbcSettings"
        Me.tbcSettings.Size = New System.Drawing.Size(850, 443)
        Me.tbcSettings.TabIndex = 3
        '
        'tabSettingsGeneral
        '
        Me.tabSettingsGeneral.Controls.Add(Me.dbpSettingsGeneralContainer)
        Me.tabSettingsGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabSettingsGeneral.Name = "tabSettingsGeneral"
        Me.tabSettingsGeneral.Size = New System.Drawing.Size(842, 417)
        Me.tabSettingsGeneral.TabIndex = 0
        Me.tabSettingsGeneral.UseVisualStyleBackColor = True
        '
        'dbpSettingsGeneralContainer
        '
        Me.dbpSettingsGeneralContainer.Controls.Add(Me.tlpSettingsHowManyTimesFaultDebounce)
        Me.dbpSettingsGeneralContainer.Controls.Add(Me.tlpSettingsTimeoutCounterLimit)
        Me.dbpSettingsGeneralContainer.Controls.Add(Me.TableLayoutPanel4)
        Me.dbpSettingsGeneralContainer.Controls.Add(Me.btnSettingsWiFi)
        Me.dbpSettingsGeneralContainer.Controls.Add(Me.btnSettingsNetSettings)
        Me.dbpSettingsGeneralContainer.Controls.Add(Me.btnSettingsDateTimeSettings)
        Me.dbpSettingsGeneralContainer.Controls.Add(Me.btnSettingsScreensaverSettings)
        Me.dbpSettingsGeneralContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSettingsGeneralContainer.Name = "dbpSettingsGeneralContainer"
        Me.dbpSettingsGeneralContainer.Size = New System.Drawing.Size(842, 417)
        Me.dbpSettingsGeneralContainer.TabIndex = 0
        '
        'tlpSettingsHowManyTimesFaultDebounce
        '
        Me.tlpSettingsHowManyTimesFaultDebounce.ColumnCount = 3
        Me.tlpSettingsHowManyTimesFaultDebounce.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 386.0!))
        Me.tlpSettingsHowManyTimesFaultDebounce.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tlpSettingsHowManyTimesFaultDebounce.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpSettingsHowManyTimesFaultDebounce.Controls.Add(Me.lblSettingsHowManyTimesFaultDebounce, 0, 0)
        Me.tlpSettingsHowManyTimesFaultDebounce.Controls.Add(Me.txtoskTimesFaultDebounceLimit, 1, 0)
        Me.tlpSettingsHowManyTimesFaultDebounce.Controls.Add(Me.btnSetDebounceLimit, 2, 0)
        Me.tlpSettingsHowManyTimesFaultDebounce.Location = New System.Drawing.Point(8, 8)
        Me.tlpSettingsHowManyTimesFaultDebounce.Name = "tlpSettingsHowManyTimesFaultDebounce"
        Me.tlpSettingsHowManyTimesFaultDebounce.RowCount = 1
        Me.tlpSettingsHowManyTimesFaultDebounce.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpSettingsHowManyTimesFaultDebounce.Size = New System.Drawing.Size(568, 36)
        Me.tlpSettingsHowManyTimesFaultDebounce.TabIndex = 0
        '
        'lblSettingsHowManyTimesFaultDebounce
        '
        Me.lblSettingsHowManyTimesFaultDebounce.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSettingsHowManyTimesFaultDebounce.Location = New System.Drawing.Point(3, 3)
        Me.lblSettingsHowManyTimesFaultDebounce.Name = "lblSettingsHowManyTimesFaultDebounce"
        Me.lblSettingsHowManyTimesFaultDebounce.Size = New System.Drawing.Size(380, 28)
        Me.lblSettingsHowManyTimesFaultDebounce.TabIndex = 0
        '
        'txtoskTimesFaultDebounceLimit
        '
        Me.txtoskTimesFaultDebounceLimit.Location = New System.Drawing.Point(389, 3)
        Me.txtoskTimesFaultDebounceLimit.Name = "txtoskTimesFaultDebounceLimit"
        Me.txtoskTimesFaultDebounceLimit.Size = New System.Drawing.Size(80, 24)
        Me.txtoskTimesFaultDebounceLimit.TabIndex = 1
        '
        'btnSetDebounceLimit
        '
        Me.btnSetDebounceLimit.Location = New System.Drawing.Point(475, 3)
        Me.btnSetDebounceLimit.Name = "btnSetDebounceLimit"
        Me.btnSetDebounceLimit.Size = New System.Drawing.Size(90, 30)
        Me.btnSetDebounceLimit.TabIndex = 2
        Me.btnSetDebounceLimit.UseVisualStyleBackColor = True
        '
        'tlpSettingsTimeoutCounterLimit
        '
        Me.tlpSettingsTimeoutCounterLimit.ColumnCount = 3
        Me.tlpSettingsTimeoutCounterLimit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 386.0!))
        Me.tlpSettingsTimeoutCounterLimit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tlpSettingsTimeoutCounterLimit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpSettingsTimeoutCounterLimit.Controls.Add(Me.lblSettingsTimeoutCounterLimit, 0, 0)
        Me.tlpSettingsTimeoutCounterLimit.Controls.Add(Me.txtoskTimeoutCounterLimit, 1, 0)
        Me.tlpSettingsTimeoutCounterLimit.Controls.Add(Me.btnSetTimeoutCounterLimit, 2, 0)
        Me.tlpSettingsTimeoutCounterLimit.Location = New System.Drawing.Point(8, 50)
        Me.tlpSettingsTimeoutCounterLimit.Name = "tlpSettingsTimeoutCounterLimit"
        Me.tlpSettingsTimeoutCounterLimit.RowCount = 1
        Me.tlpSettingsTimeoutCounterLimit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpSettingsTimeoutCounterLimit.Size = New System.Drawing.Size(568, 36)
        Me.tlpSettingsTimeoutCounterLimit.TabIndex = 1
        '
        'lblSettingsTimeoutCounterLimit
        '
        Me.lblSettingsTimeoutCounterLimit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSettingsTimeoutCounterLimit.Location = New System.Drawing.Point(3, 3)
        Me.lblSettingsTimeoutCounterLimit.Name = "lblSettingsTimeoutCounterLimit"
        Me.lblSettingsTimeoutCounterLimit.Size = New System.Drawing.Size(380, 28)
        Me.lblSettingsTimeoutCounterLimit.TabIndex = 0
        '
        'txtoskTimeoutCounterLimit
        '
        Me.txtoskTimeoutCounterLimit.Location = New System.Drawing.Point(389, 3)
        Me.txtoskTimeoutCounterLimit.Name = "txtoskTimeoutCounterLimit"
        Me.txtoskTimeoutCounterLimit.Size = New System.Drawing.Size(80, 24)
        Me.txtoskTimeoutCounterLimit.TabIndex = 1
        '
        'btnSetTimeoutCounterLimit
        '
        Me.btnSetTimeoutCounterLimit.Location = New System.Drawing.Point(475, 3)
        Me.btnSetTimeoutCounterLimit.Name = "btnSetTimeoutCounterLimit"
        Me.btnSetTimeoutCounterLimit.Size = New System.Drawing.Size(90, 30)
        Me.btnSetTimeoutCounterLimit.TabIndex = 2
        Me.btnSetTimeoutCounterLimit.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 5
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 306.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.chkSettingsLowRssiAsFault, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSettingsLowRssiLimitMinusPrefix, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtoskSettingsLowRssiLimit, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnSettingsLowRssiLimitSet, 4, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 92)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(540, 36)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'chkSettingsLowRssiAsFault
        '
        Me.chkSettingsLowRssiAsFault.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkSettingsLowRssiAsFault.Location = New System.Drawing.Point(3, 3)
        Me.chkSettingsLowRssiAsFault.Name = "chkSettingsLowRssiAsFault"
        Me.chkSettingsLowRssiAsFault.Size = New System.Drawing.Size(300, 28)
        Me.chkSettingsLowRssiAsFault.TabIndex = 0
        '
        'lblSettingsLowRssiLimitMinusPrefix
        '
        Me.lblSettingsLowRssiLimitMinusPrefix.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSettingsLowRssiLimitMinusPrefix.Location = New System.Drawing.Point(309, 3)
        Me.lblSettingsLowRssiLimitMinusPrefix.Name = "lblSettingsLowRssiLimitMinusPrefix"
        Me.lblSettingsLowRssiLimitMinusPrefix.Size = New System.Drawing.Size(20, 24)
        Me.lblSettingsLowRssiLimitMinusPrefix.TabIndex = 1
        Me.lblSettingsLowRssiLimitMinusPrefix.Text = "-"
        '
        'txtoskSettingsLowRssiLimit
        '
        Me.txtoskSettingsLowRssiLimit.Location = New System.Drawing.Point(335, 3)
        Me.txtoskSettingsLowRssiLimit.Name = "txtoskSettingsLowRssiLimit"
        Me.txtoskSettingsLowRssiLimit.Size = New System.Drawing.Size(60, 24)
        Me.txtoskSettingsLowRssiLimit.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.Location = New System.Drawing.Point(401, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 24)
        Me.Label2.TabIndex = 3
        '
        'btnSettingsLowRssiLimitSet
        '
        Me.btnSettingsLowRssiLimitSet.Location = New System.Drawing.Point(447, 3)
        Me.btnSettingsLowRssiLimitSet.Name = "btnSettingsLowRssiLimitSet"
        Me.btnSettingsLowRssiLimitSet.Size = New System.Drawing.Size(90, 30)
        Me.btnSettingsLowRssiLimitSet.TabIndex = 4
        Me.btnSettingsLowRssiLimitSet.UseVisualStyleBackColor = True
        '
        'btnSettingsWiFi
        '
        Me.btnSettingsWiFi.Location = New System.Drawing.Point(8, 134)
        Me.btnSettingsWiFi.Name = "btnSettingsWiFi"
        Me.btnSettingsWiFi.Size = New System.Drawing.Size(160, 34)
        Me.btnSettingsWiFi.TabIndex = 3
        Me.btnSettingsWiFi.Text = "Wi-Fi"
        Me.btnSettingsWiFi.UseVisualStyleBackColor = True
        '
        'btnSettingsNetSettings
        '
        Me.btnSettingsNetSettings.Location = New System.Drawing.Point(174, 134)
        Me.btnSettingsNetSettings.Name = "btnSettingsNetSettings"
        Me.btnSettingsNetSettings.Size = New System.Drawing.Size(160, 34)
        Me.btnSettingsNetSettings.TabIndex = 4
        Me.btnSettingsNetSettings.UseVisualStyleBackColor = True
        '
        'btnSettingsDateTimeSettings
        '
        Me.btnSettingsDateTimeSettings.Location = New System.Drawing.Point(340, 134)
        Me.btnSettingsDateTimeSettings.Name = "btnSettingsDateTimeSettings"
        Me.btnSettingsDateTimeSettings.Size = New System.Drawing.Size(160, 34)
        Me.btnSettingsDateTimeSettings.TabIndex = 5
        Me.btnSettingsDateTimeSettings.UseVisualStyleBackColor = True
        '
        'btnSettingsScreensaverSettings
        '
        Me.btnSettingsScreensaverSettings.Location = New System.Drawing.Point(506, 134)
        Me.btnSettingsScreensaverSettings.Name = "btnSettingsScreensaverSettings"
        Me.btnSettingsScreensaverSettings.Size = New System.Drawing.Size(160, 34)
        Me.btnSettingsScreensaverSettings.TabIndex = 6
        Me.btnSettingsScreensaverSettings.UseVisualStyleBackColor = True
        '
        'tabSettingsTests
        '
        Me.tabSettingsTests.Controls.Add(Me.dbpSettingsTestsContainer)
        Me.tabSettingsTests.Location = New System.Drawing.Point(4, 22)
        Me.tabSettingsTests.Name = "tabSettingsTests"
        Me.tabSettingsTests.Size = New System.Drawing.Size(842, 417)
        Me.tabSettingsTests.TabIndex = 1
        Me.tabSettingsTests.UseVisualStyleBackColor = True
        '
        'dbpSettingsTestsContainer
        '
        Me.dbpSettingsTestsContainer.Controls.Add(Me.lblSettingsFunctionTestTitle)
        Me.dbpSettingsTestsContainer.Controls.Add(Me.TableLayoutPanel6)
        Me.dbpSettingsTestsContainer.Controls.Add(Me.TableLayoutPanel5)
        Me.dbpSettingsTestsContainer.Controls.Add(Me.lblSettingsBatteryTestTitle)
        Me.dbpSettingsTestsContainer.Controls.Add(Me.TableLayoutPanel7)
        Me.dbpSettingsTestsContainer.Controls.Add(Me.TableLayoutPanel8)
        Me.dbpSettingsTestsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSettingsTestsContainer.Name = "dbpSettingsTestsContainer"
        Me.dbpSettingsTestsContainer.Size = New System.Drawing.Size(842, 417)
        Me.dbpSettingsTestsContainer.TabIndex = 0
        '
        'lblSettingsFunctionTestTitle
        '
        Me.lblSettingsFunctionTestTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblSettingsFunctionTestTitle.Name = "lblSettingsFunctionTestTitle"
        Me.lblSettingsFunctionTestTitle.Size = New System.Drawing.Size(400, 24)
        Me.lblSettingsFunctionTestTitle.TabIndex = 0
        Me.lblSettingsFunctionTestTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 226.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.lblFunctionTestIntervalRunEveryTitle, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cboxSettingsFunctionTestDayInterval, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblFunctionTestIntervalAtTitle, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.dtSettingsFunctionTestTimeInterval, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSettingsFunctionTestSet, 4, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(8, 38)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(610, 36)
        Me.TableLayoutPanel6.TabIndex = 1
        '
        'lblFunctionTestIntervalRunEveryTitle
        '
        Me.lblFunctionTestIntervalRunEveryTitle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFunctionTestIntervalRunEveryTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblFunctionTestIntervalRunEveryTitle.Name = "lblFunctionTestIntervalRunEveryTitle"
        Me.lblFunctionTestIntervalRunEveryTitle.Size = New System.Drawing.Size(120, 28)
        Me.lblFunctionTestIntervalRunEveryTitle.TabIndex = 0
        '
        'cboxSettingsFunctionTestDayInterval
        '
        Me.cboxSettingsFunctionTestDayInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxSettingsFunctionTestDayInterval.FormattingEnabled = True
        Me.cboxSettingsFunctionTestDayInterval.Location = New System.Drawing.Point(129, 3)
        Me.cboxSettingsFunctionTestDayInterval.Name = "cboxSettingsFunctionTestDayInterval"
        Me.cboxSettingsFunctionTestDayInterval.Size = New System.Drawing.Size(220, 24)
        Me.cboxSettingsFunctionTestDayInterval.TabIndex = 1
        '
        'lblFunctionTestIntervalAtTitle
        '
        Me.lblFunctionTestIntervalAtTitle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFunctionTestIntervalAtTitle.Location = New System.Drawing.Point(355, 3)
        Me.lblFunctionTestIntervalAtTitle.Name = "lblFunctionTestIntervalAtTitle"
        Me.lblFunctionTestIntervalAtTitle.Size = New System.Drawing.Size(50, 24)
        Me.lblFunctionTestIntervalAtTitle.TabIndex = 2
        '
        'dtSettingsFunctionTestTimeInterval
        '
        Me.dtSettingsFunctionTestTimeInterval.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtSettingsFunctionTestTimeInterval.Location = New System.Drawing.Point(411, 3)
        Me.dtSettingsFunctionTestTimeInterval.Name = "dtSettingsFunctionTestTimeInterval"
        Me.dtSettingsFunctionTestTimeInterval.ShowUpDown = True
        Me.dtSettingsFunctionTestTimeInterval.Size = New System.Drawing.Size(100, 24)
        Me.dtSettingsFunctionTestTimeInterval.TabIndex = 3
        '
        'btnSettingsFunctionTestSet
        '
        Me.btnSettingsFunctionTestSet.Location = New System.Drawing.Point(517, 3)
        Me.btnSettingsFunctionTestSet.Name = "btnSettingsFunctionTestSet"
        Me.btnSettingsFunctionTestSet.Size = New System.Drawing.Size(90, 30)
        Me.btnSettingsFunctionTestSet.TabIndex = 4
        Me.btnSettingsFunctionTestSet.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 386.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.lblSettingsLampTestResendInterval, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtoskSettingsLampTestResendIntervalValue, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnSettingsLampTestResendIntervalSet, 2, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 80)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(568, 36)
        Me.TableLayoutPanel5.TabIndex = 2
        '
        'lblSettingsLampTestResendInterval
        '
        Me.lblSettingsLampTestResendInterval.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSettingsLampTestResendInterval.Location = New System.Drawing.Point(3, 3)
        Me.lblSettingsLampTestResendInterval.Name = "lblSettingsLampTestResendInterval"
        Me.lblSettingsLampTestResendInterval.Size = New System.Drawing.Size(380, 28)
        Me.lblSettingsLampTestResendInterval.TabIndex = 0
        Me.lblSettingsLampTestResendInterval.Text = "Lamp test resend interval"
        '
        'txtoskSettingsLampTestResendIntervalValue
        '
        Me.txtoskSettingsLampTestResendIntervalValue.Location = New System.Drawing.Point(389, 3)
        Me.txtoskSettingsLampTestResendIntervalValue.Name = "txtoskSettingsLampTestResendIntervalValue"
        Me.txtoskSettingsLampTestResendIntervalValue.Size = New System.Drawing.Size(80, 24)
        Me.txtoskSettingsLampTestResendIntervalValue.TabIndex = 1
        '
        'btnSettingsLampTestResendIntervalSet
        '
        Me.btnSettingsLampTestResendIntervalSet.Location = New System.Drawing.Point(475, 3)
        Me.btnSettingsLampTestResendIntervalSet.Name = "btnSettingsLampTestResendIntervalSet"
        Me.btnSettingsLampTestResendIntervalSet.Size = New System.Drawing.Size(90, 30)
        Me.btnSettingsLampTestResendIntervalSet.TabIndex = 2
        Me.btnSettingsLampTestResendIntervalSet.Text = "Set"
        Me.btnSettingsLampTestResendIntervalSet.UseVisualStyleBackColor = True
        '
        'lblSettingsBatteryTestTitle
        '
        Me.lblSettingsBatteryTestTitle.Location = New System.Drawing.Point(8, 122)
        Me.lblSettingsBatteryTestTitle.Name = "lblSettingsBatteryTestTitle"
        Me.lblSettingsBatteryTestTitle.Size = New System.Drawing.Size(400, 24)
        Me.lblSettingsBatteryTestTitle.TabIndex = 3
        Me.lblSettingsBatteryTestTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 226.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.chkSettingsCapacityTestEnabled1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.dtSettingsCapacityTestDate1, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.dtSettingsCapacityTestTime1, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnSettingsCapacityTest1Set, 3, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(8, 152)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(584, 36)
        Me.TableLayoutPanel7.TabIndex = 4
        '
        'chkSettingsCapacityTestEnabled1
        '
        Me.chkSettingsCapacityTestEnabled1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkSettingsCapacityTestEnabled1.Location = New System.Drawing.Point(3, 3)
        Me.chkSettingsCapacityTestEnabled1.Name = "chkSettingsCapacityTestEnabled1"
        Me.chkSettingsCapacityTestEnabled1.Size = New System.Drawing.Size(220, 28)
        Me.chkSettingsCapacityTestEnabled1.TabIndex = 0
        '
        'dtSettingsCapacityTestDate1
        '
        Me.dtSettingsCapacityTestDate1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtSettingsCapacityTestDate1.Location = New System.Drawing.Point(229, 3)
        Me.dtSettingsCapacityTestDate1.Name = "dtSettingsCapacityTestDate1"
        Me.dtSettingsCapacityTestDate1.Size = New System.Drawing.Size(150, 24)
        Me.dtSettingsCapacityTestDate1.TabIndex = 1
        '
        'dtSettingsCapacityTestTime1
        '
        Me.dtSettingsCapacityTestTime1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtSettingsCapacityTestTime1.Location = New System.Drawing.Point(385, 3)
        Me.dtSettingsCapacityTestTime1.Name = "dtSettingsCapacityTestTime1"
        Me.dtSettingsCapacityTestTime1.ShowUpDown = True
        Me.dtSettingsCapacityTestTime1.Size = New System.Drawing.Size(100, 24)
        Me.dtSettingsCapacityTestTime1.TabIndex = 2
        '
        'btnSettingsCapacityTest1Set
        '
        Me.btnSettingsCapacityTest1Set.Location = New System.Drawing.Point(491, 3)
        Me.btnSettingsCapacityTest1Set.Name = "btnSettingsCapacityTest1Set"
        Me.btnSettingsCapacityTest1Set.Size = New System.Drawing.Size(90, 30)
        Me.btnSettingsCapacityTest1Set.TabIndex = 3
        Me.btnSettingsCapacityTest1Set.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 4
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 226.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.chkSettingsCapacityTestEnabled2, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.dtSettingsCapacityTestDate2, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.dtSettingsCapacityTestTime2, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.btnSettingsCapacityTest2Set, 3, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(8, 194)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(584, 36)
        Me.TableLayoutPanel8.TabIndex = 5
        '
        'chkSettingsCapacityTestEnabled2
        '
        Me.chkSettingsCapacityTestEnabled2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkSettingsCapacityTestEnabled2.Location = New System.Drawing.Point(3, 3)
        Me.chkSettingsCapacityTestEnabled2.Name = "chkSettingsCapacityTestEnabled2"
        Me.chkSettingsCapacityTestEnabled2.Size = New System.Drawing.Size(220, 28)
        Me.chkSettingsCapacityTestEnabled2.TabIndex = 0
        '
        'dtSettingsCapacityTestDate2
        '
        Me.dtSettingsCapacityTestDate2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtSettingsCapacityTestDate2.Location = New System.Drawing.Point(229, 3)
        Me.dtSettingsCapacityTestDate2.Name = "dtSettingsCapacityTestDate2"
        Me.dtSettingsCapacityTestDate2.Size = New System.Drawing.Size(150, 24)
        Me.dtSettingsCapacityTestDate2.TabIndex = 1
        '
        'dtSettingsCapacityTestTime2
        '
        Me.dtSettingsCapacityTestTime2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtSettingsCapacityTestTime2.Location = New System.Drawing.Point(385, 3)
        Me.dtSettingsCapacityTestTime2.Name = "dtSettingsCapacityTestTime2"
        Me.dtSettingsCapacityTestTime2.ShowUpDown = True
        Me.dtSettingsCapacityTestTime2.Size = New System.Drawing.Size(100, 24)
        Me.dtSettingsCapacityTestTime2.TabIndex = 2
        '
        'btnSettingsCapacityTest2Set
        '
        Me.btnSettingsCapacityTest2Set.Location = New System.Drawing.Point(491, 3)
        Me.btnSettingsCapacityTest2Set.Name = "btnSettingsCapacityTest2Set"
        Me.btnSettingsCapacityTest2Set.Size = New System.Drawing.Size(90, 30)
        Me.btnSettingsCapacityTest2Set.TabIndex = 3
        Me.btnSettingsCapacityTest2Set.UseVisualStyleBackColor = True
        '
        'tabSettingsNotifications
        '
        Me.tabSettingsNotifications.Controls.Add(Me.dbpSettingsNotificationsContainer)
        Me.tabSettingsNotifications.Location = New System.Drawing.Point(4, 22)
        Me.tabSettingsNotifications.Name = "tabSettingsNotifications"
        Me.tabSettingsNotifications.Size = New System.Drawing.Size(842, 417)
        Me.tabSettingsNotifications.TabIndex = 2
        Me.tabSettingsNotifications.UseVisualStyleBackColor = True
        '
        'dbpSettingsNotificationsContainer
        '
        Me.dbpSettingsNotificationsContainer.Controls.Add(Me.chkSettingsNotificationsNotifyFault)
        Me.dbpSettingsNotificationsContainer.Controls.Add(Me.chkSettingsNotificationsNotifyEmergency)
        Me.dbpSettingsNotificationsContainer.Controls.Add(Me.chkSettingsNotificationsNotifyTest)
        Me.dbpSettingsNotificationsContainer.Controls.Add(Me.chkSettingsNotificationsNotifyNormal)
        Me.dbpSettingsNotificationsContainer.Controls.Add(Me.chkBuzzerBeep)
        Me.dbpSettingsNotificationsContainer.Controls.Add(Me.btnBuzzerTest)
        Me.dbpSettingsNotificationsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSettingsNotificationsContainer.Name = "dbpSettingsNotificationsContainer"
        Me.dbpSettingsNotificationsContainer.Size = New System.Drawing.Size(842, 417)
        Me.dbpSettingsNotificationsContainer.TabIndex = 0
        '
        'chkSettingsNotificationsNotifyFault
        '
        Me.chkSettingsNotificationsNotifyFault.Location = New System.Drawing.Point(8, 8)
        Me.chkSettingsNotificationsNotifyFault.Name = "chkSettingsNotificationsNotifyFault"
        Me.chkSettingsNotificationsNotifyFault.Size = New System.Drawing.Size(400, 24)
        Me.chkSettingsNotificationsNotifyFault.TabIndex = 0
        '
        'chkSettingsNotificationsNotifyEmergency
        '
        Me.chkSettingsNotificationsNotifyEmergency.Location = New System.Drawing.Point(8, 38)
        Me.chkSettingsNotificationsNotifyEmergency.Name = "chkSettingsNotificationsNotifyEmergency"
        Me.chkSettingsNotificationsNotifyEmergency.Size = New System.Drawing.Size(400, 24)
        Me.chkSettingsNotificationsNotifyEmergency.TabIndex = 1
        '
        'chkSettingsNotificationsNotifyTest
        '
        Me.chkSettingsNotificationsNotifyTest.Location = New System.Drawing.Point(8, 68)
        Me.chkSettingsNotificationsNotifyTest.Name = "chkSettingsNotificationsNotifyTest"
        Me.chkSettingsNotificationsNotifyTest.Size = New System.Drawing.Size(400, 24)
        Me.chkSettingsNotificationsNotifyTest.TabIndex = 2
        '
        'chkSettingsNotificationsNotifyNormal
        '
        Me.chkSettingsNotificationsNotifyNormal.Location = New System.Drawing.Point(8, 98)
        Me.chkSettingsNotificationsNotifyNormal.Name = "chkSettingsNotificationsNotifyNormal"
        Me.chkSettingsNotificationsNotifyNormal.Size = New System.Drawing.Size(400, 24)
        Me.chkSettingsNotificationsNotifyNormal.TabIndex = 3
        '
        'chkBuzzerBeep
        '
        Me.chkBuzzerBeep.Location = New System.Drawing.Point(8, 128)
        Me.chkBuzzerBeep.Name = "chkBuzzerBeep"
        Me.chkBuzzerBeep.Size = New System.Drawing.Size(300, 24)
        Me.chkBuzzerBeep.TabIndex = 4
        '
        'btnBuzzerTest
        '
        Me.btnBuzzerTest.Location = New System.Drawing.Point(314, 128)
        Me.btnBuzzerTest.Name = "btnBuzzerTest"
        Me.btnBuzzerTest.Size = New System.Drawing.Size(130, 34)
        Me.btnBuzzerTest.TabIndex = 5
        Me.btnBuzzerTest.UseVisualStyleBackColor = True
        '
        'tabSettingsEmails
        '
        Me.tabSettingsEmails.Controls.Add(Me.dbpSettingsEmailsContainer)
        Me.tabSettingsEmails.Location = New System.Drawing.Point(4, 22)
        Me.tabSettingsEmails.Name = "tabSettingsEmails"
        Me.tabSettingsEmails.Size = New System.Drawing.Size(842, 417)
        Me.tabSettingsEmails.TabIndex = 3
        Me.tabSettingsEmails.Text = "Settings emails"
        Me.tabSettingsEmails.UseVisualStyleBackColor = True
        '
        'dbpSettingsEmailsContainer
        '
        Me.dbpSettingsEmailsContainer.Controls.Add(Me.chkSettingsEmailsSendNotificationMails)
        Me.dbpSettingsEmailsContainer.Controls.Add(Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails)
        Me.dbpSettingsEmailsContainer.Controls.Add(Me.lblSettingsEmailsInfo)
        Me.dbpSettingsEmailsContainer.Controls.Add(Me.tbcEmailSettings)
        Me.dbpSettingsEmailsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSettingsEmailsContainer.Name = "dbpSettingsEmailsContainer"
        Me.dbpSettingsEmailsContainer.Size = New System.Drawing.Size(842, 417)
        Me.dbpSettingsEmailsContainer.TabIndex = 0
        '
        'chkSettingsEmailsSendNotificationMails
        '
        Me.chkSettingsEmailsSendNotificationMails.Location = New System.Drawing.Point(8, 8)
        Me.chkSettingsEmailsSendNotificationMails.Name = "chkSettingsEmailsSendNotificationMails"
        Me.chkSettingsEmailsSendNotificationMails.Size = New System.Drawing.Size(400, 24)
        Me.chkSettingsEmailsSendNotificationMails.TabIndex = 0
        '
        'tlpSettingsEmailsSendScheduledScheduledGeneralReportMails
        '
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.ColumnCount = 3
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 306.0!))
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.Controls.Add(Me.chkSettingsEmailsSendScheduledReportMails, 0, 0)
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.Controls.Add(Me.cboxSettingsEmailsSendScheduledReportMailsInterval, 1, 0)
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.Controls.Add(Me.btnSettingsEmailsSendScheduledReportMailsIntervalSet, 2, 0)
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.Location = New System.Drawing.Point(8, 38)
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.Name = "tlpSettingsEmailsSendScheduledScheduledGeneralReportMails"
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.RowCount = 1
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.Size = New System.Drawing.Size(608, 36)
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.TabIndex = 1
        '
        'chkSettingsEmailsSendScheduledReportMails
        '
        Me.chkSettingsEmailsSendScheduledReportMails.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkSettingsEmailsSendScheduledReportMails.Location = New System.Drawing.Point(3, 3)
        Me.chkSettingsEmailsSendScheduledReportMails.Name = "chkSettingsEmailsSendScheduledReportMails"
        Me.chkSettingsEmailsSendScheduledReportMails.Size = New System.Drawing.Size(300, 28)
        Me.chkSettingsEmailsSendScheduledReportMails.TabIndex = 0
        '
        'cboxSettingsEmailsSendScheduledReportMailsInterval
        '
        Me.cboxSettingsEmailsSendScheduledReportMailsInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxSettingsEmailsSendScheduledReportMailsInterval.FormattingEnabled = True
        Me.cboxSettingsEmailsSendScheduledReportMailsInterval.Location = New System.Drawing.Point(309, 3)
        Me.cboxSettingsEmailsSendScheduledReportMailsInterval.Name = "cboxSettingsEmailsSendScheduledReportMailsInterval"
        Me.cboxSettingsEmailsSendScheduledReportMailsInterval.Size = New System.Drawing.Size(200, 24)
        Me.cboxSettingsEmailsSendScheduledReportMailsInterval.TabIndex = 1
        '
        'btnSettingsEmailsSendScheduledReportMailsIntervalSet
        '
        Me.btnSettingsEmailsSendScheduledReportMailsIntervalSet.Location = New System.Drawing.Point(515, 3)
        Me.btnSettingsEmailsSendScheduledReportMailsIntervalSet.Name = "btnSettingsEmailsSendScheduledReportMailsIntervalSet"
        Me.btnSettingsEmailsSendScheduledReportMailsIntervalSet.Size = New System.Drawing.Size(90, 30)
        Me.btnSettingsEmailsSendScheduledReportMailsIntervalSet.TabIndex = 2
        Me.btnSettingsEmailsSendScheduledReportMailsIntervalSet.UseVisualStyleBackColor = True
        '
        'lblSettingsEmailsInfo
        '
        Me.lblSettingsEmailsInfo.Location = New System.Drawing.Point(8, 80)
        Me.lblSettingsEmailsInfo.Name = "lblSettingsEmailsInfo"
        Me.lblSettingsEmailsInfo.Size = New System.Drawing.Size(800, 24)
        Me.lblSettingsEmailsInfo.TabIndex = 2
        Me.lblSettingsEmailsInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbcEmailSettings
        '
        Me.tbcEmailSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcEmailSettings.Controls.Add(Me.tabEmailSettingsSender)
        Me.tbcEmailSettings.Controls.Add(Me.tabEmailSettingsRecipients)
        Me.tbcEmailSettings.Location = New System.Drawing.Point(8, 110)
        Me.tbcEmailSettings.Name = "tbcEmailSettings"
        Me.tbcEmailSettings.Size = New System.Drawing.Size(826, 299)
        Me.tbcEmailSettings.TabIndex = 3
        '
        'tabEmailSettingsSender
        '
        Me.tabEmailSettingsSender.Controls.Add(Me.dbpSettingsEmailSenderContainer)
        Me.tabEmailSettingsSender.Location = New System.Drawing.Point(4, 22)
        Me.tabEmailSettingsSender.Name = "tabEmailSettingsSender"
        Me.tabEmailSettingsSender.Size = New System.Drawing.Size(818, 273)
        Me.tabEmailSettingsSender.TabIndex = 0
        Me.tabEmailSettingsSender.UseVisualStyleBackColor = True
        '
        'dbpSettingsEmailSenderContainer
        '
        Me.dbpSettingsEmailSenderContainer.Controls.Add(Me.lblSettingEmailSenderTitle)
        Me.dbpSettingsEmailSenderContainer.Controls.Add(Me.lblSettingsEmailSenderMailDisplay)
        Me.dbpSettingsEmailSenderContainer.Controls.Add(Me.btnSettingsSetSenderMail)
        Me.dbpSettingsEmailSenderContainer.Controls.Add(Me.btnSettingsEmailsDeleteSenderMail)
        Me.dbpSettingsEmailSenderContainer.Controls.Add(Me.btnSettingsEmailsSendTestMail)
        Me.dbpSettingsEmailSenderContainer.Controls.Add(Me.Button4)
        Me.dbpSettingsEmailSenderContainer.Controls.Add(Me.tlpSettingsEmailsHowToConfigureAcc)
        Me.dbpSettingsEmailSenderContainer.Controls.Add(Me.tlpSettingsEmailsHowToSmtpHostPort)
        Me.dbpSettingsEmailSenderContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSettingsEmailSenderContainer.Name = "dbpSettingsEmailSenderContainer"
        Me.dbpSettingsEmailSenderContainer.Size = New System.Drawing.Size(818, 273)
        Me.dbpSettingsEmailSenderContainer.TabIndex = 0
        '
        'lblSettingEmailSenderTitle
        '
        Me.lblSettingEmailSenderTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblSettingEmailSenderTitle.Name = "lblSettingEmailSenderTitle"
        Me.lblSettingEmailSenderTitle.Size = New System.Drawing.Size(250, 24)
        Me.lblSettingEmailSenderTitle.TabIndex = 0
        Me.lblSettingEmailSenderTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSettingsEmailSenderMailDisplay
        '
        Me.lblSettingsEmailSenderMailDisplay.Location = New System.Drawing.Point(264, 8)
        Me.lblSettingsEmailSenderMailDisplay.Name = "lblSettingsEmailSenderMailDisplay"
        Me.lblSettingsEmailSenderMailDisplay.Size = New System.Drawing.Size(400, 24)
        Me.lblSettingsEmailSenderMailDisplay.TabIndex = 1
        Me.lblSettingsEmailSenderMailDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSettingsSetSenderMail
        '
        Me.btnSettingsSetSenderMail.Location = New System.Drawing.Point(8, 38)
        Me.btnSettingsSetSenderMail.Name = "btnSettingsSetSenderMail"
        Me.btnSettingsSetSenderMail.Size = New System.Drawing.Size(150, 32)
        Me.btnSettingsSetSenderMail.TabIndex = 2
        Me.btnSettingsSetSenderMail.Text = "Set sender mail"
        Me.btnSettingsSetSenderMail.UseVisualStyleBackColor = True
        '
        'btnSettingsEmailsDeleteSenderMail
        '
        Me.btnSettingsEmailsDeleteSenderMail.Location = New System.Drawing.Point(164, 38)
        Me.btnSettingsEmailsDeleteSenderMail.Name = "btnSettingsEmailsDeleteSenderMail"
        Me.btnSettingsEmailsDeleteSenderMail.Size = New System.Drawing.Size(150, 32)
        Me.btnSettingsEmailsDeleteSenderMail.TabIndex = 3
        Me.btnSettingsEmailsDeleteSenderMail.Text = "Delete sender mail"
        Me.btnSettingsEmailsDeleteSenderMail.UseVisualStyleBackColor = True
        '
        'btnSettingsEmailsSendTestMail
        '
        Me.btnSettingsEmailsSendTestMail.Location = New System.Drawing.Point(320, 38)
        Me.btnSettingsEmailsSendTestMail.Name = "btnSettingsEmailsSendTestMail"
        Me.btnSettingsEmailsSendTestMail.Size = New System.Drawing.Size(150, 32)
        Me.btnSettingsEmailsSendTestMail.TabIndex = 4
        Me.btnSettingsEmailsSendTestMail.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(476, 38)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 32)
        Me.Button4.TabIndex = 5
        Me.Button4.UseVisualStyleBackColor = True
        '
        'tlpSettingsEmailsHowToConfigureAcc
        '
        Me.tlpSettingsEmailsHowToConfigureAcc.ColumnCount = 3
        Me.tlpSettingsEmailsHowToConfigureAcc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 306.0!))
        Me.tlpSettingsEmailsHowToConfigureAcc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.tlpSettingsEmailsHowToConfigureAcc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.tlpSettingsEmailsHowToConfigureAcc.Controls.Add(Me.lblHowToConfigureEmail, 0, 0)
        Me.tlpSettingsEmailsHowToConfigureAcc.Controls.Add(Me.lblConfigureGmail, 1, 0)
        Me.tlpSettingsEmailsHowToConfigureAcc.Controls.Add(Me.lblConfigureYahoo, 2, 0)
        Me.tlpSettingsEmailsHowToConfigureAcc.Location = New System.Drawing.Point(8, 76)
        Me.tlpSettingsEmailsHowToConfigureAcc.Name = "tlpSettingsEmailsHowToConfigureAcc"
        Me.tlpSettingsEmailsHowToConfigureAcc.RowCount = 1
        Me.tlpSettingsEmailsHowToConfigureAcc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpSettingsEmailsHowToConfigureAcc.Size = New System.Drawing.Size(518, 30)
        Me.tlpSettingsEmailsHowToConfigureAcc.TabIndex = 6
        '
        'lblHowToConfigureEmail
        '
        Me.lblHowToConfigureEmail.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHowToConfigureEmail.Location = New System.Drawing.Point(3, 3)
        Me.lblHowToConfigureEmail.Name = "lblHowToConfigureEmail"
        Me.lblHowToConfigureEmail.Size = New System.Drawing.Size(300, 24)
        Me.lblHowToConfigureEmail.TabIndex = 0
        '
        'lblConfigureGmail
        '
        Me.lblConfigureGmail.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblConfigureGmail.Location = New System.Drawing.Point(309, 3)
        Me.lblConfigureGmail.Name = "lblConfigureGmail"
        Me.lblConfigureGmail.Size = New System.Drawing.Size(100, 24)
        Me.lblConfigureGmail.TabIndex = 1
        Me.lblConfigureGmail.Text = "Gmail"
        '
        'lblConfigureYahoo
        '
        Me.lblConfigureYahoo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblConfigureYahoo.Location = New System.Drawing.Point(415, 3)
        Me.lblConfigureYahoo.Name = "lblConfigureYahoo"
        Me.lblConfigureYahoo.Size = New System.Drawing.Size(100, 24)
        Me.lblConfigureYahoo.TabIndex = 2
        Me.lblConfigureYahoo.Text = "Yahoo"
        '
        'tlpSettingsEmailsHowToSmtpHostPort
        '
        Me.tlpSettingsEmailsHowToSmtpHostPort.ColumnCount = 3
        Me.tlpSettingsEmailsHowToSmtpHostPort.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 306.0!))
        Me.tlpSettingsEmailsHowToSmtpHostPort.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.tlpSettingsEmailsHowToSmtpHostPort.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.tlpSettingsEmailsHowToSmtpHostPort.Controls.Add(Me.lblHowToMailServerHostAndPort, 0, 0)
        Me.tlpSettingsEmailsHowToSmtpHostPort.Controls.Add(Me.lblGmailHostPort, 1, 0)
        Me.tlpSettingsEmailsHowToSmtpHostPort.Controls.Add(Me.lblYahooHostPort, 2, 0)
        Me.tlpSettingsEmailsHowToSmtpHostPort.Location = New System.Drawing.Point(8, 112)
        Me.tlpSettingsEmailsHowToSmtpHostPort.Name = "tlpSettingsEmailsHowToSmtpHostPort"
        Me.tlpSettingsEmailsHowToSmtpHostPort.RowCount = 1
        Me.tlpSettingsEmailsHowToSmtpHostPort.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpSettingsEmailsHowToSmtpHostPort.Size = New System.Drawing.Size(518, 30)
        Me.tlpSettingsEmailsHowToSmtpHostPort.TabIndex = 7
        '
        'lblHowToMailServerHostAndPort
        '
        Me.lblHowToMailServerHostAndPort.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHowToMailServerHostAndPort.Location = New System.Drawing.Point(3, 3)
        Me.lblHowToMailServerHostAndPort.Name = "lblHowToMailServerHostAndPort"
        Me.lblHowToMailServerHostAndPort.Size = New System.Drawing.Size(300, 24)
        Me.lblHowToMailServerHostAndPort.TabIndex = 0
        '
        'lblGmailHostPort
        '
        Me.lblGmailHostPort.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGmailHostPort.Location = New System.Drawing.Point(309, 3)
        Me.lblGmailHostPort.Name = "lblGmailHostPort"
        Me.lblGmailHostPort.Size = New System.Drawing.Size(100, 24)
        Me.lblGmailHostPort.TabIndex = 1
        Me.lblGmailHostPort.Text = "Gmail"
        '
        'lblYahooHostPort
        '
        Me.lblYahooHostPort.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblYahooHostPort.Location = New System.Drawing.Point(415, 3)
        Me.lblYahooHostPort.Name = "lblYahooHostPort"
        Me.lblYahooHostPort.Size = New System.Drawing.Size(100, 24)
        Me.lblYahooHostPort.TabIndex = 2
        Me.lblYahooHostPort.Text = "Yahoo"
        '
        'tabEmailSettingsRecipients
        '
        Me.tabEmailSettingsRecipients.Controls.Add(Me.dbpSettingsEmailRecipientsContainer)
        Me.tabEmailSettingsRecipients.Location = New System.Drawing.Point(4, 22)
        Me.tabEmailSettingsRecipients.Name = "tabEmailSettingsRecipients"
        Me.tabEmailSettingsRecipients.Size = New System.Drawing.Size(818, 273)
        Me.tabEmailSettingsRecipients.TabIndex = 1
        Me.tabEmailSettingsRecipients.UseVisualStyleBackColor = True
        '
        'dbpSettingsEmailRecipientsContainer
        '
        Me.dbpSettingsEmailRecipientsContainer.Controls.Add(Me.btnSettingsEmailsRecipientsAdd)
        Me.dbpSettingsEmailRecipientsContainer.Controls.Add(Me.btnSettingsEmailsRecipientsDelete)
        Me.dbpSettingsEmailRecipientsContainer.Controls.Add(Me.Button5)
        Me.dbpSettingsEmailRecipientsContainer.Controls.Add(Me.dgvSettingsEmailRecipients)
        Me.dbpSettingsEmailRecipientsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSettingsEmailRecipientsContainer.Name = "dbpSettingsEmailRecipientsContainer"
        Me.dbpSettingsEmailRecipientsContainer.Size = New System.Drawing.Size(818, 273)
        Me.dbpSettingsEmailRecipientsContainer.TabIndex = 0
        '
        'btnSettingsEmailsRecipientsAdd
        '
        Me.btnSettingsEmailsRecipientsAdd.Location = New System.Drawing.Point(8, 8)
        Me.btnSettingsEmailsRecipientsAdd.Name = "btnSettingsEmailsRecipientsAdd"
        Me.btnSettingsEmailsRecipientsAdd.Size = New System.Drawing.Size(150, 32)
        Me.btnSettingsEmailsRecipientsAdd.TabIndex = 0
        Me.btnSettingsEmailsRecipientsAdd.Text = "Add"
        Me.btnSettingsEmailsRecipientsAdd.UseVisualStyleBackColor = True
        '
        'btnSettingsEmailsRecipientsDelete
        '
        Me.btnSettingsEmailsRecipientsDelete.Location = New System.Drawing.Point(164, 8)
        Me.btnSettingsEmailsRecipientsDelete.Name = "btnSettingsEmailsRecipientsDelete"
        Me.btnSettingsEmailsRecipientsDelete.Size = New System.Drawing.Size(150, 32)
        Me.btnSettingsEmailsRecipientsDelete.TabIndex = 1
        Me.btnSettingsEmailsRecipientsDelete.Text = "Delete"
        Me.btnSettingsEmailsRecipientsDelete.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(320, 8)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 32)
        Me.Button5.TabIndex = 2
        Me.Button5.UseVisualStyleBackColor = True
        '
        'dgvSettingsEmailRecipients
        '
        Me.dgvSettingsEmailRecipients.AllowUserToAddRows = False
        Me.dgvSettingsEmailRecipients.AllowUserToDeleteRows = False
        Me.dgvSettingsEmailRecipients.AllowUserToResizeRows = False
        Me.dgvSettingsEmailRecipients.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSettingsEmailRecipients.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSettingsEmailRecipients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSettingsEmailRecipients.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.dgvSettingsEmailRecipients.Location = New System.Drawing.Point(8, 46)
        Me.dgvSettingsEmailRecipients.MultiSelect = False
        Me.dgvSettingsEmailRecipients.Name = "dgvSettingsEmailRecipients"
        Me.dgvSettingsEmailRecipients.ReadOnly = True
        Me.dgvSettingsEmailRecipients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSettingsEmailRecipients.Size = New System.Drawing.Size(802, 219)
        Me.dgvSettingsEmailRecipients.TabIndex = 3
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'tabSettingsTablet
        '
        Me.tabSettingsTablet.Controls.Add(Me.dbpSettingsTabletContainer)
        Me.tabSettingsTablet.Location = New System.Drawing.Point(4, 22)
        Me.tabSettingsTablet.Name = "tabSettingsTablet"
        Me.tabSettingsTablet.Size = New System.Drawing.Size(842, 417)
        Me.tabSettingsTablet.TabIndex = 4
        Me.tabSettingsTablet.Text = "Settings tablet"
        Me.tabSettingsTablet.UseVisualStyleBackColor = True
        '
        'dbpSettingsTabletContainer
        '
        Me.dbpSettingsTabletContainer.Controls.Add(Me.tlpSettingsScreenBrightness)
        Me.dbpSettingsTabletContainer.Controls.Add(Me.TableLayoutPanel11)
        Me.dbpSettingsTabletContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSettingsTabletContainer.Name = "dbpSettingsTabletContainer"
        Me.dbpSettingsTabletContainer.Size = New System.Drawing.Size(842, 417)
        Me.dbpSettingsTabletContainer.TabIndex = 0
        '
        'tlpSettingsScreenBrightness
        '
        Me.tlpSettingsScreenBrightness.ColumnCount = 3
        Me.tlpSettingsScreenBrightness.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 306.0!))
        Me.tlpSettingsScreenBrightness.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.tlpSettingsScreenBrightness.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpSettingsScreenBrightness.Controls.Add(Me.lblSettingsTabletScreenBrightness, 0, 0)
        Me.tlpSettingsScreenBrightness.Controls.Add(Me.cboxSettingsTabletScreenBrightness, 1, 0)
        Me.tlpSettingsScreenBrightness.Controls.Add(Me.btnSettingsTabletScreenBrightnessSet, 2, 0)
        Me.tlpSettingsScreenBrightness.Location = New System.Drawing.Point(8, 8)
        Me.tlpSettingsScreenBrightness.Name = "tlpSettingsScreenBrightness"
        Me.tlpSettingsScreenBrightness.RowCount = 1
        Me.tlpSettingsScreenBrightness.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpSettingsScreenBrightness.Size = New System.Drawing.Size(528, 36)
        Me.tlpSettingsScreenBrightness.TabIndex = 0
        '
        'lblSettingsTabletScreenBrightness
        '
        Me.lblSettingsTabletScreenBrightness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSettingsTabletScreenBrightness.Location = New System.Drawing.Point(3, 3)
        Me.lblSettingsTabletScreenBrightness.Name = "lblSettingsTabletScreenBrightness"
        Me.lblSettingsTabletScreenBrightness.Size = New System.Drawing.Size(300, 28)
        Me.lblSettingsTabletScreenBrightness.TabIndex = 0
        Me.lblSettingsTabletScreenBrightness.Text = "Screen brightness"
        '
        'cboxSettingsTabletScreenBrightness
        '
        Me.cboxSettingsTabletScreenBrightness.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxSettingsTabletScreenBrightness.FormattingEnabled = True
        Me.cboxSettingsTabletScreenBrightness.Location = New System.Drawing.Point(309, 3)
        Me.cboxSettingsTabletScreenBrightness.Name = "cboxSettingsTabletScreenBrightness"
        Me.cboxSettingsTabletScreenBrightness.Size = New System.Drawing.Size(120, 24)
        Me.cboxSettingsTabletScreenBrightness.TabIndex = 1
        '
        'btnSettingsTabletScreenBrightnessSet
        '
        Me.btnSettingsTabletScreenBrightnessSet.Location = New System.Drawing.Point(435, 3)
        Me.btnSettingsTabletScreenBrightnessSet.Name = "btnSettingsTabletScreenBrightnessSet"
        Me.btnSettingsTabletScreenBrightnessSet.Size = New System.Drawing.Size(90, 30)
        Me.btnSettingsTabletScreenBrightnessSet.TabIndex = 2
        Me.btnSettingsTabletScreenBrightnessSet.Text = "Set"
        Me.btnSettingsTabletScreenBrightnessSet.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 306.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.lblSettingsTabletFanMode, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.checkboxSettingsTabletFanMode, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnSettingsTabletFanModeSet, 2, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(8, 50)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(528, 36)
        Me.TableLayoutPanel11.TabIndex = 1
        '
        'lblSettingsTabletFanMode
        '
        Me.lblSettingsTabletFanMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSettingsTabletFanMode.Location = New System.Drawing.Point(3, 3)
        Me.lblSettingsTabletFanMode.Name = "lblSettingsTabletFanMode"
        Me.lblSettingsTabletFanMode.Size = New System.Drawing.Size(300, 28)
        Me.lblSettingsTabletFanMode.TabIndex = 0
        Me.lblSettingsTabletFanMode.Text = "Fan mode"
        '
        'checkboxSettingsTabletFanMode
        '
        Me.checkboxSettingsTabletFanMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.checkboxSettingsTabletFanMode.Location = New System.Drawing.Point(309, 3)
        Me.checkboxSettingsTabletFanMode.Name = "checkboxSettingsTabletFanMode"
        Me.checkboxSettingsTabletFanMode.Size = New System.Drawing.Size(120, 24)
        Me.checkboxSettingsTabletFanMode.TabIndex = 1
        '
        'btnSettingsTabletFanModeSet
        '
        Me.btnSettingsTabletFanModeSet.Location = New System.Drawing.Point(435, 3)
        Me.btnSettingsTabletFanModeSet.Name = "btnSettingsTabletFanModeSet"
        Me.btnSettingsTabletFanModeSet.Size = New System.Drawing.Size(90, 30)
        Me.btnSettingsTabletFanModeSet.TabIndex = 2
        Me.btnSettingsTabletFanModeSet.Text = "Set"
        Me.btnSettingsTabletFanModeSet.UseVisualStyleBackColor = True
        '
        'tabGateways
        '
        Me.tabGateways.Controls.Add(Me.dbpGatewaysViewContainer)
        Me.tabGateways.Location = New System.Drawing.Point(4, 22)
        Me.tabGateways.Name = "tabGateways"
        Me.tabGateways.Size = New System.Drawing.Size(866, 499)
        Me.tabGateways.TabIndex = 9
        Me.tabGateways.Text = "Gateways"
        Me.tabGateways.UseVisualStyleBackColor = True
        '
        'dbpGatewaysViewContainer
        '
        Me.dbpGatewaysViewContainer.Controls.Add(Me.dbpGatewaysAdminTools)
        Me.dbpGatewaysViewContainer.Controls.Add(Me.dbpGatewaysList)
        Me.dbpGatewaysViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpGatewaysViewContainer.Name = "dbpGatewaysViewContainer"
        Me.dbpGatewaysViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpGatewaysViewContainer.TabIndex = 0
        '
        'dbpGatewaysAdminTools
        '
        Me.dbpGatewaysAdminTools.Controls.Add(Me.lblGatewaysTitle)
        Me.dbpGatewaysAdminTools.Controls.Add(Me.ovlGatewaysAddNew)
        Me.dbpGatewaysAdminTools.Controls.Add(Me.ovlGatewaysEditSelected)
        Me.dbpGatewaysAdminTools.Controls.Add(Me.ovlGatewaysDeleteSelected)
        Me.dbpGatewaysAdminTools.Location = New System.Drawing.Point(15, 5)
        Me.dbpGatewaysAdminTools.Name = "dbpGatewaysAdminTools"
        Me.dbpGatewaysAdminTools.Size = New System.Drawing.Size(830, 128)
        Me.dbpGatewaysAdminTools.TabIndex = 0
        '
        'lblGatewaysTitle
        '
        Me.lblGatewaysTitle.Location = New System.Drawing.Point(4, 4)
        Me.lblGatewaysTitle.Name = "lblGatewaysTitle"
        Me.lblGatewaysTitle.Size = New System.Drawing.Size(400, 24)
        Me.lblGatewaysTitle.TabIndex = 0
        Me.lblGatewaysTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlGatewaysAddNew
        '
        Me.ovlGatewaysAddNew.Location = New System.Drawing.Point(4, 34)
        Me.ovlGatewaysAddNew.Name = "ovlGatewaysAddNew"
        Me.ovlGatewaysAddNew.Size = New System.Drawing.Size(100, 86)
        Me.ovlGatewaysAddNew.TabIndex = 1
        Me.ovlGatewaysAddNew.Value = ""
        '
        'ovlGatewaysEditSelected
        '
        Me.ovlGatewaysEditSelected.Location = New System.Drawing.Point(110, 34)
        Me.ovlGatewaysEditSelected.Name = "ovlGatewaysEditSelected"
        Me.ovlGatewaysEditSelected.Size = New System.Drawing.Size(100, 86)
        Me.ovlGatewaysEditSelected.TabIndex = 2
        Me.ovlGatewaysEditSelected.Value = ""
        '
        'ovlGatewaysDeleteSelected
        '
        Me.ovlGatewaysDeleteSelected.Location = New System.Drawing.Point(216, 34)
        Me.ovlGatewaysDeleteSelected.Name = "ovlGatewaysDeleteSelected"
        Me.ovlGatewaysDeleteSelected.Size = New System.Drawing.Size(100, 86)
        Me.ovlGatewaysDeleteSelected.TabIndex = 3
        Me.ovlGatewaysDeleteSelected.Value = ""
        '
        'dbpGatewaysList
        '
        Me.dbpGatewaysList.Controls.Add(Me.lblGatewaysListTitle)
        Me.dbpGatewaysList.Controls.Add(Me.tlpGatewaysListSum)
        Me.dbpGatewaysList.Controls.Add(Me.btnGateWayListPrint)
        Me.dbpGatewaysList.Controls.Add(Me.DGVgateways)
        Me.dbpGatewaysList.Location = New System.Drawing.Point(15, 138)
        Me.dbpGatewaysList.Name = "dbpGatewaysList"
        Me.dbpGatewaysList.Size = New System.Drawing.Size(830, 355)
        Me.dbpGatewaysList.TabIndex = 1
        '
        'lblGatewaysListTitle
        '
        Me.lblGatewaysListTitle.Location = New System.Drawing.Point(4, 4)
        Me.lblGatewaysListTitle.Name = "lblGatewaysListTitle"
        Me.lblGatewaysListTitle.Size = New System.Drawing.Size(300, 26)
        Me.lblGatewaysListTitle.TabIndex = 0
        Me.lblGatewaysListTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpGatewaysListSum
        '
        Me.tlpGatewaysListSum.ColumnCount = 2
        Me.tlpGatewaysListSum.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.tlpGatewaysListSum.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.tlpGatewaysListSum.Controls.Add(Me.lblGatewaysListSumTitle, 0, 0)
        Me.tlpGatewaysListSum.Controls.Add(Me.lblGatewaysListSumValue, 1, 0)
        Me.tlpGatewaysListSum.Location = New System.Drawing.Point(310, 4)
        Me.tlpGatewaysListSum.Name = "tlpGatewaysListSum"
        Me.tlpGatewaysListSum.RowCount = 1
        Me.tlpGatewaysListSum.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpGatewaysListSum.Size = New System.Drawing.Size(222, 30)
        Me.tlpGatewaysListSum.TabIndex = 1
        '
        'lblGatewaysListSumTitle
        '
        Me.lblGatewaysListSumTitle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGatewaysListSumTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblGatewaysListSumTitle.Name = "lblGatewaysListSumTitle"
        Me.lblGatewaysListSumTitle.Size = New System.Drawing.Size(150, 24)
        Me.lblGatewaysListSumTitle.TabIndex = 0
        '
        'lblGatewaysListSumValue
        '
        Me.lblGatewaysListSumValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGatewaysListSumValue.Location = New System.Drawing.Point(159, 3)
        Me.lblGatewaysListSumValue.Name = "lblGatewaysListSumValue"
        Me.lblGatewaysListSumValue.Size = New System.Drawing.Size(60, 24)
        Me.lblGatewaysListSumValue.TabIndex = 1
        '
        'btnGateWayListPrint
        '
        Me.btnGateWayListPrint.Location = New System.Drawing.Point(538, 4)
        Me.btnGateWayListPrint.Name = "btnGateWayListPrint"
        Me.btnGateWayListPrint.Size = New System.Drawing.Size(110, 30)
        Me.btnGateWayListPrint.TabIndex = 2
        Me.btnGateWayListPrint.Text = "Print"
        Me.btnGateWayListPrint.UseVisualStyleBackColor = True
        '
        'DGVgateways
        '
        Me.DGVgateways.AllowUserToAddRows = False
        Me.DGVgateways.AllowUserToDeleteRows = False
        Me.DGVgateways.AllowUserToResizeRows = False
        Me.DGVgateways.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVgateways.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVgateways.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_GatewayName, Me.Col_GatewayIPSerial, Me.Col_GatewayUid, Me.Col_GatewayModel, Me.Col_GatewayConnStatus, Me.Col_GatewaySID, Me.Col_GatewayRFChannel, Me.Col_GatewayVersion, Me.Col_GatewayRCmodVersion, Me.Col_GatewayLumsCount, Me.Col_GatewayExtendersCount, Me.Col_GatewayWirelessIOCount, Me.Col_GatewayNotRegNodesCount})
        Me.DGVgateways.Location = New System.Drawing.Point(4, 40)
        Me.DGVgateways.MultiSelect = False
        Me.DGVgateways.Name = "DGVgateways"
        Me.DGVgateways.ReadOnly = True
        Me.DGVgateways.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVgateways.Size = New System.Drawing.Size(822, 311)
        Me.DGVgateways.TabIndex = 3
        '
        'Col_GatewayName
        '
        Me.Col_GatewayName.Name = "Col_GatewayName"
        Me.Col_GatewayName.ReadOnly = True
        '
        'Col_GatewayIPSerial
        '
        Me.Col_GatewayIPSerial.Name = "Col_GatewayIPSerial"
        Me.Col_GatewayIPSerial.ReadOnly = True
        '
        'Col_GatewayUid
        '
        Me.Col_GatewayUid.HeaderText = "UID"
        Me.Col_GatewayUid.Name = "Col_GatewayUid"
        Me.Col_GatewayUid.ReadOnly = True
        '
        'Col_GatewayModel
        '
        Me.Col_GatewayModel.Name = "Col_GatewayModel"
        Me.Col_GatewayModel.ReadOnly = True
        '
        'Col_GatewayConnStatus
        '
        Me.Col_GatewayConnStatus.Name = "Col_GatewayConnStatus"
        Me.Col_GatewayConnStatus.ReadOnly = True
        '
        'Col_GatewaySID
        '
        Me.Col_GatewaySID.HeaderText = "SID"
        Me.Col_GatewaySID.Name = "Col_GatewaySID"
        Me.Col_GatewaySID.ReadOnly = True
        '
        'Col_GatewayRFChannel
        '
        Me.Col_GatewayRFChannel.Name = "Col_GatewayRFChannel"
        Me.Col_GatewayRFChannel.ReadOnly = True
        '
        'Col_GatewayVersion
        '
        Me.Col_GatewayVersion.Name = "Col_GatewayVersion"
        Me.Col_GatewayVersion.ReadOnly = True
        '
        'Col_GatewayRCmodVersion
        '
        Me.Col_GatewayRCmodVersion.Name = "Col_GatewayRCmodVersion"
        Me.Col_GatewayRCmodVersion.ReadOnly = True
        '
        'Col_GatewayLumsCount
        '
        Me.Col_GatewayLumsCount.Name = "Col_GatewayLumsCount"
        Me.Col_GatewayLumsCount.ReadOnly = True
        '
        'Col_GatewayExtendersCount
        '
        Me.Col_GatewayExtendersCount.Name = "Col_GatewayExtendersCount"
        Me.Col_GatewayExtendersCount.ReadOnly = True
        '
        'Col_GatewayWirelessIOCount
        '
        Me.Col_GatewayWirelessIOCount.Name = "Col_GatewayWirelessIOCount"
        Me.Col_GatewayWirelessIOCount.ReadOnly = True
        '
        'Col_GatewayNotRegNodesCount
        '
        Me.Col_GatewayNotRegNodesCount.Name = "Col_GatewayNotRegNodesCount"
        Me.Col_GatewayNotRegNodesCount.ReadOnly = True
        '
        'tabInsertGateway
        '
        Me.tabInsertGateway.Controls.Add(Me.dbpInsertGatewayViewContainer)
        Me.tabInsertGateway.Location = New System.Drawing.Point(4, 22)
        Me.tabInsertGateway.Name = "tabInsertGateway"
        Me.tabInsertGateway.Size = New System.Drawing.Size(866, 499)
        Me.tabInsertGateway.TabIndex = 10
        Me.tabInsertGateway.Text = "Insert gateway"
        Me.tabInsertGateway.UseVisualStyleBackColor = True
        '
        'dbpInsertGatewayViewContainer
        '
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.btnInsertGatewayGoBack)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayTitle)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewaySelectGateway)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.cboxInsertGatewaySelectGateway)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayModelDescription)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayName)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.txtoskInsertGatewayName)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayBubbleAddNewName)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.gboxInsertGatewayConnectionType)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayIP)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.txtoskInsertGatewayIP)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayBubbleAddNewIP)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayFTserial)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.txtoskInsertGatewayFTSerialNumber)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayBubbleAddNewSerial)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewaySysID)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.txtoskInsertGatewaySysID)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.Label6)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.lblInsertGatewayDevID)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.txtoskInsertGatewayDevID)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.btnInsertGatewayAddNext)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.btnInsertGatewayAddFinish)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.btnInsertGatewayCancel)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.picboxInsertGatewayAddedOk)
        Me.dbpInsertGatewayViewContainer.Controls.Add(Me.picboxInsertGateway)
        Me.dbpInsertGatewayViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpInsertGatewayViewContainer.Name = "dbpInsertGatewayViewContainer"
        Me.dbpInsertGatewayViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpInsertGatewayViewContainer.TabIndex = 0
        '
        'btnInsertGatewayGoBack
        '
        Me.btnInsertGatewayGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnInsertGatewayGoBack.Name = "btnInsertGatewayGoBack"
        Me.btnInsertGatewayGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnInsertGatewayGoBack.TabIndex = 0
        Me.btnInsertGatewayGoBack.UseVisualStyleBackColor = True
        '
        'lblInsertGatewayTitle
        '
        Me.lblInsertGatewayTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblInsertGatewayTitle.Name = "lblInsertGatewayTitle"
        Me.lblInsertGatewayTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblInsertGatewayTitle.TabIndex = 1
        Me.lblInsertGatewayTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInsertGatewaySelectGateway
        '
        Me.lblInsertGatewaySelectGateway.Location = New System.Drawing.Point(8, 50)
        Me.lblInsertGatewaySelectGateway.Name = "lblInsertGatewaySelectGateway"
        Me.lblInsertGatewaySelectGateway.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertGatewaySelectGateway.TabIndex = 2
        Me.lblInsertGatewaySelectGateway.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxInsertGatewaySelectGateway
        '
        Me.cboxInsertGatewaySelectGateway.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxInsertGatewaySelectGateway.FormattingEnabled = True
        Me.cboxInsertGatewaySelectGateway.Location = New System.Drawing.Point(174, 50)
        Me.cboxInsertGatewaySelectGateway.Name = "cboxInsertGatewaySelectGateway"
        Me.cboxInsertGatewaySelectGateway.Size = New System.Drawing.Size(260, 24)
        Me.cboxInsertGatewaySelectGateway.TabIndex = 3
        '
        'lblInsertGatewayModelDescription
        '
        Me.lblInsertGatewayModelDescription.Location = New System.Drawing.Point(440, 50)
        Me.lblInsertGatewayModelDescription.Name = "lblInsertGatewayModelDescription"
        Me.lblInsertGatewayModelDescription.Size = New System.Drawing.Size(260, 24)
        Me.lblInsertGatewayModelDescription.TabIndex = 4
        Me.lblInsertGatewayModelDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInsertGatewayName
        '
        Me.lblInsertGatewayName.Location = New System.Drawing.Point(8, 80)
        Me.lblInsertGatewayName.Name = "lblInsertGatewayName"
        Me.lblInsertGatewayName.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertGatewayName.TabIndex = 5
        Me.lblInsertGatewayName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertGatewayName
        '
        Me.txtoskInsertGatewayName.Location = New System.Drawing.Point(174, 80)
        Me.txtoskInsertGatewayName.Name = "txtoskInsertGatewayName"
        Me.txtoskInsertGatewayName.Size = New System.Drawing.Size(260, 24)
        Me.txtoskInsertGatewayName.TabIndex = 6
        '
        'lblInsertGatewayBubbleAddNewName
        '
        Me.lblInsertGatewayBubbleAddNewName.Location = New System.Drawing.Point(440, 80)
        Me.lblInsertGatewayBubbleAddNewName.Name = "lblInsertGatewayBubbleAddNewName"
        Me.lblInsertGatewayBubbleAddNewName.Size = New System.Drawing.Size(260, 24)
        Me.lblInsertGatewayBubbleAddNewName.TabIndex = 7
        Me.lblInsertGatewayBubbleAddNewName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInsertGatewayBubbleAddNewName.Visible = False
        '
        'gboxInsertGatewayConnectionType
        '
        Me.gboxInsertGatewayConnectionType.Controls.Add(Me.lblInsertGatewayConnectionType)
        Me.gboxInsertGatewayConnectionType.Location = New System.Drawing.Point(8, 110)
        Me.gboxInsertGatewayConnectionType.Name = "gboxInsertGatewayConnectionType"
        Me.gboxInsertGatewayConnectionType.Size = New System.Drawing.Size(426, 50)
        Me.gboxInsertGatewayConnectionType.TabIndex = 8
        '
        'lblInsertGatewayConnectionType
        '
        Me.lblInsertGatewayConnectionType.Location = New System.Drawing.Point(18, 18)
        Me.lblInsertGatewayConnectionType.Name = "lblInsertGatewayConnectionType"
        Me.lblInsertGatewayConnectionType.Size = New System.Drawing.Size(400, 24)
        Me.lblInsertGatewayConnectionType.TabIndex = 0
        Me.lblInsertGatewayConnectionType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInsertGatewayIP
        '
        Me.lblInsertGatewayIP.Location = New System.Drawing.Point(8, 166)
        Me.lblInsertGatewayIP.Name = "lblInsertGatewayIP"
        Me.lblInsertGatewayIP.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertGatewayIP.TabIndex = 9
        Me.lblInsertGatewayIP.Text = "IP"
        Me.lblInsertGatewayIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertGatewayIP
        '
        Me.txtoskInsertGatewayIP.Location = New System.Drawing.Point(174, 166)
        Me.txtoskInsertGatewayIP.Name = "txtoskInsertGatewayIP"
        Me.txtoskInsertGatewayIP.Size = New System.Drawing.Size(260, 24)
        Me.txtoskInsertGatewayIP.TabIndex = 10
        '
        'lblInsertGatewayBubbleAddNewIP
        '
        Me.lblInsertGatewayBubbleAddNewIP.Location = New System.Drawing.Point(440, 166)
        Me.lblInsertGatewayBubbleAddNewIP.Name = "lblInsertGatewayBubbleAddNewIP"
        Me.lblInsertGatewayBubbleAddNewIP.Size = New System.Drawing.Size(260, 24)
        Me.lblInsertGatewayBubbleAddNewIP.TabIndex = 11
        Me.lblInsertGatewayBubbleAddNewIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInsertGatewayBubbleAddNewIP.Visible = False
        '
        'lblInsertGatewayFTserial
        '
        Me.lblInsertGatewayFTserial.Location = New System.Drawing.Point(8, 196)
        Me.lblInsertGatewayFTserial.Name = "lblInsertGatewayFTserial"
        Me.lblInsertGatewayFTserial.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertGatewayFTserial.TabIndex = 12
        Me.lblInsertGatewayFTserial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertGatewayFTSerialNumber
        '
        Me.txtoskInsertGatewayFTSerialNumber.Location = New System.Drawing.Point(174, 196)
        Me.txtoskInsertGatewayFTSerialNumber.Name = "txtoskInsertGatewayFTSerialNumber"
        Me.txtoskInsertGatewayFTSerialNumber.Size = New System.Drawing.Size(260, 24)
        Me.txtoskInsertGatewayFTSerialNumber.TabIndex = 13
        '
        'lblInsertGatewayBubbleAddNewSerial
        '
        Me.lblInsertGatewayBubbleAddNewSerial.Location = New System.Drawing.Point(440, 196)
        Me.lblInsertGatewayBubbleAddNewSerial.Name = "lblInsertGatewayBubbleAddNewSerial"
        Me.lblInsertGatewayBubbleAddNewSerial.Size = New System.Drawing.Size(260, 24)
        Me.lblInsertGatewayBubbleAddNewSerial.TabIndex = 14
        Me.lblInsertGatewayBubbleAddNewSerial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInsertGatewayBubbleAddNewSerial.Visible = False
        '
        'lblInsertGatewaySysID
        '
        Me.lblInsertGatewaySysID.Location = New System.Drawing.Point(8, 226)
        Me.lblInsertGatewaySysID.Name = "lblInsertGatewaySysID"
        Me.lblInsertGatewaySysID.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertGatewaySysID.TabIndex = 15
        Me.lblInsertGatewaySysID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertGatewaySysID
        '
        Me.txtoskInsertGatewaySysID.Location = New System.Drawing.Point(174, 226)
        Me.txtoskInsertGatewaySysID.Name = "txtoskInsertGatewaySysID"
        Me.txtoskInsertGatewaySysID.Size = New System.Drawing.Size(260, 24)
        Me.txtoskInsertGatewaySysID.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(440, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(260, 24)
        Me.Label6.TabIndex = 17
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInsertGatewayDevID
        '
        Me.lblInsertGatewayDevID.Location = New System.Drawing.Point(8, 256)
        Me.lblInsertGatewayDevID.Name = "lblInsertGatewayDevID"
        Me.lblInsertGatewayDevID.Size = New System.Drawing.Size(160, 24)
        Me.lblInsertGatewayDevID.TabIndex = 18
        Me.lblInsertGatewayDevID.Text = "Device ID"
        Me.lblInsertGatewayDevID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskInsertGatewayDevID
        '
        Me.txtoskInsertGatewayDevID.Location = New System.Drawing.Point(174, 256)
        Me.txtoskInsertGatewayDevID.Name = "txtoskInsertGatewayDevID"
        Me.txtoskInsertGatewayDevID.Size = New System.Drawing.Size(260, 24)
        Me.txtoskInsertGatewayDevID.TabIndex = 19
        '
        'btnInsertGatewayAddNext
        '
        Me.btnInsertGatewayAddNext.Location = New System.Drawing.Point(8, 286)
        Me.btnInsertGatewayAddNext.Name = "btnInsertGatewayAddNext"
        Me.btnInsertGatewayAddNext.Size = New System.Drawing.Size(140, 40)
        Me.btnInsertGatewayAddNext.TabIndex = 20
        Me.btnInsertGatewayAddNext.UseVisualStyleBackColor = True
        '
        'btnInsertGatewayAddFinish
        '
        Me.btnInsertGatewayAddFinish.Location = New System.Drawing.Point(154, 286)
        Me.btnInsertGatewayAddFinish.Name = "btnInsertGatewayAddFinish"
        Me.btnInsertGatewayAddFinish.Size = New System.Drawing.Size(140, 40)
        Me.btnInsertGatewayAddFinish.TabIndex = 21
        Me.btnInsertGatewayAddFinish.UseVisualStyleBackColor = True
        '
        'btnInsertGatewayCancel
        '
        Me.btnInsertGatewayCancel.Location = New System.Drawing.Point(300, 286)
        Me.btnInsertGatewayCancel.Name = "btnInsertGatewayCancel"
        Me.btnInsertGatewayCancel.Size = New System.Drawing.Size(140, 40)
        Me.btnInsertGatewayCancel.TabIndex = 22
        Me.btnInsertGatewayCancel.UseVisualStyleBackColor = True
        '
        'picboxInsertGatewayAddedOk
        '
        Me.picboxInsertGatewayAddedOk.Image = Global.App.LocalizedImages.Ok_48
        Me.picboxInsertGatewayAddedOk.Location = New System.Drawing.Point(446, 286)
        Me.picboxInsertGatewayAddedOk.Name = "picboxInsertGatewayAddedOk"
        Me.picboxInsertGatewayAddedOk.Size = New System.Drawing.Size(33, 33)
        Me.picboxInsertGatewayAddedOk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxInsertGatewayAddedOk.TabIndex = 23
        Me.picboxInsertGatewayAddedOk.Visible = False
        '
        'picboxInsertGateway
        '
        Me.picboxInsertGateway.Location = New System.Drawing.Point(700, 50)
        Me.picboxInsertGateway.Name = "picboxInsertGateway"
        Me.picboxInsertGateway.Size = New System.Drawing.Size(140, 140)
        Me.picboxInsertGateway.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxInsertGateway.TabIndex = 24
        '
        'tabFloorPlansReorder
        '
        Me.tabFloorPlansReorder.Controls.Add(Me.dbpFloorPlansReorderViewContainer)
        Me.tabFloorPlansReorder.Location = New System.Drawing.Point(4, 22)
        Me.tabFloorPlansReorder.Name = "tabFloorPlansReorder"
        Me.tabFloorPlansReorder.Size = New System.Drawing.Size(866, 499)
        Me.tabFloorPlansReorder.TabIndex = 11
        Me.tabFloorPlansReorder.Text = "Floor plans reorder"
        Me.tabFloorPlansReorder.UseVisualStyleBackColor = True
        '
        'dbpFloorPlansReorderViewContainer
        '
        Me.dbpFloorPlansReorderViewContainer.Controls.Add(Me.dgvFloorPlansReorderList)
        Me.dbpFloorPlansReorderViewContainer.Controls.Add(Me.TableLayoutPanel10)
        Me.dbpFloorPlansReorderViewContainer.Controls.Add(Me.btnFloorPlansReorderApply)
        Me.dbpFloorPlansReorderViewContainer.Controls.Add(Me.btnFloorPlansReorderCancel)
        Me.dbpFloorPlansReorderViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpFloorPlansReorderViewContainer.Name = "dbpFloorPlansReorderViewContainer"
        Me.dbpFloorPlansReorderViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpFloorPlansReorderViewContainer.TabIndex = 0
        '
        'dgvFloorPlansReorderList
        '
        Me.dgvFloorPlansReorderList.AllowUserToAddRows = False
        Me.dgvFloorPlansReorderList.AllowUserToDeleteRows = False
        Me.dgvFloorPlansReorderList.AllowUserToResizeRows = False
        Me.dgvFloorPlansReorderList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFloorPlansReorderList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFloorPlansReorderList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_FPlansReorderName})
        Me.dgvFloorPlansReorderList.Location = New System.Drawing.Point(8, 8)
        Me.dgvFloorPlansReorderList.MultiSelect = False
        Me.dgvFloorPlansReorderList.Name = "dgvFloorPlansReorderList"
        Me.dgvFloorPlansReorderList.ReadOnly = True
        Me.dgvFloorPlansReorderList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFloorPlansReorderList.Size = New System.Drawing.Size(420, 380)
        Me.dgvFloorPlansReorderList.TabIndex = 0
        '
        'Col_FPlansReorderName
        '
        Me.Col_FPlansReorderName.Name = "Col_FPlansReorderName"
        Me.Col_FPlansReorderName.ReadOnly = True
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.btnFloorPlansReorderMoveUp, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.btnFloorPlansReorderMoveDown, 0, 1)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(434, 8)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(126, 92)
        Me.TableLayoutPanel10.TabIndex = 1
        '
        'btnFloorPlansReorderMoveUp
        '
        Me.btnFloorPlansReorderMoveUp.Location = New System.Drawing.Point(3, 3)
        Me.btnFloorPlansReorderMoveUp.Name = "btnFloorPlansReorderMoveUp"
        Me.btnFloorPlansReorderMoveUp.Size = New System.Drawing.Size(120, 40)
        Me.btnFloorPlansReorderMoveUp.TabIndex = 0
        Me.btnFloorPlansReorderMoveUp.UseVisualStyleBackColor = True
        '
        'btnFloorPlansReorderMoveDown
        '
        Me.btnFloorPlansReorderMoveDown.Location = New System.Drawing.Point(3, 49)
        Me.btnFloorPlansReorderMoveDown.Name = "btnFloorPlansReorderMoveDown"
        Me.btnFloorPlansReorderMoveDown.Size = New System.Drawing.Size(120, 40)
        Me.btnFloorPlansReorderMoveDown.TabIndex = 1
        Me.btnFloorPlansReorderMoveDown.UseVisualStyleBackColor = True
        '
        'btnFloorPlansReorderApply
        '
        Me.btnFloorPlansReorderApply.Location = New System.Drawing.Point(8, 394)
        Me.btnFloorPlansReorderApply.Name = "btnFloorPlansReorderApply"
        Me.btnFloorPlansReorderApply.Size = New System.Drawing.Size(140, 40)
        Me.btnFloorPlansReorderApply.TabIndex = 2
        Me.btnFloorPlansReorderApply.UseVisualStyleBackColor = True
        '
        'btnFloorPlansReorderCancel
        '
        Me.btnFloorPlansReorderCancel.Location = New System.Drawing.Point(154, 394)
        Me.btnFloorPlansReorderCancel.Name = "btnFloorPlansReorderCancel"
        Me.btnFloorPlansReorderCancel.Size = New System.Drawing.Size(140, 40)
        Me.btnFloorPlansReorderCancel.TabIndex = 3
        Me.btnFloorPlansReorderCancel.UseVisualStyleBackColor = True
        '
        'tabInsertPointSelectType
        '
        Me.tabInsertPointSelectType.Controls.Add(Me.dbpInsertPointSelectTypeView)
        Me.tabInsertPointSelectType.Location = New System.Drawing.Point(4, 22)
        Me.tabInsertPointSelectType.Name = "tabInsertPointSelectType"
        Me.tabInsertPointSelectType.Size = New System.Drawing.Size(866, 499)
        Me.tabInsertPointSelectType.TabIndex = 12
        Me.tabInsertPointSelectType.Text = "Select point type"
        Me.tabInsertPointSelectType.UseVisualStyleBackColor = True
        '
        'dbpInsertPointSelectTypeView
        '
        Me.dbpInsertPointSelectTypeView.Controls.Add(Me.btnPointTypesGoBack)
        Me.dbpInsertPointSelectTypeView.Controls.Add(Me.lblPointTypesTitle)
        Me.dbpInsertPointSelectTypeView.Controls.Add(Me.ovlPointTypeLuminaire)
        Me.dbpInsertPointSelectTypeView.Controls.Add(Me.ovlPointTypeExtender)
        Me.dbpInsertPointSelectTypeView.Controls.Add(Me.ovlPointTypeWirelessIO)
        Me.dbpInsertPointSelectTypeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpInsertPointSelectTypeView.Name = "dbpInsertPointSelectTypeView"
        Me.dbpInsertPointSelectTypeView.Size = New System.Drawing.Size(866, 499)
        Me.dbpInsertPointSelectTypeView.TabIndex = 0
        '
        'btnPointTypesGoBack
        '
        Me.btnPointTypesGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnPointTypesGoBack.Name = "btnPointTypesGoBack"
        Me.btnPointTypesGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnPointTypesGoBack.TabIndex = 0
        Me.btnPointTypesGoBack.UseVisualStyleBackColor = True
        '
        'lblPointTypesTitle
        '
        Me.lblPointTypesTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblPointTypesTitle.Name = "lblPointTypesTitle"
        Me.lblPointTypesTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblPointTypesTitle.TabIndex = 1
        Me.lblPointTypesTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlPointTypeLuminaire
        '
        Me.ovlPointTypeLuminaire.Location = New System.Drawing.Point(8, 50)
        Me.ovlPointTypeLuminaire.Name = "ovlPointTypeLuminaire"
        Me.ovlPointTypeLuminaire.Size = New System.Drawing.Size(150, 130)
        Me.ovlPointTypeLuminaire.TabIndex = 2
        Me.ovlPointTypeLuminaire.Value = ""
        '
        'ovlPointTypeExtender
        '
        Me.ovlPointTypeExtender.Location = New System.Drawing.Point(164, 50)
        Me.ovlPointTypeExtender.Name = "ovlPointTypeExtender"
        Me.ovlPointTypeExtender.Size = New System.Drawing.Size(150, 130)
        Me.ovlPointTypeExtender.TabIndex = 3
        Me.ovlPointTypeExtender.Value = ""
        '
        'ovlPointTypeWirelessIO
        '
        Me.ovlPointTypeWirelessIO.Location = New System.Drawing.Point(320, 50)
        Me.ovlPointTypeWirelessIO.Name = "ovlPointTypeWirelessIO"
        Me.ovlPointTypeWirelessIO.Size = New System.Drawing.Size(150, 130)
        Me.ovlPointTypeWirelessIO.TabIndex = 4
        Me.ovlPointTypeWirelessIO.Value = ""
        '
        'tabEvents
        '
        Me.tabEvents.Controls.Add(Me.dbpEventsViewContainer)
        Me.tabEvents.Location = New System.Drawing.Point(4, 22)
        Me.tabEvents.Name = "tabEvents"
        Me.tabEvents.Size = New System.Drawing.Size(866, 499)
        Me.tabEvents.TabIndex = 13
        Me.tabEvents.Text = "Events"
        Me.tabEvents.UseVisualStyleBackColor = True
        '
        'dbpEventsViewContainer
        '
        Me.dbpEventsViewContainer.Controls.Add(Me.dbpEventsContainer)
        Me.dbpEventsViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpEventsViewContainer.Name = "dbpEventsViewContainer"
        Me.dbpEventsViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpEventsViewContainer.TabIndex = 0
        '
        'dbpEventsContainer
        '
        Me.dbpEventsContainer.Controls.Add(Me.lblEventsListTitle)
        Me.dbpEventsContainer.Controls.Add(Me.btnEventsListClear)
        Me.dbpEventsContainer.Controls.Add(Me.btnEventsListExport)
        Me.dbpEventsContainer.Controls.Add(Me.btnEventsListPrint)
        Me.dbpEventsContainer.Controls.Add(Me.DGVevents)
        Me.dbpEventsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpEventsContainer.Name = "dbpEventsContainer"
        Me.dbpEventsContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpEventsContainer.TabIndex = 0
        '
        'lblEventsListTitle
        '
        Me.lblEventsListTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblEventsListTitle.Name = "lblEventsListTitle"
        Me.lblEventsListTitle.Size = New System.Drawing.Size(300, 26)
        Me.lblEventsListTitle.TabIndex = 0
        Me.lblEventsListTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEventsListClear
        '
        Me.btnEventsListClear.Location = New System.Drawing.Point(314, 8)
        Me.btnEventsListClear.Name = "btnEventsListClear"
        Me.btnEventsListClear.Size = New System.Drawing.Size(110, 30)
        Me.btnEventsListClear.TabIndex = 1
        Me.btnEventsListClear.UseVisualStyleBackColor = True
        '
        'btnEventsListExport
        '
        Me.btnEventsListExport.Location = New System.Drawing.Point(430, 8)
        Me.btnEventsListExport.Name = "btnEventsListExport"
        Me.btnEventsListExport.Size = New System.Drawing.Size(110, 30)
        Me.btnEventsListExport.TabIndex = 2
        Me.btnEventsListExport.UseVisualStyleBackColor = True
        '
        'btnEventsListPrint
        '
        Me.btnEventsListPrint.Location = New System.Drawing.Point(546, 8)
        Me.btnEventsListPrint.Name = "btnEventsListPrint"
        Me.btnEventsListPrint.Size = New System.Drawing.Size(110, 30)
        Me.btnEventsListPrint.TabIndex = 3
        Me.btnEventsListPrint.Text = "Print"
        Me.btnEventsListPrint.UseVisualStyleBackColor = True
        '
        'DGVevents
        '
        Me.DGVevents.AllowUserToAddRows = False
        Me.DGVevents.AllowUserToDeleteRows = False
        Me.DGVevents.AllowUserToResizeRows = False
        Me.DGVevents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVevents.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVevents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVevents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_EventDateTime, Me.Col_EventCategory, Me.Col_EventName, Me.Col_EventSource, Me.Col_EventDescription})
        Me.DGVevents.Location = New System.Drawing.Point(8, 44)
        Me.DGVevents.MultiSelect = False
        Me.DGVevents.Name = "DGVevents"
        Me.DGVevents.ReadOnly = True
        Me.DGVevents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVevents.Size = New System.Drawing.Size(850, 447)
        Me.DGVevents.TabIndex = 4
        '
        'Col_EventDateTime
        '
        Me.Col_EventDateTime.HeaderText = "Date time"
        Me.Col_EventDateTime.Name = "Col_EventDateTime"
        Me.Col_EventDateTime.ReadOnly = True
        '
        'Col_EventCategory
        '
        Me.Col_EventCategory.HeaderText = "Category"
        Me.Col_EventCategory.Name = "Col_EventCategory"
        Me.Col_EventCategory.ReadOnly = True
        '
        'Col_EventName
        '
        Me.Col_EventName.HeaderText = "Name"
        Me.Col_EventName.Name = "Col_EventName"
        Me.Col_EventName.ReadOnly = True
        '
        'Col_EventSource
        '
        Me.Col_EventSource.HeaderText = "Source"
        Me.Col_EventSource.Name = "Col_EventSource"
        Me.Col_EventSource.ReadOnly = True
        '
        'Col_EventDescription
        '
        Me.Col_EventDescription.HeaderText = "Description"
        Me.Col_EventDescription.Name = "Col_EventDescription"
        Me.Col_EventDescription.ReadOnly = True
        '
        'tabEventDetails
        '
        Me.tabEventDetails.Controls.Add(Me.dbpEventDetailsViewContainer)
        Me.tabEventDetails.Location = New System.Drawing.Point(4, 22)
        Me.tabEventDetails.Name = "tabEventDetails"
        Me.tabEventDetails.Size = New System.Drawing.Size(866, 499)
        Me.tabEventDetails.TabIndex = 14
        Me.tabEventDetails.Text = "Event details"
        Me.tabEventDetails.UseVisualStyleBackColor = True
        '
        'dbpEventDetailsViewContainer
        '
        Me.dbpEventDetailsViewContainer.Controls.Add(Me.dbpEventDetailsContainer)
        Me.dbpEventDetailsViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpEventDetailsViewContainer.Name = "dbpEventDetailsViewContainer"
        Me.dbpEventDetailsViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpEventDetailsViewContainer.TabIndex = 0
        '
        'dbpEventDetailsContainer
        '
        Me.dbpEventDetailsContainer.Controls.Add(Me.btnEventDetailsGoBack)
        Me.dbpEventDetailsContainer.Controls.Add(Me.lblEventDetailsTitle)
        Me.dbpEventDetailsContainer.Controls.Add(Me.picboxEventDetails)
        Me.dbpEventDetailsContainer.Controls.Add(Me.lblEventDetailsTime)
        Me.dbpEventDetailsContainer.Controls.Add(Me.lblEventDetailsDescription)
        Me.dbpEventDetailsContainer.Controls.Add(Me.btnEventDetailsShowInFloorPlan)
        Me.dbpEventDetailsContainer.Controls.Add(Me.DGVeventDetails)
        Me.dbpEventDetailsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpEventDetailsContainer.Name = "dbpEventDetailsContainer"
        Me.dbpEventDetailsContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpEventDetailsContainer.TabIndex = 0
        '
        'btnEventDetailsGoBack
        '
        Me.btnEventDetailsGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnEventDetailsGoBack.Name = "btnEventDetailsGoBack"
        Me.btnEventDetailsGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnEventDetailsGoBack.TabIndex = 0
        Me.btnEventDetailsGoBack.UseVisualStyleBackColor = True
        '
        'lblEventDetailsTitle
        '
        Me.lblEventDetailsTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblEventDetailsTitle.Name = "lblEventDetailsTitle"
        Me.lblEventDetailsTitle.Size = New System.Drawing.Size(500, 30)
        Me.lblEventDetailsTitle.TabIndex = 1
        Me.lblEventDetailsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxEventDetails
        '
        Me.picboxEventDetails.Location = New System.Drawing.Point(610, 8)
        Me.picboxEventDetails.Name = "picboxEventDetails"
        Me.picboxEventDetails.Size = New System.Drawing.Size(40, 40)
        Me.picboxEventDetails.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxEventDetails.TabIndex = 2
        '
        'lblEventDetailsTime
        '
        Me.lblEventDetailsTime.Location = New System.Drawing.Point(8, 54)
        Me.lblEventDetailsTime.Name = "lblEventDetailsTime"
        Me.lblEventDetailsTime.Size = New System.Drawing.Size(400, 24)
        Me.lblEventDetailsTime.TabIndex = 3
        Me.lblEventDetailsTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEventDetailsDescription
        '
        Me.lblEventDetailsDescription.Location = New System.Drawing.Point(8, 84)
        Me.lblEventDetailsDescription.Name = "lblEventDetailsDescription"
        Me.lblEventDetailsDescription.Size = New System.Drawing.Size(800, 24)
        Me.lblEventDetailsDescription.TabIndex = 4
        Me.lblEventDetailsDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEventDetailsShowInFloorPlan
        '
        Me.btnEventDetailsShowInFloorPlan.Location = New System.Drawing.Point(8, 114)
        Me.btnEventDetailsShowInFloorPlan.Name = "btnEventDetailsShowInFloorPlan"
        Me.btnEventDetailsShowInFloorPlan.Size = New System.Drawing.Size(180, 34)
        Me.btnEventDetailsShowInFloorPlan.TabIndex = 5
        Me.btnEventDetailsShowInFloorPlan.Text = "Show in floor plan"
        Me.btnEventDetailsShowInFloorPlan.UseVisualStyleBackColor = True
        '
        'DGVeventDetails
        '
        Me.DGVeventDetails.AllowUserToAddRows = False
        Me.DGVeventDetails.AllowUserToDeleteRows = False
        Me.DGVeventDetails.AllowUserToResizeRows = False
        Me.DGVeventDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVeventDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVeventDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVeventDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.DGVeventDetails.Location = New System.Drawing.Point(8, 154)
        Me.DGVeventDetails.MultiSelect = False
        Me.DGVeventDetails.Name = "DGVeventDetails"
        Me.DGVeventDetails.ReadOnly = True
        Me.DGVeventDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVeventDetails.Size = New System.Drawing.Size(850, 337)
        Me.DGVeventDetails.TabIndex = 6
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'tabAllCommands
        '
        Me.tabAllCommands.Controls.Add(Me.dbpAllCommandsContainer)
        Me.tabAllCommands.Location = New System.Drawing.Point(4, 22)
        Me.tabAllCommands.Name = "tabAllCommands"
        Me.tabAllCommands.Size = New System.Drawing.Size(866, 499)
        Me.tabAllCommands.TabIndex = 15
        Me.tabAllCommands.Text = "All commands"
        Me.tabAllCommands.UseVisualStyleBackColor = True
        '
        'dbpAllCommandsContainer
        '
        Me.dbpAllCommandsContainer.Controls.Add(Me.btnAllCommandsGoBack)
        Me.dbpAllCommandsContainer.Controls.Add(Me.lblAllCommandsTitle)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsStartLampTest)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsStartBatTest)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsStopTest)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsRequestStatus)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsForcedEmergency)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsResetFaults)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsInihibitLuminairy)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsCloseLamp)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsResetSoftware)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsDaliStartIdentification)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsSetTimeToSend)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsCustom)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsDimmingLevel0)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsDimmingLevel20)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsDimmingLevel40)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsDimmingLevel60)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsDimmingLevel80)
        Me.dbpAllCommandsContainer.Controls.Add(Me.ovlAllCommandsDimmingLevel100)
        Me.dbpAllCommandsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpAllCommandsContainer.Name = "dbpAllCommandsContainer"
        Me.dbpAllCommandsContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpAllCommandsContainer.TabIndex = 0
        '
        'btnAllCommandsGoBack
        '
        Me.btnAllCommandsGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnAllCommandsGoBack.Name = "btnAllCommandsGoBack"
        Me.btnAllCommandsGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnAllCommandsGoBack.TabIndex = 0
        Me.btnAllCommandsGoBack.UseVisualStyleBackColor = True
        '
        'lblAllCommandsTitle
        '
        Me.lblAllCommandsTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblAllCommandsTitle.Name = "lblAllCommandsTitle"
        Me.lblAllCommandsTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblAllCommandsTitle.TabIndex = 1
        Me.lblAllCommandsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlAllCommandsStartLampTest
        '
        Me.ovlAllCommandsStartLampTest.Location = New System.Drawing.Point(8, 50)
        Me.ovlAllCommandsStartLampTest.Name = "ovlAllCommandsStartLampTest"
        Me.ovlAllCommandsStartLampTest.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsStartLampTest.TabIndex = 2
        Me.ovlAllCommandsStartLampTest.Value = ""
        '
        'ovlAllCommandsStartBatTest
        '
        Me.ovlAllCommandsStartBatTest.Location = New System.Drawing.Point(114, 50)
        Me.ovlAllCommandsStartBatTest.Name = "ovlAllCommandsStartBatTest"
        Me.ovlAllCommandsStartBatTest.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsStartBatTest.TabIndex = 3
        Me.ovlAllCommandsStartBatTest.Value = ""
        '
        'ovlAllCommandsStopTest
        '
        Me.ovlAllCommandsStopTest.Location = New System.Drawing.Point(220, 50)
        Me.ovlAllCommandsStopTest.Name = "ovlAllCommandsStopTest"
        Me.ovlAllCommandsStopTest.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsStopTest.TabIndex = 4
        Me.ovlAllCommandsStopTest.Value = ""
        '
        'ovlAllCommandsRequestStatus
        '
        Me.ovlAllCommandsRequestStatus.Location = New System.Drawing.Point(326, 50)
        Me.ovlAllCommandsRequestStatus.Name = "ovlAllCommandsRequestStatus"
        Me.ovlAllCommandsRequestStatus.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsRequestStatus.TabIndex = 5
        Me.ovlAllCommandsRequestStatus.Value = ""
        '
        'ovlAllCommandsForcedEmergency
        '
        Me.ovlAllCommandsForcedEmergency.Location = New System.Drawing.Point(432, 50)
        Me.ovlAllCommandsForcedEmergency.Name = "ovlAllCommandsForcedEmergency"
        Me.ovlAllCommandsForcedEmergency.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsForcedEmergency.TabIndex = 6
        Me.ovlAllCommandsForcedEmergency.Value = ""
        Me.ovlAllCommandsForcedEmergency.ValueName = "Forced emergency"
        '
        'ovlAllCommandsResetFaults
        '
        Me.ovlAllCommandsResetFaults.Location = New System.Drawing.Point(538, 50)
        Me.ovlAllCommandsResetFaults.Name = "ovlAllCommandsResetFaults"
        Me.ovlAllCommandsResetFaults.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsResetFaults.TabIndex = 7
        Me.ovlAllCommandsResetFaults.Value = ""
        '
        'ovlAllCommandsInihibitLuminairy
        '
        Me.ovlAllCommandsInihibitLuminairy.Location = New System.Drawing.Point(644, 50)
        Me.ovlAllCommandsInihibitLuminairy.Name = "ovlAllCommandsInihibitLuminairy"
        Me.ovlAllCommandsInihibitLuminairy.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsInihibitLuminairy.TabIndex = 8
        Me.ovlAllCommandsInihibitLuminairy.Value = ""
        '
        'ovlAllCommandsCloseLamp
        '
        Me.ovlAllCommandsCloseLamp.Location = New System.Drawing.Point(750, 50)
        Me.ovlAllCommandsCloseLamp.Name = "ovlAllCommandsCloseLamp"
        Me.ovlAllCommandsCloseLamp.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsCloseLamp.TabIndex = 9
        Me.ovlAllCommandsCloseLamp.Value = ""
        '
        'ovlAllCommandsResetSoftware
        '
        Me.ovlAllCommandsResetSoftware.Location = New System.Drawing.Point(8, 146)
        Me.ovlAllCommandsResetSoftware.Name = "ovlAllCommandsResetSoftware"
        Me.ovlAllCommandsResetSoftware.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsResetSoftware.TabIndex = 10
        Me.ovlAllCommandsResetSoftware.Value = ""
        '
        'ovlAllCommandsDaliStartIdentification
        '
        Me.ovlAllCommandsDaliStartIdentification.Location = New System.Drawing.Point(114, 146)
        Me.ovlAllCommandsDaliStartIdentification.Name = "ovlAllCommandsDaliStartIdentification"
        Me.ovlAllCommandsDaliStartIdentification.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsDaliStartIdentification.TabIndex = 11
        Me.ovlAllCommandsDaliStartIdentification.Value = ""
        '
        'ovlAllCommandsSetTimeToSend
        '
        Me.ovlAllCommandsSetTimeToSend.Location = New System.Drawing.Point(220, 146)
        Me.ovlAllCommandsSetTimeToSend.Name = "ovlAllCommandsSetTimeToSend"
        Me.ovlAllCommandsSetTimeToSend.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsSetTimeToSend.TabIndex = 12
        Me.ovlAllCommandsSetTimeToSend.Value = ""
        '
        'ovlAllCommandsCustom
        '
        Me.ovlAllCommandsCustom.Location = New System.Drawing.Point(326, 146)
        Me.ovlAllCommandsCustom.Name = "ovlAllCommandsCustom"
        Me.ovlAllCommandsCustom.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsCustom.TabIndex = 13
        Me.ovlAllCommandsCustom.Value = ""
        Me.ovlAllCommandsCustom.ValueName = "Custom"
        '
        'ovlAllCommandsDimmingLevel0
        '
        Me.ovlAllCommandsDimmingLevel0.Location = New System.Drawing.Point(8, 242)
        Me.ovlAllCommandsDimmingLevel0.Name = "ovlAllCommandsDimmingLevel0"
        Me.ovlAllCommandsDimmingLevel0.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsDimmingLevel0.TabIndex = 14
        Me.ovlAllCommandsDimmingLevel0.Value = ""
        '
        'ovlAllCommandsDimmingLevel20
        '
        Me.ovlAllCommandsDimmingLevel20.Location = New System.Drawing.Point(114, 242)
        Me.ovlAllCommandsDimmingLevel20.Name = "ovlAllCommandsDimmingLevel20"
        Me.ovlAllCommandsDimmingLevel20.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsDimmingLevel20.TabIndex = 15
        Me.ovlAllCommandsDimmingLevel20.Value = ""
        '
        'ovlAllCommandsDimmingLevel40
        '
        Me.ovlAllCommandsDimmingLevel40.Location = New System.Drawing.Point(220, 242)
        Me.ovlAllCommandsDimmingLevel40.Name = "ovlAllCommandsDimmingLevel40"
        Me.ovlAllCommandsDimmingLevel40.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsDimmingLevel40.TabIndex = 16
        Me.ovlAllCommandsDimmingLevel40.Value = ""
        '
        'ovlAllCommandsDimmingLevel60
        '
        Me.ovlAllCommandsDimmingLevel60.Location = New System.Drawing.Point(326, 242)
        Me.ovlAllCommandsDimmingLevel60.Name = "ovlAllCommandsDimmingLevel60"
        Me.ovlAllCommandsDimmingLevel60.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsDimmingLevel60.TabIndex = 17
        Me.ovlAllCommandsDimmingLevel60.Value = ""
        '
        'ovlAllCommandsDimmingLevel80
        '
        Me.ovlAllCommandsDimmingLevel80.Location = New System.Drawing.Point(432, 242)
        Me.ovlAllCommandsDimmingLevel80.Name = "ovlAllCommandsDimmingLevel80"
        Me.ovlAllCommandsDimmingLevel80.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsDimmingLevel80.TabIndex = 18
        Me.ovlAllCommandsDimmingLevel80.Value = ""
        '
        'ovlAllCommandsDimmingLevel100
        '
        Me.ovlAllCommandsDimmingLevel100.Location = New System.Drawing.Point(538, 242)
        Me.ovlAllCommandsDimmingLevel100.Name = "ovlAllCommandsDimmingLevel100"
        Me.ovlAllCommandsDimmingLevel100.Size = New System.Drawing.Size(100, 90)
        Me.ovlAllCommandsDimmingLevel100.TabIndex = 19
        Me.ovlAllCommandsDimmingLevel100.Value = ""
        '
        'tabInfo
        '
        Me.tabInfo.Controls.Add(Me.dbpInfoContainer)
        Me.tabInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.Size = New System.Drawing.Size(866, 499)
        Me.tabInfo.TabIndex = 16
        Me.tabInfo.Text = "Info"
        Me.tabInfo.UseVisualStyleBackColor = True
        '
        'dbpInfoContainer
        '
        Me.dbpInfoContainer.Controls.Add(Me.btnInfoGoBack)
        Me.dbpInfoContainer.Controls.Add(Me.lblTabInfoTitle)
        Me.dbpInfoContainer.Controls.Add(Me.TableLayoutPanel9)
        Me.dbpInfoContainer.Controls.Add(Me.lblInfoNetworkStatus)
        Me.dbpInfoContainer.Controls.Add(Me.picboxNetworkAvailability)
        Me.dbpInfoContainer.Controls.Add(Me.TableLayoutPanel2)
        Me.dbpInfoContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.dbpInfoContainer.Controls.Add(Me.dbpNetworkInterfacesContainer)
        Me.dbpInfoContainer.Controls.Add(Me.dbpCommunicationStatistics)
        Me.dbpInfoContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpInfoContainer.Name = "dbpInfoContainer"
        Me.dbpInfoContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpInfoContainer.TabIndex = 0
        '
        'btnInfoGoBack
        '
        Me.btnInfoGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnInfoGoBack.Name = "btnInfoGoBack"
        Me.btnInfoGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnInfoGoBack.TabIndex = 0
        Me.btnInfoGoBack.UseVisualStyleBackColor = True
        '
        'lblTabInfoTitle
        '
        Me.lblTabInfoTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblTabInfoTitle.Name = "lblTabInfoTitle"
        Me.lblTabInfoTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblTabInfoTitle.TabIndex = 1
        Me.lblTabInfoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.lblInfoSoftwareVersion, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblInfoSoftwareVersionValue, 1, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(8, 50)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(412, 30)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'lblInfoSoftwareVersion
        '
        Me.lblInfoSoftwareVersion.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblInfoSoftwareVersion.Location = New System.Drawing.Point(3, 3)
        Me.lblInfoSoftwareVersion.Name = "lblInfoSoftwareVersion"
        Me.lblInfoSoftwareVersion.Size = New System.Drawing.Size(200, 24)
        Me.lblInfoSoftwareVersion.TabIndex = 0
        '
        'lblInfoSoftwareVersionValue
        '
        Me.lblInfoSoftwareVersionValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblInfoSoftwareVersionValue.Location = New System.Drawing.Point(209, 3)
        Me.lblInfoSoftwareVersionValue.Name = "lblInfoSoftwareVersionValue"
        Me.lblInfoSoftwareVersionValue.Size = New System.Drawing.Size(200, 24)
        Me.lblInfoSoftwareVersionValue.TabIndex = 1
        '
        'lblInfoNetworkStatus
        '
        Me.lblInfoNetworkStatus.Location = New System.Drawing.Point(426, 50)
        Me.lblInfoNetworkStatus.Name = "lblInfoNetworkStatus"
        Me.lblInfoNetworkStatus.Size = New System.Drawing.Size(120, 24)
        Me.lblInfoNetworkStatus.TabIndex = 3
        Me.lblInfoNetworkStatus.Text = "Network status"
        Me.lblInfoNetworkStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxNetworkAvailability
        '
        Me.picboxNetworkAvailability.Location = New System.Drawing.Point(552, 50)
        Me.picboxNetworkAvailability.Name = "picboxNetworkAvailability"
        Me.picboxNetworkAvailability.Size = New System.Drawing.Size(40, 40)
        Me.picboxNetworkAvailability.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxNetworkAvailability.TabIndex = 4
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 356.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblInfoTechInfo, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtoskInfoTechInfoValue, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnInfoTechInfoSet, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 96)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(658, 36)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'lblInfoTechInfo
        '
        Me.lblInfoTechInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblInfoTechInfo.Location = New System.Drawing.Point(3, 3)
        Me.lblInfoTechInfo.Name = "lblInfoTechInfo"
        Me.lblInfoTechInfo.Size = New System.Drawing.Size(200, 28)
        Me.lblInfoTechInfo.TabIndex = 0
        '
        'txtoskInfoTechInfoValue
        '
        Me.txtoskInfoTechInfoValue.Location = New System.Drawing.Point(209, 3)
        Me.txtoskInfoTechInfoValue.Name = "txtoskInfoTechInfoValue"
        Me.txtoskInfoTechInfoValue.Size = New System.Drawing.Size(350, 24)
        Me.txtoskInfoTechInfoValue.TabIndex = 1
        '
        'btnInfoTechInfoSet
        '
        Me.btnInfoTechInfoSet.Location = New System.Drawing.Point(565, 3)
        Me.btnInfoTechInfoSet.Name = "btnInfoTechInfoSet"
        Me.btnInfoTechInfoSet.Size = New System.Drawing.Size(90, 30)
        Me.btnInfoTechInfoSet.TabIndex = 2
        Me.btnInfoTechInfoSet.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 356.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblInfoTechTelephone, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtoskInfoTechTelephoneValue, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnInfoTechTelephoneSet, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 138)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(658, 36)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'lblInfoTechTelephone
        '
        Me.lblInfoTechTelephone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblInfoTechTelephone.Location = New System.Drawing.Point(3, 3)
        Me.lblInfoTechTelephone.Name = "lblInfoTechTelephone"
        Me.lblInfoTechTelephone.Size = New System.Drawing.Size(200, 28)
        Me.lblInfoTechTelephone.TabIndex = 0
        '
        'txtoskInfoTechTelephoneValue
        '
        Me.txtoskInfoTechTelephoneValue.Location = New System.Drawing.Point(209, 3)
        Me.txtoskInfoTechTelephoneValue.Name = "txtoskInfoTechTelephoneValue"
        Me.txtoskInfoTechTelephoneValue.Size = New System.Drawing.Size(350, 24)
        Me.txtoskInfoTechTelephoneValue.TabIndex = 1
        '
        'btnInfoTechTelephoneSet
        '
        Me.btnInfoTechTelephoneSet.Location = New System.Drawing.Point(565, 3)
        Me.btnInfoTechTelephoneSet.Name = "btnInfoTechTelephoneSet"
        Me.btnInfoTechTelephoneSet.Size = New System.Drawing.Size(90, 30)
        Me.btnInfoTechTelephoneSet.TabIndex = 2
        Me.btnInfoTechTelephoneSet.UseVisualStyleBackColor = True
        '
        'dbpNetworkInterfacesContainer
        '
        Me.dbpNetworkInterfacesContainer.Controls.Add(Me.lblInfoNetworkIfsTitle)
        Me.dbpNetworkInterfacesContainer.Controls.Add(Me.DGVnetworkInterfaces)
        Me.dbpNetworkInterfacesContainer.Location = New System.Drawing.Point(8, 180)
        Me.dbpNetworkInterfacesContainer.Name = "dbpNetworkInterfacesContainer"
        Me.dbpNetworkInterfacesContainer.Size = New System.Drawing.Size(565, 196)
        Me.dbpNetworkInterfacesContainer.TabIndex = 7
        '
        'lblInfoNetworkIfsTitle
        '
        Me.lblInfoNetworkIfsTitle.Location = New System.Drawing.Point(4, 4)
        Me.lblInfoNetworkIfsTitle.Name = "lblInfoNetworkIfsTitle"
        Me.lblInfoNetworkIfsTitle.Size = New System.Drawing.Size(400, 24)
        Me.lblInfoNetworkIfsTitle.TabIndex = 0
        Me.lblInfoNetworkIfsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVnetworkInterfaces
        '
        Me.DGVnetworkInterfaces.AllowUserToAddRows = False
        Me.DGVnetworkInterfaces.AllowUserToDeleteRows = False
        Me.DGVnetworkInterfaces.AllowUserToResizeRows = False
        Me.DGVnetworkInterfaces.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVnetworkInterfaces.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVnetworkInterfaces.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ActiveNetIfsName, Me.Col_ActiveNetIfsIP, Me.Col_ActiveNetIfsMac})
        Me.DGVnetworkInterfaces.Location = New System.Drawing.Point(4, 34)
        Me.DGVnetworkInterfaces.MultiSelect = False
        Me.DGVnetworkInterfaces.Name = "DGVnetworkInterfaces"
        Me.DGVnetworkInterfaces.ReadOnly = True
        Me.DGVnetworkInterfaces.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVnetworkInterfaces.Size = New System.Drawing.Size(555, 150)
        Me.DGVnetworkInterfaces.TabIndex = 1
        '
        'Col_ActiveNetIfsName
        '
        Me.Col_ActiveNetIfsName.Name = "Col_ActiveNetIfsName"
        Me.Col_ActiveNetIfsName.ReadOnly = True
        '
        'Col_ActiveNetIfsIP
        '
        Me.Col_ActiveNetIfsIP.Name = "Col_ActiveNetIfsIP"
        Me.Col_ActiveNetIfsIP.ReadOnly = True
        '
        'Col_ActiveNetIfsMac
        '
        Me.Col_ActiveNetIfsMac.Name = "Col_ActiveNetIfsMac"
        Me.Col_ActiveNetIfsMac.ReadOnly = True
        '
        'dbpCommunicationStatistics
        '
        Me.dbpCommunicationStatistics.Controls.Add(Me.Label12)
        Me.dbpCommunicationStatistics.Controls.Add(Me.Label3)
        Me.dbpCommunicationStatistics.Controls.Add(Me.txtGoodPacks)
        Me.dbpCommunicationStatistics.Controls.Add(Me.Label4)
        Me.dbpCommunicationStatistics.Controls.Add(Me.txtBadPacks)
        Me.dbpCommunicationStatistics.Controls.Add(Me.Label9)
        Me.dbpCommunicationStatistics.Controls.Add(Me.txtEventsCount)
        Me.dbpCommunicationStatistics.Controls.Add(Me.Label11)
        Me.dbpCommunicationStatistics.Controls.Add(Me.txtStatusCount)
        Me.dbpCommunicationStatistics.Controls.Add(Me.btnSend)
        Me.dbpCommunicationStatistics.Controls.Add(Me.btnReceive)
        Me.dbpCommunicationStatistics.Controls.Add(Me.OvalShape1)
        Me.dbpCommunicationStatistics.Location = New System.Drawing.Point(579, 180)
        Me.dbpCommunicationStatistics.Name = "dbpCommunicationStatistics"
        Me.dbpCommunicationStatistics.Size = New System.Drawing.Size(270, 196)
        Me.dbpCommunicationStatistics.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(250, 20)
        Me.Label12.TabIndex = 0
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 22)
        Me.Label3.TabIndex = 1
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGoodPacks
        '
        Me.txtGoodPacks.Location = New System.Drawing.Point(138, 28)
        Me.txtGoodPacks.Name = "txtGoodPacks"
        Me.txtGoodPacks.Size = New System.Drawing.Size(100, 22)
        Me.txtGoodPacks.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 22)
        Me.Label4.TabIndex = 3
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBadPacks
        '
        Me.txtBadPacks.Location = New System.Drawing.Point(138, 54)
        Me.txtBadPacks.Name = "txtBadPacks"
        Me.txtBadPacks.Size = New System.Drawing.Size(100, 22)
        Me.txtBadPacks.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(4, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 22)
        Me.Label9.TabIndex = 5
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEventsCount
        '
        Me.txtEventsCount.Location = New System.Drawing.Point(138, 80)
        Me.txtEventsCount.Name = "txtEventsCount"
        Me.txtEventsCount.Size = New System.Drawing.Size(100, 22)
        Me.txtEventsCount.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(130, 22)
        Me.Label11.TabIndex = 7
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStatusCount
        '
        Me.txtStatusCount.Location = New System.Drawing.Point(138, 106)
        Me.txtStatusCount.Name = "txtStatusCount"
        Me.txtStatusCount.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusCount.TabIndex = 8
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(4, 132)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(90, 28)
        Me.btnSend.TabIndex = 9
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnReceive
        '
        Me.btnReceive.Location = New System.Drawing.Point(98, 132)
        Me.btnReceive.Name = "btnReceive"
        Me.btnReceive.Size = New System.Drawing.Size(90, 28)
        Me.btnReceive.TabIndex = 10
        Me.btnReceive.UseVisualStyleBackColor = True
        '
        'OvalShape1
        '
        Me.OvalShape1.Location = New System.Drawing.Point(192, 132)
        Me.OvalShape1.Name = "OvalShape1"
        Me.OvalShape1.Size = New System.Drawing.Size(24, 24)
        Me.OvalShape1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.OvalShape1.TabIndex = 11
        '
        'tabAllFaults
        '
        Me.tabAllFaults.Controls.Add(Me.dbpAllFaultsViewContainer)
        Me.tabAllFaults.Location = New System.Drawing.Point(4, 22)
        Me.tabAllFaults.Name = "tabAllFaults"
        Me.tabAllFaults.Size = New System.Drawing.Size(866, 499)
        Me.tabAllFaults.TabIndex = 17
        Me.tabAllFaults.Text = "All faults"
        Me.tabAllFaults.UseVisualStyleBackColor = True
        '
        'dbpAllFaultsViewContainer
        '
        Me.dbpAllFaultsViewContainer.Controls.Add(Me.dbpAllFaultsContainer)
        Me.dbpAllFaultsViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpAllFaultsViewContainer.Name = "dbpAllFaultsViewContainer"
        Me.dbpAllFaultsViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpAllFaultsViewContainer.TabIndex = 0
        '
        'dbpAllFaultsContainer
        '
        Me.dbpAllFaultsContainer.Controls.Add(Me.btnAllFaultsGoBack)
        Me.dbpAllFaultsContainer.Controls.Add(Me.lblAllFaultsTitle)
        Me.dbpAllFaultsContainer.Controls.Add(Me.btnAllFaultsRegisterLuminaire)
        Me.dbpAllFaultsContainer.Controls.Add(Me.btnAllFaultsRegisterGateway)
        Me.dbpAllFaultsContainer.Controls.Add(Me.dgvAllFaults)
        Me.dbpAllFaultsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpAllFaultsContainer.Name = "dbpAllFaultsContainer"
        Me.dbpAllFaultsContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpAllFaultsContainer.TabIndex = 0
        '
        'btnAllFaultsGoBack
        '
        Me.btnAllFaultsGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnAllFaultsGoBack.Name = "btnAllFaultsGoBack"
        Me.btnAllFaultsGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnAllFaultsGoBack.TabIndex = 0
        Me.btnAllFaultsGoBack.UseVisualStyleBackColor = True
        '
        'lblAllFaultsTitle
        '
        Me.lblAllFaultsTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblAllFaultsTitle.Name = "lblAllFaultsTitle"
        Me.lblAllFaultsTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblAllFaultsTitle.TabIndex = 1
        Me.lblAllFaultsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAllFaultsRegisterLuminaire
        '
        Me.btnAllFaultsRegisterLuminaire.Location = New System.Drawing.Point(8, 50)
        Me.btnAllFaultsRegisterLuminaire.Name = "btnAllFaultsRegisterLuminaire"
        Me.btnAllFaultsRegisterLuminaire.Size = New System.Drawing.Size(200, 34)
        Me.btnAllFaultsRegisterLuminaire.TabIndex = 2
        Me.btnAllFaultsRegisterLuminaire.UseVisualStyleBackColor = True
        '
        'btnAllFaultsRegisterGateway
        '
        Me.btnAllFaultsRegisterGateway.Location = New System.Drawing.Point(260, 50)
        Me.btnAllFaultsRegisterGateway.Name = "btnAllFaultsRegisterGateway"
        Me.btnAllFaultsRegisterGateway.Size = New System.Drawing.Size(200, 34)
        Me.btnAllFaultsRegisterGateway.TabIndex = 3
        Me.btnAllFaultsRegisterGateway.UseVisualStyleBackColor = True
        '
        'dgvAllFaults
        '
        Me.dgvAllFaults.AllowUserToAddRows = False
        Me.dgvAllFaults.AllowUserToDeleteRows = False
        Me.dgvAllFaults.AllowUserToResizeRows = False
        Me.dgvAllFaults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAllFaults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAllFaults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAllFaults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_FaultsAddress, Me.Col_FaultsName, Me.Col_FaultsSource, Me.Col_FaultsDescription, Me.ParentGateway})
        Me.dgvAllFaults.Location = New System.Drawing.Point(8, 90)
        Me.dgvAllFaults.MultiSelect = False
        Me.dgvAllFaults.Name = "dgvAllFaults"
        Me.dgvAllFaults.ReadOnly = True
        Me.dgvAllFaults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAllFaults.Size = New System.Drawing.Size(850, 401)
        Me.dgvAllFaults.TabIndex = 4
        '
        'Col_FaultsAddress
        '
        Me.Col_FaultsAddress.Name = "Col_FaultsAddress"
        Me.Col_FaultsAddress.ReadOnly = True
        '
        'Col_FaultsName
        '
        Me.Col_FaultsName.Name = "Col_FaultsName"
        Me.Col_FaultsName.ReadOnly = True
        '
        'Col_FaultsSource
        '
        Me.Col_FaultsSource.Name = "Col_FaultsSource"
        Me.Col_FaultsSource.ReadOnly = True
        '
        'Col_FaultsDescription
        '
        Me.Col_FaultsDescription.Name = "Col_FaultsDescription"
        Me.Col_FaultsDescription.ReadOnly = True
        '
        'ParentGateway
        '
        Me.ParentGateway.Name = "ParentGateway"
        Me.ParentGateway.ReadOnly = True
        '
        'tabSystemTest
        '
        Me.tabSystemTest.Controls.Add(Me.dbpSystemTestViewContainer)
        Me.tabSystemTest.Location = New System.Drawing.Point(4, 22)
        Me.tabSystemTest.Name = "tabSystemTest"
        Me.tabSystemTest.Size = New System.Drawing.Size(866, 499)
        Me.tabSystemTest.TabIndex = 18
        Me.tabSystemTest.Text = "System test"
        Me.tabSystemTest.UseVisualStyleBackColor = True
        '
        'dbpSystemTestViewContainer
        '
        Me.dbpSystemTestViewContainer.Controls.Add(Me.btnSystemTestGoBack)
        Me.dbpSystemTestViewContainer.Controls.Add(Me.lblSystemTestTitle)
        Me.dbpSystemTestViewContainer.Controls.Add(Me.lblSystemTestCountdown)
        Me.dbpSystemTestViewContainer.Controls.Add(Me.btnSystemTestLampTestCancel)
        Me.dbpSystemTestViewContainer.Controls.Add(Me.DoubleBufferedPanel3)
        Me.dbpSystemTestViewContainer.Controls.Add(Me.dbpLampTestViewContainer)
        Me.dbpSystemTestViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSystemTestViewContainer.Name = "dbpSystemTestViewContainer"
        Me.dbpSystemTestViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpSystemTestViewContainer.TabIndex = 0
        '
        'btnSystemTestGoBack
        '
        Me.btnSystemTestGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnSystemTestGoBack.Name = "btnSystemTestGoBack"
        Me.btnSystemTestGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnSystemTestGoBack.TabIndex = 0
        Me.btnSystemTestGoBack.UseVisualStyleBackColor = True
        '
        'lblSystemTestTitle
        '
        Me.lblSystemTestTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblSystemTestTitle.Name = "lblSystemTestTitle"
        Me.lblSystemTestTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblSystemTestTitle.TabIndex = 1
        Me.lblSystemTestTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemTestCountdown
        '
        Me.lblSystemTestCountdown.Location = New System.Drawing.Point(510, 8)
        Me.lblSystemTestCountdown.Name = "lblSystemTestCountdown"
        Me.lblSystemTestCountdown.Size = New System.Drawing.Size(150, 30)
        Me.lblSystemTestCountdown.TabIndex = 2
        Me.lblSystemTestCountdown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSystemTestLampTestCancel
        '
        Me.btnSystemTestLampTestCancel.Location = New System.Drawing.Point(666, 8)
        Me.btnSystemTestLampTestCancel.Name = "btnSystemTestLampTestCancel"
        Me.btnSystemTestLampTestCancel.Size = New System.Drawing.Size(140, 34)
        Me.btnSystemTestLampTestCancel.TabIndex = 3
        Me.btnSystemTestLampTestCancel.Text = "Cancel"
        Me.btnSystemTestLampTestCancel.UseVisualStyleBackColor = True
        '
        'DoubleBufferedPanel3
        '
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestAllPoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestOnlinePoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestOfflinePoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestInTestPoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestInEmergencyPoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestInForcedEmergencyPoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestAnyFaultPoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestLampFaultPoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestBatteryFaultPoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestNotFullyChargedPoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestLampTestMadePoints)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestUIDsSentStatusCount)
        Me.DoubleBufferedPanel3.Controls.Add(Me.ovlSystemTestAllStatusRXcount)
        Me.DoubleBufferedPanel3.Location = New System.Drawing.Point(8, 50)
        Me.DoubleBufferedPanel3.Name = "DoubleBufferedPanel3"
        Me.DoubleBufferedPanel3.Size = New System.Drawing.Size(716, 174)
        Me.DoubleBufferedPanel3.TabIndex = 4
        '
        'ovlSystemTestAllPoints
        '
        Me.ovlSystemTestAllPoints.Location = New System.Drawing.Point(4, 4)
        Me.ovlSystemTestAllPoints.Name = "ovlSystemTestAllPoints"
        Me.ovlSystemTestAllPoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestAllPoints.TabIndex = 0
        Me.ovlSystemTestAllPoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestOnlinePoints
        '
        Me.ovlSystemTestOnlinePoints.Location = New System.Drawing.Point(106, 4)
        Me.ovlSystemTestOnlinePoints.Name = "ovlSystemTestOnlinePoints"
        Me.ovlSystemTestOnlinePoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestOnlinePoints.TabIndex = 1
        Me.ovlSystemTestOnlinePoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestOfflinePoints
        '
        Me.ovlSystemTestOfflinePoints.Location = New System.Drawing.Point(208, 4)
        Me.ovlSystemTestOfflinePoints.Name = "ovlSystemTestOfflinePoints"
        Me.ovlSystemTestOfflinePoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestOfflinePoints.TabIndex = 2
        Me.ovlSystemTestOfflinePoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestInTestPoints
        '
        Me.ovlSystemTestInTestPoints.Location = New System.Drawing.Point(310, 4)
        Me.ovlSystemTestInTestPoints.Name = "ovlSystemTestInTestPoints"
        Me.ovlSystemTestInTestPoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestInTestPoints.TabIndex = 3
        Me.ovlSystemTestInTestPoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestInEmergencyPoints
        '
        Me.ovlSystemTestInEmergencyPoints.Location = New System.Drawing.Point(412, 4)
        Me.ovlSystemTestInEmergencyPoints.Name = "ovlSystemTestInEmergencyPoints"
        Me.ovlSystemTestInEmergencyPoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestInEmergencyPoints.TabIndex = 4
        Me.ovlSystemTestInEmergencyPoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestInForcedEmergencyPoints
        '
        Me.ovlSystemTestInForcedEmergencyPoints.Location = New System.Drawing.Point(514, 4)
        Me.ovlSystemTestInForcedEmergencyPoints.Name = "ovlSystemTestInForcedEmergencyPoints"
        Me.ovlSystemTestInForcedEmergencyPoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestInForcedEmergencyPoints.TabIndex = 5
        Me.ovlSystemTestInForcedEmergencyPoints.Value = ""
        Me.ovlSystemTestInForcedEmergencyPoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        Me.ovlSystemTestInForcedEmergencyPoints.ValueName = "In forced emergency"
        '
        'ovlSystemTestAnyFaultPoints
        '
        Me.ovlSystemTestAnyFaultPoints.Location = New System.Drawing.Point(616, 4)
        Me.ovlSystemTestAnyFaultPoints.Name = "ovlSystemTestAnyFaultPoints"
        Me.ovlSystemTestAnyFaultPoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestAnyFaultPoints.TabIndex = 6
        Me.ovlSystemTestAnyFaultPoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestLampFaultPoints
        '
        Me.ovlSystemTestLampFaultPoints.Location = New System.Drawing.Point(4, 90)
        Me.ovlSystemTestLampFaultPoints.Name = "ovlSystemTestLampFaultPoints"
        Me.ovlSystemTestLampFaultPoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestLampFaultPoints.TabIndex = 7
        Me.ovlSystemTestLampFaultPoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestBatteryFaultPoints
        '
        Me.ovlSystemTestBatteryFaultPoints.Location = New System.Drawing.Point(106, 90)
        Me.ovlSystemTestBatteryFaultPoints.Name = "ovlSystemTestBatteryFaultPoints"
        Me.ovlSystemTestBatteryFaultPoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestBatteryFaultPoints.TabIndex = 8
        Me.ovlSystemTestBatteryFaultPoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestNotFullyChargedPoints
        '
        Me.ovlSystemTestNotFullyChargedPoints.Location = New System.Drawing.Point(208, 90)
        Me.ovlSystemTestNotFullyChargedPoints.Name = "ovlSystemTestNotFullyChargedPoints"
        Me.ovlSystemTestNotFullyChargedPoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestNotFullyChargedPoints.TabIndex = 9
        Me.ovlSystemTestNotFullyChargedPoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestLampTestMadePoints
        '
        Me.ovlSystemTestLampTestMadePoints.Location = New System.Drawing.Point(310, 90)
        Me.ovlSystemTestLampTestMadePoints.Name = "ovlSystemTestLampTestMadePoints"
        Me.ovlSystemTestLampTestMadePoints.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestLampTestMadePoints.TabIndex = 10
        Me.ovlSystemTestLampTestMadePoints.Value = ""
        Me.ovlSystemTestLampTestMadePoints.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        '
        'ovlSystemTestUIDsSentStatusCount
        '
        Me.ovlSystemTestUIDsSentStatusCount.Location = New System.Drawing.Point(412, 90)
        Me.ovlSystemTestUIDsSentStatusCount.Name = "ovlSystemTestUIDsSentStatusCount"
        Me.ovlSystemTestUIDsSentStatusCount.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestUIDsSentStatusCount.TabIndex = 11
        Me.ovlSystemTestUIDsSentStatusCount.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        Me.ovlSystemTestUIDsSentStatusCount.ValueName = "UIDs sent status"
        '
        'ovlSystemTestAllStatusRXcount
        '
        Me.ovlSystemTestAllStatusRXcount.Location = New System.Drawing.Point(514, 90)
        Me.ovlSystemTestAllStatusRXcount.Name = "ovlSystemTestAllStatusRXcount"
        Me.ovlSystemTestAllStatusRXcount.Size = New System.Drawing.Size(96, 80)
        Me.ovlSystemTestAllStatusRXcount.TabIndex = 12
        Me.ovlSystemTestAllStatusRXcount.ValueFont = New System.Drawing.Font("Tahoma", 20.25!)
        Me.ovlSystemTestAllStatusRXcount.ValueName = "Status received"
        '
        'dbpLampTestViewContainer
        '
        Me.dbpLampTestViewContainer.Controls.Add(Me.lblSystemTestTxStartTestCounter)
        Me.dbpLampTestViewContainer.Controls.Add(Me.picboxSystemTestTxStartTestCmd)
        Me.dbpLampTestViewContainer.Controls.Add(Me.lblLampTestTxStartLampTestCounterValue)
        Me.dbpLampTestViewContainer.Controls.Add(Me.lblSystemTestUIDsSentStatus)
        Me.dbpLampTestViewContainer.Controls.Add(Me.lblSystemTestTxStopTestCounter)
        Me.dbpLampTestViewContainer.Controls.Add(Me.picboxSystemTestTxStopTestCmd)
        Me.dbpLampTestViewContainer.Controls.Add(Me.lblLampTestTxStopTestCounterValue)
        Me.dbpLampTestViewContainer.Controls.Add(Me.lbSystemTestUIDsSentStatus)
        Me.dbpLampTestViewContainer.Location = New System.Drawing.Point(8, 230)
        Me.dbpLampTestViewContainer.Name = "dbpLampTestViewContainer"
        Me.dbpLampTestViewContainer.Size = New System.Drawing.Size(659, 167)
        Me.dbpLampTestViewContainer.TabIndex = 5
        '
        'lblSystemTestTxStartTestCounter
        '
        Me.lblSystemTestTxStartTestCounter.Location = New System.Drawing.Point(4, 4)
        Me.lblSystemTestTxStartTestCounter.Name = "lblSystemTestTxStartTestCounter"
        Me.lblSystemTestTxStartTestCounter.Size = New System.Drawing.Size(220, 24)
        Me.lblSystemTestTxStartTestCounter.TabIndex = 0
        Me.lblSystemTestTxStartTestCounter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxSystemTestTxStartTestCmd
        '
        Me.picboxSystemTestTxStartTestCmd.Location = New System.Drawing.Point(230, 4)
        Me.picboxSystemTestTxStartTestCmd.Name = "picboxSystemTestTxStartTestCmd"
        Me.picboxSystemTestTxStartTestCmd.Size = New System.Drawing.Size(33, 33)
        Me.picboxSystemTestTxStartTestCmd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxSystemTestTxStartTestCmd.TabIndex = 1
        '
        'lblLampTestTxStartLampTestCounterValue
        '
        Me.lblLampTestTxStartLampTestCounterValue.Location = New System.Drawing.Point(269, 4)
        Me.lblLampTestTxStartLampTestCounterValue.Name = "lblLampTestTxStartLampTestCounterValue"
        Me.lblLampTestTxStartLampTestCounterValue.Size = New System.Drawing.Size(80, 24)
        Me.lblLampTestTxStartLampTestCounterValue.TabIndex = 2
        Me.lblLampTestTxStartLampTestCounterValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemTestUIDsSentStatus
        '
        Me.lblSystemTestUIDsSentStatus.Location = New System.Drawing.Point(355, 4)
        Me.lblSystemTestUIDsSentStatus.Name = "lblSystemTestUIDsSentStatus"
        Me.lblSystemTestUIDsSentStatus.Size = New System.Drawing.Size(300, 24)
        Me.lblSystemTestUIDsSentStatus.TabIndex = 3
        Me.lblSystemTestUIDsSentStatus.Text = "UIDs that sent status"
        Me.lblSystemTestUIDsSentStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemTestTxStopTestCounter
        '
        Me.lblSystemTestTxStopTestCounter.Location = New System.Drawing.Point(4, 43)
        Me.lblSystemTestTxStopTestCounter.Name = "lblSystemTestTxStopTestCounter"
        Me.lblSystemTestTxStopTestCounter.Size = New System.Drawing.Size(220, 24)
        Me.lblSystemTestTxStopTestCounter.TabIndex = 4
        Me.lblSystemTestTxStopTestCounter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxSystemTestTxStopTestCmd
        '
        Me.picboxSystemTestTxStopTestCmd.Location = New System.Drawing.Point(230, 43)
        Me.picboxSystemTestTxStopTestCmd.Name = "picboxSystemTestTxStopTestCmd"
        Me.picboxSystemTestTxStopTestCmd.Size = New System.Drawing.Size(33, 33)
        Me.picboxSystemTestTxStopTestCmd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxSystemTestTxStopTestCmd.TabIndex = 5
        '
        'lblLampTestTxStopTestCounterValue
        '
        Me.lblLampTestTxStopTestCounterValue.Location = New System.Drawing.Point(269, 43)
        Me.lblLampTestTxStopTestCounterValue.Name = "lblLampTestTxStopTestCounterValue"
        Me.lblLampTestTxStopTestCounterValue.Size = New System.Drawing.Size(80, 24)
        Me.lblLampTestTxStopTestCounterValue.TabIndex = 6
        Me.lblLampTestTxStopTestCounterValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbSystemTestUIDsSentStatus
        '
        Me.lbSystemTestUIDsSentStatus.FormattingEnabled = True
        Me.lbSystemTestUIDsSentStatus.Location = New System.Drawing.Point(355, 43)
        Me.lbSystemTestUIDsSentStatus.Name = "lbSystemTestUIDsSentStatus"
        Me.lbSystemTestUIDsSentStatus.Size = New System.Drawing.Size(300, 120)
        Me.lbSystemTestUIDsSentStatus.TabIndex = 7
        Me.lbSystemTestUIDsSentStatus.Visible = False
        '
        'tabAutoDetection
        '
        Me.tabAutoDetection.Controls.Add(Me.dbpAutoDetectionViewContainer)
        Me.tabAutoDetection.Location = New System.Drawing.Point(4, 22)
        Me.tabAutoDetection.Name = "tabAutoDetection"
        Me.tabAutoDetection.Size = New System.Drawing.Size(866, 499)
        Me.tabAutoDetection.TabIndex = 19
        Me.tabAutoDetection.Text = "Auto detection"
        Me.tabAutoDetection.UseVisualStyleBackColor = True
        '
        'dbpAutoDetectionViewContainer
        '
        Me.dbpAutoDetectionViewContainer.Controls.Add(Me.dbpAutoDetectionContainer)
        Me.dbpAutoDetectionViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpAutoDetectionViewContainer.Name = "dbpAutoDetectionViewContainer"
        Me.dbpAutoDetectionViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpAutoDetectionViewContainer.TabIndex = 0
        '
        'dbpAutoDetectionContainer
        '
        Me.dbpAutoDetectionContainer.Controls.Add(Me.btnAutoDetectionGoBack)
        Me.dbpAutoDetectionContainer.Controls.Add(Me.lblAutoDetectionTitle)
        Me.dbpAutoDetectionContainer.Controls.Add(Me.lblAutoDetectionCountdown)
        Me.dbpAutoDetectionContainer.Controls.Add(Me.lblAutoDetectionListTitle)
        Me.dbpAutoDetectionContainer.Controls.Add(Me.tlpAutoDetectionTotalFound)
        Me.dbpAutoDetectionContainer.Controls.Add(Me.dgvAutoDetected)
        Me.dbpAutoDetectionContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpAutoDetectionContainer.Name = "dbpAutoDetectionContainer"
        Me.dbpAutoDetectionContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpAutoDetectionContainer.TabIndex = 0
        '
        'btnAutoDetectionGoBack
        '
        Me.btnAutoDetectionGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnAutoDetectionGoBack.Name = "btnAutoDetectionGoBack"
        Me.btnAutoDetectionGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnAutoDetectionGoBack.TabIndex = 0
        Me.btnAutoDetectionGoBack.UseVisualStyleBackColor = True
        '
        'lblAutoDetectionTitle
        '
        Me.lblAutoDetectionTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblAutoDetectionTitle.Name = "lblAutoDetectionTitle"
        Me.lblAutoDetectionTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblAutoDetectionTitle.TabIndex = 1
        Me.lblAutoDetectionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAutoDetectionCountdown
        '
        Me.lblAutoDetectionCountdown.Location = New System.Drawing.Point(510, 8)
        Me.lblAutoDetectionCountdown.Name = "lblAutoDetectionCountdown"
        Me.lblAutoDetectionCountdown.Size = New System.Drawing.Size(150, 30)
        Me.lblAutoDetectionCountdown.TabIndex = 2
        Me.lblAutoDetectionCountdown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAutoDetectionListTitle
        '
        Me.lblAutoDetectionListTitle.Location = New System.Drawing.Point(8, 50)
        Me.lblAutoDetectionListTitle.Name = "lblAutoDetectionListTitle"
        Me.lblAutoDetectionListTitle.Size = New System.Drawing.Size(300, 26)
        Me.lblAutoDetectionListTitle.TabIndex = 3
        Me.lblAutoDetectionListTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpAutoDetectionTotalFound
        '
        Me.tlpAutoDetectionTotalFound.ColumnCount = 2
        Me.tlpAutoDetectionTotalFound.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.tlpAutoDetectionTotalFound.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.tlpAutoDetectionTotalFound.Controls.Add(Me.lblAutoDetectionTotalFoundTitle, 0, 0)
        Me.tlpAutoDetectionTotalFound.Controls.Add(Me.lblAutoDetectionTotalFoundValue, 1, 0)
        Me.tlpAutoDetectionTotalFound.Location = New System.Drawing.Point(314, 50)
        Me.tlpAutoDetectionTotalFound.Name = "tlpAutoDetectionTotalFound"
        Me.tlpAutoDetectionTotalFound.RowCount = 1
        Me.tlpAutoDetectionTotalFound.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpAutoDetectionTotalFound.Size = New System.Drawing.Size(222, 30)
        Me.tlpAutoDetectionTotalFound.TabIndex = 4
        '
        'lblAutoDetectionTotalFoundTitle
        '
        Me.lblAutoDetectionTotalFoundTitle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAutoDetectionTotalFoundTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblAutoDetectionTotalFoundTitle.Name = "lblAutoDetectionTotalFoundTitle"
        Me.lblAutoDetectionTotalFoundTitle.Size = New System.Drawing.Size(150, 24)
        Me.lblAutoDetectionTotalFoundTitle.TabIndex = 0
        '
        'lblAutoDetectionTotalFoundValue
        '
        Me.lblAutoDetectionTotalFoundValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAutoDetectionTotalFoundValue.Location = New System.Drawing.Point(159, 3)
        Me.lblAutoDetectionTotalFoundValue.Name = "lblAutoDetectionTotalFoundValue"
        Me.lblAutoDetectionTotalFoundValue.Size = New System.Drawing.Size(60, 24)
        Me.lblAutoDetectionTotalFoundValue.TabIndex = 1
        '
        'dgvAutoDetected
        '
        Me.dgvAutoDetected.AllowUserToAddRows = False
        Me.dgvAutoDetected.AllowUserToDeleteRows = False
        Me.dgvAutoDetected.AllowUserToResizeRows = False
        Me.dgvAutoDetected.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAutoDetected.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAutoDetected.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAutoDetected.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_AutoDetectedName, Me.Col_AutoDetectedType, Me.Col_AutoDetectedModel})
        Me.dgvAutoDetected.Location = New System.Drawing.Point(8, 86)
        Me.dgvAutoDetected.MultiSelect = False
        Me.dgvAutoDetected.Name = "dgvAutoDetected"
        Me.dgvAutoDetected.ReadOnly = True
        Me.dgvAutoDetected.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAutoDetected.Size = New System.Drawing.Size(850, 405)
        Me.dgvAutoDetected.TabIndex = 5
        '
        'Col_AutoDetectedName
        '
        Me.Col_AutoDetectedName.Name = "Col_AutoDetectedName"
        Me.Col_AutoDetectedName.ReadOnly = True
        '
        'Col_AutoDetectedType
        '
        Me.Col_AutoDetectedType.Name = "Col_AutoDetectedType"
        Me.Col_AutoDetectedType.ReadOnly = True
        '
        'Col_AutoDetectedModel
        '
        Me.Col_AutoDetectedModel.Name = "Col_AutoDetectedModel"
        Me.Col_AutoDetectedModel.ReadOnly = True
        '
        'tabOtherOptions
        '
        Me.tabOtherOptions.Controls.Add(Me.dbpOtherOptionsViewContainer)
        Me.tabOtherOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabOtherOptions.Name = "tabOtherOptions"
        Me.tabOtherOptions.Size = New System.Drawing.Size(866, 499)
        Me.tabOtherOptions.TabIndex = 20
        Me.tabOtherOptions.Text = "Other options"
        Me.tabOtherOptions.UseVisualStyleBackColor = True
        '
        'dbpOtherOptionsViewContainer
        '
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.btnOtherOptionsGoBack)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.lblOtherOptionsTitle)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsAddPoint)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsAutoDetection)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsInstallWizard)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsImportNamingFile)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsExportNamingFile)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsResetEntitiesStatus)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsPrintReport)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsExportLogfilesToUSB)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsCheck4Update)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsConfigureIpGateway)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsMultifuncDevices)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsManualInstallTool)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsRssiTest)
        Me.dbpOtherOptionsViewContainer.Controls.Add(Me.ovlOtherOptsSpectrumAnalysis)
        Me.dbpOtherOptionsViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpOtherOptionsViewContainer.Name = "dbpOtherOptionsViewContainer"
        Me.dbpOtherOptionsViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpOtherOptionsViewContainer.TabIndex = 0
        '
        'btnOtherOptionsGoBack
        '
        Me.btnOtherOptionsGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnOtherOptionsGoBack.Name = "btnOtherOptionsGoBack"
        Me.btnOtherOptionsGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnOtherOptionsGoBack.TabIndex = 0
        Me.btnOtherOptionsGoBack.UseVisualStyleBackColor = True
        '
        'lblOtherOptionsTitle
        '
        Me.lblOtherOptionsTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblOtherOptionsTitle.Name = "lblOtherOptionsTitle"
        Me.lblOtherOptionsTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblOtherOptionsTitle.TabIndex = 1
        Me.lblOtherOptionsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlOtherOptsAddPoint
        '
        Me.ovlOtherOptsAddPoint.Location = New System.Drawing.Point(8, 50)
        Me.ovlOtherOptsAddPoint.Name = "ovlOtherOptsAddPoint"
        Me.ovlOtherOptsAddPoint.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsAddPoint.TabIndex = 2
        Me.ovlOtherOptsAddPoint.Value = ""
        '
        'ovlOtherOptsAutoDetection
        '
        Me.ovlOtherOptsAutoDetection.Location = New System.Drawing.Point(124, 50)
        Me.ovlOtherOptsAutoDetection.Name = "ovlOtherOptsAutoDetection"
        Me.ovlOtherOptsAutoDetection.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsAutoDetection.TabIndex = 3
        Me.ovlOtherOptsAutoDetection.Value = ""
        '
        'ovlOtherOptsInstallWizard
        '
        Me.ovlOtherOptsInstallWizard.Location = New System.Drawing.Point(240, 50)
        Me.ovlOtherOptsInstallWizard.Name = "ovlOtherOptsInstallWizard"
        Me.ovlOtherOptsInstallWizard.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsInstallWizard.TabIndex = 4
        Me.ovlOtherOptsInstallWizard.Value = ""
        '
        'ovlOtherOptsImportNamingFile
        '
        Me.ovlOtherOptsImportNamingFile.Location = New System.Drawing.Point(356, 50)
        Me.ovlOtherOptsImportNamingFile.Name = "ovlOtherOptsImportNamingFile"
        Me.ovlOtherOptsImportNamingFile.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsImportNamingFile.TabIndex = 5
        Me.ovlOtherOptsImportNamingFile.Value = ""
        '
        'ovlOtherOptsExportNamingFile
        '
        Me.ovlOtherOptsExportNamingFile.Location = New System.Drawing.Point(472, 50)
        Me.ovlOtherOptsExportNamingFile.Name = "ovlOtherOptsExportNamingFile"
        Me.ovlOtherOptsExportNamingFile.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsExportNamingFile.TabIndex = 6
        Me.ovlOtherOptsExportNamingFile.Value = ""
        '
        'ovlOtherOptsResetEntitiesStatus
        '
        Me.ovlOtherOptsResetEntitiesStatus.Location = New System.Drawing.Point(588, 50)
        Me.ovlOtherOptsResetEntitiesStatus.Name = "ovlOtherOptsResetEntitiesStatus"
        Me.ovlOtherOptsResetEntitiesStatus.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsResetEntitiesStatus.TabIndex = 7
        Me.ovlOtherOptsResetEntitiesStatus.Value = ""
        '
        'ovlOtherOptsPrintReport
        '
        Me.ovlOtherOptsPrintReport.Location = New System.Drawing.Point(704, 50)
        Me.ovlOtherOptsPrintReport.Name = "ovlOtherOptsPrintReport"
        Me.ovlOtherOptsPrintReport.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsPrintReport.TabIndex = 8
        Me.ovlOtherOptsPrintReport.Value = ""
        '
        'ovlOtherOptsExportLogfilesToUSB
        '
        Me.ovlOtherOptsExportLogfilesToUSB.Location = New System.Drawing.Point(8, 156)
        Me.ovlOtherOptsExportLogfilesToUSB.Name = "ovlOtherOptsExportLogfilesToUSB"
        Me.ovlOtherOptsExportLogfilesToUSB.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsExportLogfilesToUSB.TabIndex = 9
        Me.ovlOtherOptsExportLogfilesToUSB.Value = ""
        '
        'ovlOtherOptsCheck4Update
        '
        Me.ovlOtherOptsCheck4Update.Location = New System.Drawing.Point(124, 156)
        Me.ovlOtherOptsCheck4Update.Name = "ovlOtherOptsCheck4Update"
        Me.ovlOtherOptsCheck4Update.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsCheck4Update.TabIndex = 10
        Me.ovlOtherOptsCheck4Update.Value = ""
        '
        'ovlOtherOptsConfigureIpGateway
        '
        Me.ovlOtherOptsConfigureIpGateway.Location = New System.Drawing.Point(240, 156)
        Me.ovlOtherOptsConfigureIpGateway.Name = "ovlOtherOptsConfigureIpGateway"
        Me.ovlOtherOptsConfigureIpGateway.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsConfigureIpGateway.TabIndex = 11
        Me.ovlOtherOptsConfigureIpGateway.Value = ""
        '
        'ovlOtherOptsMultifuncDevices
        '
        Me.ovlOtherOptsMultifuncDevices.Location = New System.Drawing.Point(356, 156)
        Me.ovlOtherOptsMultifuncDevices.Name = "ovlOtherOptsMultifuncDevices"
        Me.ovlOtherOptsMultifuncDevices.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsMultifuncDevices.TabIndex = 12
        Me.ovlOtherOptsMultifuncDevices.Value = ""
        '
        'ovlOtherOptsManualInstallTool
        '
        Me.ovlOtherOptsManualInstallTool.Location = New System.Drawing.Point(472, 156)
        Me.ovlOtherOptsManualInstallTool.Name = "ovlOtherOptsManualInstallTool"
        Me.ovlOtherOptsManualInstallTool.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsManualInstallTool.TabIndex = 13
        Me.ovlOtherOptsManualInstallTool.Value = ""
        '
        'ovlOtherOptsRssiTest
        '
        Me.ovlOtherOptsRssiTest.Location = New System.Drawing.Point(588, 156)
        Me.ovlOtherOptsRssiTest.Name = "ovlOtherOptsRssiTest"
        Me.ovlOtherOptsRssiTest.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsRssiTest.TabIndex = 14
        Me.ovlOtherOptsRssiTest.Value = ""
        '
        'ovlOtherOptsSpectrumAnalysis
        '
        Me.ovlOtherOptsSpectrumAnalysis.Location = New System.Drawing.Point(704, 156)
        Me.ovlOtherOptsSpectrumAnalysis.Name = "ovlOtherOptsSpectrumAnalysis"
        Me.ovlOtherOptsSpectrumAnalysis.Size = New System.Drawing.Size(110, 100)
        Me.ovlOtherOptsSpectrumAnalysis.TabIndex = 15
        Me.ovlOtherOptsSpectrumAnalysis.Value = ""
        '
        'tabOtherDevices
        '
        Me.tabOtherDevices.Controls.Add(Me.dbpOtherDevsContainer)
        Me.tabOtherDevices.Location = New System.Drawing.Point(4, 22)
        Me.tabOtherDevices.Name = "tabOtherDevices"
        Me.tabOtherDevices.Size = New System.Drawing.Size(866, 499)
        Me.tabOtherDevices.TabIndex = 21
        Me.tabOtherDevices.Text = "Other devices"
        Me.tabOtherDevices.UseVisualStyleBackColor = True
        '
        'dbpOtherDevsContainer
        '
        Me.dbpOtherDevsContainer.Controls.Add(Me.dbpOtherDevsAdminTools)
        Me.dbpOtherDevsContainer.Controls.Add(Me.dbpOtherDevsList)
        Me.dbpOtherDevsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpOtherDevsContainer.Name = "dbpOtherDevsContainer"
        Me.dbpOtherDevsContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpOtherDevsContainer.TabIndex = 0
        '
        'dbpOtherDevsAdminTools
        '
        Me.dbpOtherDevsAdminTools.Controls.Add(Me.lblOtherDevicesTitle)
        Me.dbpOtherDevsAdminTools.Controls.Add(Me.ovlOtherDevsAddExtender)
        Me.dbpOtherDevsAdminTools.Controls.Add(Me.ovlOtherDevsEditExtender)
        Me.dbpOtherDevsAdminTools.Controls.Add(Me.ovlOtherDevsDeleteExtender)
        Me.dbpOtherDevsAdminTools.Location = New System.Drawing.Point(15, 5)
        Me.dbpOtherDevsAdminTools.Name = "dbpOtherDevsAdminTools"
        Me.dbpOtherDevsAdminTools.Size = New System.Drawing.Size(830, 128)
        Me.dbpOtherDevsAdminTools.TabIndex = 0
        '
        'lblOtherDevicesTitle
        '
        Me.lblOtherDevicesTitle.Location = New System.Drawing.Point(4, 4)
        Me.lblOtherDevicesTitle.Name = "lblOtherDevicesTitle"
        Me.lblOtherDevicesTitle.Size = New System.Drawing.Size(400, 24)
        Me.lblOtherDevicesTitle.TabIndex = 0
        Me.lblOtherDevicesTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlOtherDevsAddExtender
        '
        Me.ovlOtherDevsAddExtender.Location = New System.Drawing.Point(4, 34)
        Me.ovlOtherDevsAddExtender.Name = "ovlOtherDevsAddExtender"
        Me.ovlOtherDevsAddExtender.Size = New System.Drawing.Size(100, 86)
        Me.ovlOtherDevsAddExtender.TabIndex = 1
        Me.ovlOtherDevsAddExtender.Value = ""
        '
        'ovlOtherDevsEditExtender
        '
        Me.ovlOtherDevsEditExtender.Location = New System.Drawing.Point(110, 34)
        Me.ovlOtherDevsEditExtender.Name = "ovlOtherDevsEditExtender"
        Me.ovlOtherDevsEditExtender.Size = New System.Drawing.Size(100, 86)
        Me.ovlOtherDevsEditExtender.TabIndex = 2
        Me.ovlOtherDevsEditExtender.Value = ""
        '
        'ovlOtherDevsDeleteExtender
        '
        Me.ovlOtherDevsDeleteExtender.Location = New System.Drawing.Point(216, 34)
        Me.ovlOtherDevsDeleteExtender.Name = "ovlOtherDevsDeleteExtender"
        Me.ovlOtherDevsDeleteExtender.Size = New System.Drawing.Size(100, 86)
        Me.ovlOtherDevsDeleteExtender.TabIndex = 3
        Me.ovlOtherDevsDeleteExtender.Value = ""
        '
        'dbpOtherDevsList
        '
        Me.dbpOtherDevsList.Controls.Add(Me.lblOtherDevicesListTitle)
        Me.dbpOtherDevsList.Controls.Add(Me.tlbOtherDevicesSum)
        Me.dbpOtherDevsList.Controls.Add(Me.btnOtherDevsPrint)
        Me.dbpOtherDevsList.Controls.Add(Me.dgvOtherDevices)
        Me.dbpOtherDevsList.Location = New System.Drawing.Point(15, 138)
        Me.dbpOtherDevsList.Name = "dbpOtherDevsList"
        Me.dbpOtherDevsList.Size = New System.Drawing.Size(830, 355)
        Me.dbpOtherDevsList.TabIndex = 1
        '
        'lblOtherDevicesListTitle
        '
        Me.lblOtherDevicesListTitle.Location = New System.Drawing.Point(4, 4)
        Me.lblOtherDevicesListTitle.Name = "lblOtherDevicesListTitle"
        Me.lblOtherDevicesListTitle.Size = New System.Drawing.Size(300, 26)
        Me.lblOtherDevicesListTitle.TabIndex = 0
        Me.lblOtherDevicesListTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlbOtherDevicesSum
        '
        Me.tlbOtherDevicesSum.ColumnCount = 2
        Me.tlbOtherDevicesSum.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.tlbOtherDevicesSum.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.tlbOtherDevicesSum.Controls.Add(Me.lblOtherDevicesSumTitle, 0, 0)
        Me.tlbOtherDevicesSum.Controls.Add(Me.lblOtherDevicesSumValue, 1, 0)
        Me.tlbOtherDevicesSum.Location = New System.Drawing.Point(310, 4)
        Me.tlbOtherDevicesSum.Name = "tlbOtherDevicesSum"
        Me.tlbOtherDevicesSum.RowCount = 1
        Me.tlbOtherDevicesSum.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlbOtherDevicesSum.Size = New System.Drawing.Size(222, 30)
        Me.tlbOtherDevicesSum.TabIndex = 1
        '
        'lblOtherDevicesSumTitle
        '
        Me.lblOtherDevicesSumTitle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOtherDevicesSumTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblOtherDevicesSumTitle.Name = "lblOtherDevicesSumTitle"
        Me.lblOtherDevicesSumTitle.Size = New System.Drawing.Size(150, 24)
        Me.lblOtherDevicesSumTitle.TabIndex = 0
        '
        'lblOtherDevicesSumValue
        '
        Me.lblOtherDevicesSumValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOtherDevicesSumValue.Location = New System.Drawing.Point(159, 3)
        Me.lblOtherDevicesSumValue.Name = "lblOtherDevicesSumValue"
        Me.lblOtherDevicesSumValue.Size = New System.Drawing.Size(60, 24)
        Me.lblOtherDevicesSumValue.TabIndex = 1
        '
        'btnOtherDevsPrint
        '
        Me.btnOtherDevsPrint.Location = New System.Drawing.Point(538, 4)
        Me.btnOtherDevsPrint.Name = "btnOtherDevsPrint"
        Me.btnOtherDevsPrint.Size = New System.Drawing.Size(110, 30)
        Me.btnOtherDevsPrint.TabIndex = 2
        Me.btnOtherDevsPrint.Text = "Print"
        Me.btnOtherDevsPrint.UseVisualStyleBackColor = True
        '
        'dgvOtherDevices
        '
        Me.dgvOtherDevices.AllowUserToAddRows = False
        Me.dgvOtherDevices.AllowUserToDeleteRows = False
        Me.dgvOtherDevices.AllowUserToResizeRows = False
        Me.dgvOtherDevices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOtherDevices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOtherDevices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_OtherDevs_Name, Me.Col_OtherDevs_UID, Me.Col_OtherDevs_Type, Me.Col_OtherDevs_Gateway, Me.Col_OtherDevs_Status, Me.Col_OtherDevs_HopCounter, Me.Col_OtherDevs_RssiLevel, Me.Col_OtherDevs_RC1181_version, Me.Col_OtherDevs_Sid, Me.Col_OtherDevs_Channel, Me.Col_OtherDevs_DeviceVersion, Me.Col_OtherDevs_EventsCounter, Me.Col_OtherDevs_StatusCounter, Me.Col_OtherDevs_Relay1Armed, Me.Col_OtherDevs_Relay2Armed, Me.Col_OtherDevs_Signal1Detected, Me.Col_OtherDevs_Signal2Detected, Me.Col_OtherDevs_VCC_NOK, Me.Col_OtherDevs_Supply_From_DC})
        Me.dgvOtherDevices.Location = New System.Drawing.Point(4, 40)
        Me.dgvOtherDevices.MultiSelect = False
        Me.dgvOtherDevices.Name = "dgvOtherDevices"
        Me.dgvOtherDevices.ReadOnly = True
        Me.dgvOtherDevices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOtherDevices.Size = New System.Drawing.Size(822, 311)
        Me.dgvOtherDevices.TabIndex = 3
        '
        'Col_OtherDevs_Name
        '
        Me.Col_OtherDevs_Name.Name = "Col_OtherDevs_Name"
        Me.Col_OtherDevs_Name.ReadOnly = True
        '
        'Col_OtherDevs_UID
        '
        Me.Col_OtherDevs_UID.HeaderText = "UID"
        Me.Col_OtherDevs_UID.Name = "Col_OtherDevs_UID"
        Me.Col_OtherDevs_UID.ReadOnly = True
        '
        'Col_OtherDevs_Type
        '
        Me.Col_OtherDevs_Type.HeaderText = "Type"
        Me.Col_OtherDevs_Type.Name = "Col_OtherDevs_Type"
        Me.Col_OtherDevs_Type.ReadOnly = True
        '
        'Col_OtherDevs_Gateway
        '
        Me.Col_OtherDevs_Gateway.HeaderText = "Gateway"
        Me.Col_OtherDevs_Gateway.Name = "Col_OtherDevs_Gateway"
        Me.Col_OtherDevs_Gateway.ReadOnly = True
        '
        'Col_OtherDevs_Status
        '
        Me.Col_OtherDevs_Status.Name = "Col_OtherDevs_Status"
        Me.Col_OtherDevs_Status.ReadOnly = True
        '
        'Col_OtherDevs_HopCounter
        '
        Me.Col_OtherDevs_HopCounter.HeaderText = "Hop counter"
        Me.Col_OtherDevs_HopCounter.Name = "Col_OtherDevs_HopCounter"
        Me.Col_OtherDevs_HopCounter.ReadOnly = True
        '
        'Col_OtherDevs_RssiLevel
        '
        Me.Col_OtherDevs_RssiLevel.HeaderText = "RSSI level"
        Me.Col_OtherDevs_RssiLevel.Name = "Col_OtherDevs_RssiLevel"
        Me.Col_OtherDevs_RssiLevel.ReadOnly = True
        '
        'Col_OtherDevs_RC1181_version
        '
        Me.Col_OtherDevs_RC1181_version.Name = "Col_OtherDevs_RC1181_version"
        Me.Col_OtherDevs_RC1181_version.ReadOnly = True
        '
        'Col_OtherDevs_Sid
        '
        Me.Col_OtherDevs_Sid.HeaderText = "Sid"
        Me.Col_OtherDevs_Sid.Name = "Col_OtherDevs_Sid"
        Me.Col_OtherDevs_Sid.ReadOnly = True
        '
        'Col_OtherDevs_Channel
        '
        Me.Col_OtherDevs_Channel.Name = "Col_OtherDevs_Channel"
        Me.Col_OtherDevs_Channel.ReadOnly = True
        '
        'Col_OtherDevs_DeviceVersion
        '
        Me.Col_OtherDevs_DeviceVersion.HeaderText = "Device version"
        Me.Col_OtherDevs_DeviceVersion.Name = "Col_OtherDevs_DeviceVersion"
        Me.Col_OtherDevs_DeviceVersion.ReadOnly = True
        '
        'Col_OtherDevs_EventsCounter
        '
        Me.Col_OtherDevs_EventsCounter.Name = "Col_OtherDevs_EventsCounter"
        Me.Col_OtherDevs_EventsCounter.ReadOnly = True
        '
        'Col_OtherDevs_StatusCounter
        '
        Me.Col_OtherDevs_StatusCounter.Name = "Col_OtherDevs_StatusCounter"
        Me.Col_OtherDevs_StatusCounter.ReadOnly = True
        '
        'Col_OtherDevs_Relay1Armed
        '
        Me.Col_OtherDevs_Relay1Armed.HeaderText = "Relay1 armed"
        Me.Col_OtherDevs_Relay1Armed.Name = "Col_OtherDevs_Relay1Armed"
        Me.Col_OtherDevs_Relay1Armed.ReadOnly = True
        '
        'Col_OtherDevs_Relay2Armed
        '
        Me.Col_OtherDevs_Relay2Armed.HeaderText = "Relay2 armed"
        Me.Col_OtherDevs_Relay2Armed.Name = "Col_OtherDevs_Relay2Armed"
        Me.Col_OtherDevs_Relay2Armed.ReadOnly = True
        '
        'Col_OtherDevs_Signal1Detected
        '
        Me.Col_OtherDevs_Signal1Detected.HeaderText = "Signal1 detected"
        Me.Col_OtherDevs_Signal1Detected.Name = "Col_OtherDevs_Signal1Detected"
        Me.Col_OtherDevs_Signal1Detected.ReadOnly = True
        '
        'Col_OtherDevs_Signal2Detected
        '
        Me.Col_OtherDevs_Signal2Detected.HeaderText = "Signal2 detected"
        Me.Col_OtherDevs_Signal2Detected.Name = "Col_OtherDevs_Signal2Detected"
        Me.Col_OtherDevs_Signal2Detected.ReadOnly = True
        '
        'Col_OtherDevs_VCC_NOK
        '
        Me.Col_OtherDevs_VCC_NOK.HeaderText = "VCC not OK"
        Me.Col_OtherDevs_VCC_NOK.Name = "Col_OtherDevs_VCC_NOK"
        Me.Col_OtherDevs_VCC_NOK.ReadOnly = True
        '
        'Col_OtherDevs_Supply_From_DC
        '
        Me.Col_OtherDevs_Supply_From_DC.HeaderText = "Supply from DC"
        Me.Col_OtherDevs_Supply_From_DC.Name = "Col_OtherDevs_Supply_From_DC"
        Me.Col_OtherDevs_Supply_From_DC.ReadOnly = True
        '
        'tabRSSITester
        '
        Me.tabRSSITester.Controls.Add(Me.dbpRssiTesterContainer)
        Me.tabRSSITester.Location = New System.Drawing.Point(4, 22)
        Me.tabRSSITester.Name = "tabRSSITester"
        Me.tabRSSITester.Size = New System.Drawing.Size(866, 499)
        Me.tabRSSITester.TabIndex = 22
        Me.tabRSSITester.Text = "RSSI tester"
        Me.tabRSSITester.UseVisualStyleBackColor = True
        '
        'dbpRssiTesterContainer
        '
        Me.dbpRssiTesterContainer.Controls.Add(Me.btnRssiTesterGoBack)
        Me.dbpRssiTesterContainer.Controls.Add(Me.lblRssiTesterConfigTitle)
        Me.dbpRssiTesterContainer.Controls.Add(Me.lblRssiTesterSelectDevice)
        Me.dbpRssiTesterContainer.Controls.Add(Me.cboxRssiTesterSelectDevice)
        Me.dbpRssiTesterContainer.Controls.Add(Me.lblRssiTesterConfigSID)
        Me.dbpRssiTesterContainer.Controls.Add(Me.txtoskRssiTesterConfigSID)
        Me.dbpRssiTesterContainer.Controls.Add(Me.lblRssiTesterConfigChannel)
        Me.dbpRssiTesterContainer.Controls.Add(Me.cboxRssiTesterConfigRFChannel)
        Me.dbpRssiTesterContainer.Controls.Add(Me.btnRSSITesterConfigUpdate)
        Me.dbpRssiTesterContainer.Controls.Add(Me.btnRssiTesterConfigDefaultValues)
        Me.dbpRssiTesterContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpRssiTesterContainer.Name = "dbpRssiTesterContainer"
        Me.dbpRssiTesterContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpRssiTesterContainer.TabIndex = 0
        '
        'btnRssiTesterGoBack
        '
        Me.btnRssiTesterGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnRssiTesterGoBack.Name = "btnRssiTesterGoBack"
        Me.btnRssiTesterGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnRssiTesterGoBack.TabIndex = 0
        Me.btnRssiTesterGoBack.UseVisualStyleBackColor = True
        '
        'lblRssiTesterConfigTitle
        '
        Me.lblRssiTesterConfigTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblRssiTesterConfigTitle.Name = "lblRssiTesterConfigTitle"
        Me.lblRssiTesterConfigTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblRssiTesterConfigTitle.TabIndex = 1
        Me.lblRssiTesterConfigTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRssiTesterSelectDevice
        '
        Me.lblRssiTesterSelectDevice.Location = New System.Drawing.Point(8, 50)
        Me.lblRssiTesterSelectDevice.Name = "lblRssiTesterSelectDevice"
        Me.lblRssiTesterSelectDevice.Size = New System.Drawing.Size(160, 24)
        Me.lblRssiTesterSelectDevice.TabIndex = 2
        Me.lblRssiTesterSelectDevice.Text = "Select device"
        Me.lblRssiTesterSelectDevice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxRssiTesterSelectDevice
        '
        Me.cboxRssiTesterSelectDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxRssiTesterSelectDevice.FormattingEnabled = True
        Me.cboxRssiTesterSelectDevice.Location = New System.Drawing.Point(174, 50)
        Me.cboxRssiTesterSelectDevice.Name = "cboxRssiTesterSelectDevice"
        Me.cboxRssiTesterSelectDevice.Size = New System.Drawing.Size(260, 24)
        Me.cboxRssiTesterSelectDevice.TabIndex = 3
        '
        'lblRssiTesterConfigSID
        '
        Me.lblRssiTesterConfigSID.Location = New System.Drawing.Point(8, 80)
        Me.lblRssiTesterConfigSID.Name = "lblRssiTesterConfigSID"
        Me.lblRssiTesterConfigSID.Size = New System.Drawing.Size(160, 24)
        Me.lblRssiTesterConfigSID.TabIndex = 4
        Me.lblRssiTesterConfigSID.Text = "SID"
        Me.lblRssiTesterConfigSID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskRssiTesterConfigSID
        '
        Me.txtoskRssiTesterConfigSID.Location = New System.Drawing.Point(174, 80)
        Me.txtoskRssiTesterConfigSID.Name = "txtoskRssiTesterConfigSID"
        Me.txtoskRssiTesterConfigSID.Size = New System.Drawing.Size(260, 24)
        Me.txtoskRssiTesterConfigSID.TabIndex = 5
        '
        'lblRssiTesterConfigChannel
        '
        Me.lblRssiTesterConfigChannel.Location = New System.Drawing.Point(8, 110)
        Me.lblRssiTesterConfigChannel.Name = "lblRssiTesterConfigChannel"
        Me.lblRssiTesterConfigChannel.Size = New System.Drawing.Size(160, 24)
        Me.lblRssiTesterConfigChannel.TabIndex = 6
        Me.lblRssiTesterConfigChannel.Text = "Channel"
        Me.lblRssiTesterConfigChannel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxRssiTesterConfigRFChannel
        '
        Me.cboxRssiTesterConfigRFChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxRssiTesterConfigRFChannel.FormattingEnabled = True
        Me.cboxRssiTesterConfigRFChannel.Location = New System.Drawing.Point(174, 110)
        Me.cboxRssiTesterConfigRFChannel.Name = "cboxRssiTesterConfigRFChannel"
        Me.cboxRssiTesterConfigRFChannel.Size = New System.Drawing.Size(260, 24)
        Me.cboxRssiTesterConfigRFChannel.TabIndex = 7
        '
        'btnRSSITesterConfigUpdate
        '
        Me.btnRSSITesterConfigUpdate.Location = New System.Drawing.Point(8, 140)
        Me.btnRSSITesterConfigUpdate.Name = "btnRSSITesterConfigUpdate"
        Me.btnRSSITesterConfigUpdate.Size = New System.Drawing.Size(160, 36)
        Me.btnRSSITesterConfigUpdate.TabIndex = 8
        Me.btnRSSITesterConfigUpdate.UseVisualStyleBackColor = True
        '
        'btnRssiTesterConfigDefaultValues
        '
        Me.btnRssiTesterConfigDefaultValues.Location = New System.Drawing.Point(174, 140)
        Me.btnRssiTesterConfigDefaultValues.Name = "btnRssiTesterConfigDefaultValues"
        Me.btnRssiTesterConfigDefaultValues.Size = New System.Drawing.Size(160, 36)
        Me.btnRssiTesterConfigDefaultValues.TabIndex = 9
        Me.btnRssiTesterConfigDefaultValues.UseVisualStyleBackColor = True
        '
        'tabWlessNetConfig
        '
        Me.tabWlessNetConfig.Controls.Add(Me.dbpWlessNetConfigContainer)
        Me.tabWlessNetConfig.Location = New System.Drawing.Point(4, 22)
        Me.tabWlessNetConfig.Name = "tabWlessNetConfig"
        Me.tabWlessNetConfig.Size = New System.Drawing.Size(866, 499)
        Me.tabWlessNetConfig.TabIndex = 23
        Me.tabWlessNetConfig.Text = "Wireless network configuration"
        Me.tabWlessNetConfig.UseVisualStyleBackColor = True
        '
        'dbpWlessNetConfigContainer
        '
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.btnManualNetConfigUpdateProcessGoBack)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.lblManualNetConfigUpdateProcessTitle)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.lblManualNetConfigUpdateSelectDevice)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.cboxManualNetConfigUpdateSelectDevice)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.btnManualNetConfigUpdateProcessScan)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.lblManualNetConfigUpdateProcessFrom)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.lblManualNetConfigUpdateProcessTo)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.lblManualNetConfigUpdateSID_from)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.txtoskManualNetConfigUpdateSID_from)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.lblManualNetConfigUpdateRFChannel_from)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.cboxManualNetConfigUpdateCH_from)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.Label8)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.txtoskManualNetConfigUpdateSID_to)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.Label10)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.cboxManualNetConfigUpdateCH_to)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.Label15)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.txtoskManualNetConfigUpdateNID_from)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.Label14)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.txtoskManualNetConfigUpdateNID_to)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.dgvListManualNetConfigUpdate_from)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.dgvListManualNetConfigUpdate_to)
        Me.dbpWlessNetConfigContainer.Controls.Add(Me.btnManualNetConfigUpdateProcessUpdateSelected)
        Me.dbpWlessNetConfigContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpWlessNetConfigContainer.Name = "dbpWlessNetConfigContainer"
        Me.dbpWlessNetConfigContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpWlessNetConfigContainer.TabIndex = 0
        '
        'btnManualNetConfigUpdateProcessGoBack
        '
        Me.btnManualNetConfigUpdateProcessGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnManualNetConfigUpdateProcessGoBack.Name = "btnManualNetConfigUpdateProcessGoBack"
        Me.btnManualNetConfigUpdateProcessGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnManualNetConfigUpdateProcessGoBack.TabIndex = 0
        Me.btnManualNetConfigUpdateProcessGoBack.UseVisualStyleBackColor = True
        '
        'lblManualNetConfigUpdateProcessTitle
        '
        Me.lblManualNetConfigUpdateProcessTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblManualNetConfigUpdateProcessTitle.Name = "lblManualNetConfigUpdateProcessTitle"
        Me.lblManualNetConfigUpdateProcessTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblManualNetConfigUpdateProcessTitle.TabIndex = 1
        Me.lblManualNetConfigUpdateProcessTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblManualNetConfigUpdateSelectDevice
        '
        Me.lblManualNetConfigUpdateSelectDevice.Location = New System.Drawing.Point(8, 50)
        Me.lblManualNetConfigUpdateSelectDevice.Name = "lblManualNetConfigUpdateSelectDevice"
        Me.lblManualNetConfigUpdateSelectDevice.Size = New System.Drawing.Size(160, 24)
        Me.lblManualNetConfigUpdateSelectDevice.TabIndex = 2
        Me.lblManualNetConfigUpdateSelectDevice.Text = "Select device"
        Me.lblManualNetConfigUpdateSelectDevice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxManualNetConfigUpdateSelectDevice
        '
        Me.cboxManualNetConfigUpdateSelectDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxManualNetConfigUpdateSelectDevice.FormattingEnabled = True
        Me.cboxManualNetConfigUpdateSelectDevice.Location = New System.Drawing.Point(174, 50)
        Me.cboxManualNetConfigUpdateSelectDevice.Name = "cboxManualNetConfigUpdateSelectDevice"
        Me.cboxManualNetConfigUpdateSelectDevice.Size = New System.Drawing.Size(260, 24)
        Me.cboxManualNetConfigUpdateSelectDevice.TabIndex = 3
        '
        'btnManualNetConfigUpdateProcessScan
        '
        Me.btnManualNetConfigUpdateProcessScan.Location = New System.Drawing.Point(440, 50)
        Me.btnManualNetConfigUpdateProcessScan.Name = "btnManualNetConfigUpdateProcessScan"
        Me.btnManualNetConfigUpdateProcessScan.Size = New System.Drawing.Size(150, 32)
        Me.btnManualNetConfigUpdateProcessScan.TabIndex = 4
        Me.btnManualNetConfigUpdateProcessScan.UseVisualStyleBackColor = True
        '
        'lblManualNetConfigUpdateProcessFrom
        '
        Me.lblManualNetConfigUpdateProcessFrom.Location = New System.Drawing.Point(8, 88)
        Me.lblManualNetConfigUpdateProcessFrom.Name = "lblManualNetConfigUpdateProcessFrom"
        Me.lblManualNetConfigUpdateProcessFrom.Size = New System.Drawing.Size(408, 24)
        Me.lblManualNetConfigUpdateProcessFrom.TabIndex = 5
        Me.lblManualNetConfigUpdateProcessFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblManualNetConfigUpdateProcessTo
        '
        Me.lblManualNetConfigUpdateProcessTo.Location = New System.Drawing.Point(422, 88)
        Me.lblManualNetConfigUpdateProcessTo.Name = "lblManualNetConfigUpdateProcessTo"
        Me.lblManualNetConfigUpdateProcessTo.Size = New System.Drawing.Size(408, 24)
        Me.lblManualNetConfigUpdateProcessTo.TabIndex = 6
        Me.lblManualNetConfigUpdateProcessTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblManualNetConfigUpdateSID_from
        '
        Me.lblManualNetConfigUpdateSID_from.Location = New System.Drawing.Point(8, 118)
        Me.lblManualNetConfigUpdateSID_from.Name = "lblManualNetConfigUpdateSID_from"
        Me.lblManualNetConfigUpdateSID_from.Size = New System.Drawing.Size(100, 24)
        Me.lblManualNetConfigUpdateSID_from.TabIndex = 7
        Me.lblManualNetConfigUpdateSID_from.Text = "SID"
        Me.lblManualNetConfigUpdateSID_from.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskManualNetConfigUpdateSID_from
        '
        Me.txtoskManualNetConfigUpdateSID_from.Location = New System.Drawing.Point(114, 118)
        Me.txtoskManualNetConfigUpdateSID_from.Name = "txtoskManualNetConfigUpdateSID_from"
        Me.txtoskManualNetConfigUpdateSID_from.Size = New System.Drawing.Size(120, 24)
        Me.txtoskManualNetConfigUpdateSID_from.TabIndex = 8
        '
        'lblManualNetConfigUpdateRFChannel_from
        '
        Me.lblManualNetConfigUpdateRFChannel_from.Location = New System.Drawing.Point(240, 118)
        Me.lblManualNetConfigUpdateRFChannel_from.Name = "lblManualNetConfigUpdateRFChannel_from"
        Me.lblManualNetConfigUpdateRFChannel_from.Size = New System.Drawing.Size(100, 24)
        Me.lblManualNetConfigUpdateRFChannel_from.TabIndex = 9
        Me.lblManualNetConfigUpdateRFChannel_from.Text = "RF channel"
        Me.lblManualNetConfigUpdateRFChannel_from.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxManualNetConfigUpdateCH_from
        '
        Me.cboxManualNetConfigUpdateCH_from.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxManualNetConfigUpdateCH_from.FormattingEnabled = True
        Me.cboxManualNetConfigUpdateCH_from.Location = New System.Drawing.Point(346, 118)
        Me.cboxManualNetConfigUpdateCH_from.Name = "cboxManualNetConfigUpdateCH_from"
        Me.cboxManualNetConfigUpdateCH_from.Size = New System.Drawing.Size(70, 24)
        Me.cboxManualNetConfigUpdateCH_from.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(422, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 24)
        Me.Label8.TabIndex = 11
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskManualNetConfigUpdateSID_to
        '
        Me.txtoskManualNetConfigUpdateSID_to.Location = New System.Drawing.Point(528, 118)
        Me.txtoskManualNetConfigUpdateSID_to.Name = "txtoskManualNetConfigUpdateSID_to"
        Me.txtoskManualNetConfigUpdateSID_to.Size = New System.Drawing.Size(120, 24)
        Me.txtoskManualNetConfigUpdateSID_to.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(654, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 24)
        Me.Label10.TabIndex = 13
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxManualNetConfigUpdateCH_to
        '
        Me.cboxManualNetConfigUpdateCH_to.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxManualNetConfigUpdateCH_to.FormattingEnabled = True
        Me.cboxManualNetConfigUpdateCH_to.Location = New System.Drawing.Point(760, 118)
        Me.cboxManualNetConfigUpdateCH_to.Name = "cboxManualNetConfigUpdateCH_to"
        Me.cboxManualNetConfigUpdateCH_to.Size = New System.Drawing.Size(70, 24)
        Me.cboxManualNetConfigUpdateCH_to.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 148)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 24)
        Me.Label15.TabIndex = 15
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskManualNetConfigUpdateNID_from
        '
        Me.txtoskManualNetConfigUpdateNID_from.Location = New System.Drawing.Point(114, 148)
        Me.txtoskManualNetConfigUpdateNID_from.Name = "txtoskManualNetConfigUpdateNID_from"
        Me.txtoskManualNetConfigUpdateNID_from.Size = New System.Drawing.Size(120, 24)
        Me.txtoskManualNetConfigUpdateNID_from.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(422, 148)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 24)
        Me.Label14.TabIndex = 17
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtoskManualNetConfigUpdateNID_to
        '
        Me.txtoskManualNetConfigUpdateNID_to.Location = New System.Drawing.Point(528, 148)
        Me.txtoskManualNetConfigUpdateNID_to.Name = "txtoskManualNetConfigUpdateNID_to"
        Me.txtoskManualNetConfigUpdateNID_to.Size = New System.Drawing.Size(120, 24)
        Me.txtoskManualNetConfigUpdateNID_to.TabIndex = 18
        '
        'dgvListManualNetConfigUpdate_from
        '
        Me.dgvListManualNetConfigUpdate_from.AllowUserToAddRows = False
        Me.dgvListManualNetConfigUpdate_from.AllowUserToDeleteRows = False
        Me.dgvListManualNetConfigUpdate_from.AllowUserToResizeRows = False
        Me.dgvListManualNetConfigUpdate_from.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvListManualNetConfigUpdate_from.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListManualNetConfigUpdate_from.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ManualNetConfigFromUid, Me.Col_ManualNetConfigFromNodeType})
        Me.dgvListManualNetConfigUpdate_from.Location = New System.Drawing.Point(8, 178)
        Me.dgvListManualNetConfigUpdate_from.MultiSelect = False
        Me.dgvListManualNetConfigUpdate_from.Name = "dgvListManualNetConfigUpdate_from"
        Me.dgvListManualNetConfigUpdate_from.ReadOnly = True
        Me.dgvListManualNetConfigUpdate_from.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvListManualNetConfigUpdate_from.Size = New System.Drawing.Size(408, 210)
        Me.dgvListManualNetConfigUpdate_from.TabIndex = 19
        '
        'Col_ManualNetConfigFromUid
        '
        Me.Col_ManualNetConfigFromUid.HeaderText = "UID"
        Me.Col_ManualNetConfigFromUid.Name = "Col_ManualNetConfigFromUid"
        Me.Col_ManualNetConfigFromUid.ReadOnly = True
        '
        'Col_ManualNetConfigFromNodeType
        '
        Me.Col_ManualNetConfigFromNodeType.Name = "Col_ManualNetConfigFromNodeType"
        Me.Col_ManualNetConfigFromNodeType.ReadOnly = True
        '
        'dgvListManualNetConfigUpdate_to
        '
        Me.dgvListManualNetConfigUpdate_to.AllowUserToAddRows = False
        Me.dgvListManualNetConfigUpdate_to.AllowUserToDeleteRows = False
        Me.dgvListManualNetConfigUpdate_to.AllowUserToResizeRows = False
        Me.dgvListManualNetConfigUpdate_to.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvListManualNetConfigUpdate_to.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListManualNetConfigUpdate_to.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ManualNetConfigToUid, Me.Col_ManualNetConfigToNodeType})
        Me.dgvListManualNetConfigUpdate_to.Location = New System.Drawing.Point(422, 178)
        Me.dgvListManualNetConfigUpdate_to.MultiSelect = False
        Me.dgvListManualNetConfigUpdate_to.Name = "dgvListManualNetConfigUpdate_to"
        Me.dgvListManualNetConfigUpdate_to.ReadOnly = True
        Me.dgvListManualNetConfigUpdate_to.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvListManualNetConfigUpdate_to.Size = New System.Drawing.Size(408, 210)
        Me.dgvListManualNetConfigUpdate_to.TabIndex = 20
        '
        'Col_ManualNetConfigToUid
        '
        Me.Col_ManualNetConfigToUid.HeaderText = "UID"
        Me.Col_ManualNetConfigToUid.Name = "Col_ManualNetConfigToUid"
        Me.Col_ManualNetConfigToUid.ReadOnly = True
        '
        'Col_ManualNetConfigToNodeType
        '
        Me.Col_ManualNetConfigToNodeType.Name = "Col_ManualNetConfigToNodeType"
        Me.Col_ManualNetConfigToNodeType.ReadOnly = True
        '
        'btnManualNetConfigUpdateProcessUpdateSelected
        '
        Me.btnManualNetConfigUpdateProcessUpdateSelected.Location = New System.Drawing.Point(8, 394)
        Me.btnManualNetConfigUpdateProcessUpdateSelected.Name = "btnManualNetConfigUpdateProcessUpdateSelected"
        Me.btnManualNetConfigUpdateProcessUpdateSelected.Size = New System.Drawing.Size(220, 36)
        Me.btnManualNetConfigUpdateProcessUpdateSelected.TabIndex = 21
        Me.btnManualNetConfigUpdateProcessUpdateSelected.UseVisualStyleBackColor = True
        '
        'tabEvralorTabletInfo
        '
        Me.tabEvralorTabletInfo.Controls.Add(Me.dbpEvralorTabletInfo)
        Me.tabEvralorTabletInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabEvralorTabletInfo.Name = "tabEvralorTabletInfo"
        Me.tabEvralorTabletInfo.Size = New System.Drawing.Size(866, 499)
        Me.tabEvralorTabletInfo.TabIndex = 24
        Me.tabEvralorTabletInfo.Text = "Tablet info"
        Me.tabEvralorTabletInfo.UseVisualStyleBackColor = True
        '
        'dbpEvralorTabletInfo
        '
        Me.dbpEvralorTabletInfo.Controls.Add(Me.btnTabletInfoGoBack)
        Me.dbpEvralorTabletInfo.Controls.Add(Me.lblTabletInfoTitle)
        Me.dbpEvralorTabletInfo.Controls.Add(Me.BatteryIndicatorTabletInfo1)
        Me.dbpEvralorTabletInfo.Controls.Add(Me.tlpTabletInfo)
        Me.dbpEvralorTabletInfo.Controls.Add(Me.cboxOlyTabletBuzzerMode)
        Me.dbpEvralorTabletInfo.Controls.Add(Me.cboxOlyTabletLedMode)
        Me.dbpEvralorTabletInfo.Controls.Add(Me.btnTestCommTablet)
        Me.dbpEvralorTabletInfo.Controls.Add(Me.picboxOlyTabletRX_LED)
        Me.dbpEvralorTabletInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpEvralorTabletInfo.Name = "dbpEvralorTabletInfo"
        Me.dbpEvralorTabletInfo.Size = New System.Drawing.Size(866, 499)
        Me.dbpEvralorTabletInfo.TabIndex = 0
        '
        'btnTabletInfoGoBack
        '
        Me.btnTabletInfoGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnTabletInfoGoBack.Name = "btnTabletInfoGoBack"
        Me.btnTabletInfoGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnTabletInfoGoBack.TabIndex = 0
        Me.btnTabletInfoGoBack.Text = "Back"
        Me.btnTabletInfoGoBack.UseVisualStyleBackColor = True
        '
        'lblTabletInfoTitle
        '
        Me.lblTabletInfoTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblTabletInfoTitle.Name = "lblTabletInfoTitle"
        Me.lblTabletInfoTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblTabletInfoTitle.TabIndex = 1
        Me.lblTabletInfoTitle.Text = "Tablet info"
        Me.lblTabletInfoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BatteryIndicatorTabletInfo1
        '
        Me.BatteryIndicatorTabletInfo1.Location = New System.Drawing.Point(510, 8)
        Me.BatteryIndicatorTabletInfo1.Name = "BatteryIndicatorTabletInfo1"
        Me.BatteryIndicatorTabletInfo1.Size = New System.Drawing.Size(47, 27)
        Me.BatteryIndicatorTabletInfo1.TabIndex = 2
        '
        'tlpTabletInfo
        '
        Me.tlpTabletInfo.ColumnCount = 2
        Me.tlpTabletInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 226.0!))
        Me.tlpTabletInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.tlpTabletInfo.Controls.Add(Me.lblTabletInfoFWversion, 0, 0)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoFWversion, 1, 0)
        Me.tlpTabletInfo.Controls.Add(Me.lblTabletInfoBatteryLevel, 0, 1)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoBatteryLevel, 1, 1)
        Me.tlpTabletInfo.Controls.Add(Me.lblTabletInfoBatteryConnected, 0, 2)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoBatteryConnected, 1, 2)
        Me.tlpTabletInfo.Controls.Add(Me.lblTabletInfoBatteryCharging, 0, 3)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoBatteryCharging, 1, 3)
        Me.tlpTabletInfo.Controls.Add(Me.lblTabletInfoBatteryCutoff, 0, 4)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoBatteryCutoff, 1, 4)
        Me.tlpTabletInfo.Controls.Add(Me.lblTabletInfoInEmergency, 0, 5)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoInEmergency, 1, 5)
        Me.tlpTabletInfo.Controls.Add(Me.lblTabletInfoInternalComm, 0, 6)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoInternalComm, 1, 6)
        Me.tlpTabletInfo.Controls.Add(Me.Label13, 0, 7)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoBatLevelNoAvgDebug, 1, 7)
        Me.tlpTabletInfo.Controls.Add(Me.txtoskTabletInfoBatVoltageDebug, 1, 8)
        Me.tlpTabletInfo.Location = New System.Drawing.Point(8, 50)
        Me.tlpTabletInfo.Name = "tlpTabletInfo"
        Me.tlpTabletInfo.RowCount = 9
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpTabletInfo.Size = New System.Drawing.Size(432, 288)
        Me.tlpTabletInfo.TabIndex = 3
        '
        'lblTabletInfoFWversion
        '
        Me.lblTabletInfoFWversion.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTabletInfoFWversion.Location = New System.Drawing.Point(3, 3)
        Me.lblTabletInfoFWversion.Name = "lblTabletInfoFWversion"
        Me.lblTabletInfoFWversion.Size = New System.Drawing.Size(220, 26)
        Me.lblTabletInfoFWversion.TabIndex = 0
        Me.lblTabletInfoFWversion.Text = "Firmware version"
        '
        'txtoskTabletInfoFWversion
        '
        Me.txtoskTabletInfoFWversion.Location = New System.Drawing.Point(229, 3)
        Me.txtoskTabletInfoFWversion.Name = "txtoskTabletInfoFWversion"
        Me.txtoskTabletInfoFWversion.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoFWversion.TabIndex = 1
        '
        'lblTabletInfoBatteryLevel
        '
        Me.lblTabletInfoBatteryLevel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTabletInfoBatteryLevel.Location = New System.Drawing.Point(3, 35)
        Me.lblTabletInfoBatteryLevel.Name = "lblTabletInfoBatteryLevel"
        Me.lblTabletInfoBatteryLevel.Size = New System.Drawing.Size(220, 26)
        Me.lblTabletInfoBatteryLevel.TabIndex = 2
        Me.lblTabletInfoBatteryLevel.Text = "Battery level"
        '
        'txtoskTabletInfoBatteryLevel
        '
        Me.txtoskTabletInfoBatteryLevel.Location = New System.Drawing.Point(229, 35)
        Me.txtoskTabletInfoBatteryLevel.Name = "txtoskTabletInfoBatteryLevel"
        Me.txtoskTabletInfoBatteryLevel.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoBatteryLevel.TabIndex = 3
        '
        'lblTabletInfoBatteryConnected
        '
        Me.lblTabletInfoBatteryConnected.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTabletInfoBatteryConnected.Location = New System.Drawing.Point(3, 67)
        Me.lblTabletInfoBatteryConnected.Name = "lblTabletInfoBatteryConnected"
        Me.lblTabletInfoBatteryConnected.Size = New System.Drawing.Size(220, 26)
        Me.lblTabletInfoBatteryConnected.TabIndex = 4
        Me.lblTabletInfoBatteryConnected.Text = "Battery connected"
        '
        'txtoskTabletInfoBatteryConnected
        '
        Me.txtoskTabletInfoBatteryConnected.Location = New System.Drawing.Point(229, 67)
        Me.txtoskTabletInfoBatteryConnected.Name = "txtoskTabletInfoBatteryConnected"
        Me.txtoskTabletInfoBatteryConnected.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoBatteryConnected.TabIndex = 5
        '
        'lblTabletInfoBatteryCharging
        '
        Me.lblTabletInfoBatteryCharging.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTabletInfoBatteryCharging.Location = New System.Drawing.Point(3, 99)
        Me.lblTabletInfoBatteryCharging.Name = "lblTabletInfoBatteryCharging"
        Me.lblTabletInfoBatteryCharging.Size = New System.Drawing.Size(220, 26)
        Me.lblTabletInfoBatteryCharging.TabIndex = 6
        Me.lblTabletInfoBatteryCharging.Text = "Battery charging"
        '
        'txtoskTabletInfoBatteryCharging
        '
        Me.txtoskTabletInfoBatteryCharging.Location = New System.Drawing.Point(229, 99)
        Me.txtoskTabletInfoBatteryCharging.Name = "txtoskTabletInfoBatteryCharging"
        Me.txtoskTabletInfoBatteryCharging.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoBatteryCharging.TabIndex = 7
        '
        'lblTabletInfoBatteryCutoff
        '
        Me.lblTabletInfoBatteryCutoff.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTabletInfoBatteryCutoff.Location = New System.Drawing.Point(3, 131)
        Me.lblTabletInfoBatteryCutoff.Name = "lblTabletInfoBatteryCutoff"
        Me.lblTabletInfoBatteryCutoff.Size = New System.Drawing.Size(220, 26)
        Me.lblTabletInfoBatteryCutoff.TabIndex = 8
        Me.lblTabletInfoBatteryCutoff.Text = "Battery cut-off"
        '
        'txtoskTabletInfoBatteryCutoff
        '
        Me.txtoskTabletInfoBatteryCutoff.Location = New System.Drawing.Point(229, 131)
        Me.txtoskTabletInfoBatteryCutoff.Name = "txtoskTabletInfoBatteryCutoff"
        Me.txtoskTabletInfoBatteryCutoff.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoBatteryCutoff.TabIndex = 9
        '
        'lblTabletInfoInEmergency
        '
        Me.lblTabletInfoInEmergency.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTabletInfoInEmergency.Location = New System.Drawing.Point(3, 163)
        Me.lblTabletInfoInEmergency.Name = "lblTabletInfoInEmergency"
        Me.lblTabletInfoInEmergency.Size = New System.Drawing.Size(220, 26)
        Me.lblTabletInfoInEmergency.TabIndex = 10
        Me.lblTabletInfoInEmergency.Text = "In emergency"
        '
        'txtoskTabletInfoInEmergency
        '
        Me.txtoskTabletInfoInEmergency.Location = New System.Drawing.Point(229, 163)
        Me.txtoskTabletInfoInEmergency.Name = "txtoskTabletInfoInEmergency"
        Me.txtoskTabletInfoInEmergency.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoInEmergency.TabIndex = 11
        '
        'lblTabletInfoInternalComm
        '
        Me.lblTabletInfoInternalComm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTabletInfoInternalComm.Location = New System.Drawing.Point(3, 195)
        Me.lblTabletInfoInternalComm.Name = "lblTabletInfoInternalComm"
        Me.lblTabletInfoInternalComm.Size = New System.Drawing.Size(220, 26)
        Me.lblTabletInfoInternalComm.TabIndex = 12
        Me.lblTabletInfoInternalComm.Text = "Internal communication"
        '
        'txtoskTabletInfoInternalComm
        '
        Me.txtoskTabletInfoInternalComm.Location = New System.Drawing.Point(229, 195)
        Me.txtoskTabletInfoInternalComm.Name = "txtoskTabletInfoInternalComm"
        Me.txtoskTabletInfoInternalComm.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoInternalComm.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.Location = New System.Drawing.Point(3, 227)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(220, 26)
        Me.Label13.TabIndex = 14
        '
        'txtoskTabletInfoBatLevelNoAvgDebug
        '
        Me.txtoskTabletInfoBatLevelNoAvgDebug.Location = New System.Drawing.Point(229, 227)
        Me.txtoskTabletInfoBatLevelNoAvgDebug.Name = "txtoskTabletInfoBatLevelNoAvgDebug"
        Me.txtoskTabletInfoBatLevelNoAvgDebug.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoBatLevelNoAvgDebug.TabIndex = 15
        '
        'txtoskTabletInfoBatVoltageDebug
        '
        Me.txtoskTabletInfoBatVoltageDebug.Location = New System.Drawing.Point(229, 259)
        Me.txtoskTabletInfoBatVoltageDebug.Name = "txtoskTabletInfoBatVoltageDebug"
        Me.txtoskTabletInfoBatVoltageDebug.Size = New System.Drawing.Size(200, 24)
        Me.txtoskTabletInfoBatVoltageDebug.TabIndex = 16
        '
        'cboxOlyTabletBuzzerMode
        '
        Me.cboxOlyTabletBuzzerMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxOlyTabletBuzzerMode.FormattingEnabled = True
        Me.cboxOlyTabletBuzzerMode.Items.AddRange(New Object() {"OFF", "BEEP", "BEEP_R", "BEEP_F", "BUZZ"})
        Me.cboxOlyTabletBuzzerMode.Location = New System.Drawing.Point(8, 344)
        Me.cboxOlyTabletBuzzerMode.Name = "cboxOlyTabletBuzzerMode"
        Me.cboxOlyTabletBuzzerMode.Size = New System.Drawing.Size(150, 24)
        Me.cboxOlyTabletBuzzerMode.TabIndex = 4
        '
        'cboxOlyTabletLedMode
        '
        Me.cboxOlyTabletLedMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxOlyTabletLedMode.FormattingEnabled = True
        Me.cboxOlyTabletLedMode.Items.AddRange(New Object() {"OFF", "GRN", "ORG", "R"})
        Me.cboxOlyTabletLedMode.Location = New System.Drawing.Point(164, 344)
        Me.cboxOlyTabletLedMode.Name = "cboxOlyTabletLedMode"
        Me.cboxOlyTabletLedMode.Size = New System.Drawing.Size(150, 24)
        Me.cboxOlyTabletLedMode.TabIndex = 5
        '
        'btnTestCommTablet
        '
        Me.btnTestCommTablet.Location = New System.Drawing.Point(320, 344)
        Me.btnTestCommTablet.Name = "btnTestCommTablet"
        Me.btnTestCommTablet.Size = New System.Drawing.Size(160, 32)
        Me.btnTestCommTablet.TabIndex = 6
        Me.btnTestCommTablet.Text = "Test"
        Me.btnTestCommTablet.UseVisualStyleBackColor = True
        '
        'picboxOlyTabletRX_LED
        '
        Me.picboxOlyTabletRX_LED.Location = New System.Drawing.Point(486, 344)
        Me.picboxOlyTabletRX_LED.Name = "picboxOlyTabletRX_LED"
        Me.picboxOlyTabletRX_LED.Size = New System.Drawing.Size(24, 24)
        Me.picboxOlyTabletRX_LED.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxOlyTabletRX_LED.TabIndex = 7
        '
        'tabDeviceFunctionSelect
        '
        Me.tabDeviceFunctionSelect.Controls.Add(Me.dbpDevFuncSelectContainer)
        Me.tabDeviceFunctionSelect.Location = New System.Drawing.Point(4, 22)
        Me.tabDeviceFunctionSelect.Name = "tabDeviceFunctionSelect"
        Me.tabDeviceFunctionSelect.Size = New System.Drawing.Size(866, 499)
        Me.tabDeviceFunctionSelect.TabIndex = 25
        Me.tabDeviceFunctionSelect.Text = "Device function select"
        Me.tabDeviceFunctionSelect.UseVisualStyleBackColor = True
        '
        'dbpDevFuncSelectContainer
        '
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.btnDevFuncSelectGoBack)
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.lblDevFuncSelectTitle)
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.lblDevFuncSelectAvailable)
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.lblDevFuncSelectAssigned)
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.dgvDevFunctSel_Available)
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.dgvDevFunctSel_Assigned)
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.cboxDevFuncSelectFunctions)
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.btnDevFuncSelectAddSelected)
        Me.dbpDevFuncSelectContainer.Controls.Add(Me.btnDevFuncSelectRemoveSelected)
        Me.dbpDevFuncSelectContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpDevFuncSelectContainer.Name = "dbpDevFuncSelectContainer"
        Me.dbpDevFuncSelectContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpDevFuncSelectContainer.TabIndex = 0
        '
        'btnDevFuncSelectGoBack
        '
        Me.btnDevFuncSelectGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnDevFuncSelectGoBack.Name = "btnDevFuncSelectGoBack"
        Me.btnDevFuncSelectGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnDevFuncSelectGoBack.TabIndex = 0
        Me.btnDevFuncSelectGoBack.UseVisualStyleBackColor = True
        '
        'lblDevFuncSelectTitle
        '
        Me.lblDevFuncSelectTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblDevFuncSelectTitle.Name = "lblDevFuncSelectTitle"
        Me.lblDevFuncSelectTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblDevFuncSelectTitle.TabIndex = 1
        Me.lblDevFuncSelectTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDevFuncSelectAvailable
        '
        Me.lblDevFuncSelectAvailable.Location = New System.Drawing.Point(8, 50)
        Me.lblDevFuncSelectAvailable.Name = "lblDevFuncSelectAvailable"
        Me.lblDevFuncSelectAvailable.Size = New System.Drawing.Size(408, 24)
        Me.lblDevFuncSelectAvailable.TabIndex = 2
        Me.lblDevFuncSelectAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDevFuncSelectAssigned
        '
        Me.lblDevFuncSelectAssigned.Location = New System.Drawing.Point(422, 50)
        Me.lblDevFuncSelectAssigned.Name = "lblDevFuncSelectAssigned"
        Me.lblDevFuncSelectAssigned.Size = New System.Drawing.Size(408, 24)
        Me.lblDevFuncSelectAssigned.TabIndex = 3
        Me.lblDevFuncSelectAssigned.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvDevFunctSel_Available
        '
        Me.dgvDevFunctSel_Available.AllowUserToAddRows = False
        Me.dgvDevFunctSel_Available.AllowUserToDeleteRows = False
        Me.dgvDevFunctSel_Available.AllowUserToResizeRows = False
        Me.dgvDevFunctSel_Available.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDevFunctSel_Available.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDevFunctSel_Available.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_DevFunctSel_ftdiserial})
        Me.dgvDevFunctSel_Available.Location = New System.Drawing.Point(8, 80)
        Me.dgvDevFunctSel_Available.MultiSelect = False
        Me.dgvDevFunctSel_Available.Name = "dgvDevFunctSel_Available"
        Me.dgvDevFunctSel_Available.ReadOnly = True
        Me.dgvDevFunctSel_Available.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDevFunctSel_Available.Size = New System.Drawing.Size(408, 300)
        Me.dgvDevFunctSel_Available.TabIndex = 4
        '
        'Col_DevFunctSel_ftdiserial
        '
        Me.Col_DevFunctSel_ftdiserial.Name = "Col_DevFunctSel_ftdiserial"
        Me.Col_DevFunctSel_ftdiserial.ReadOnly = True
        '
        'dgvDevFunctSel_Assigned
        '
        Me.dgvDevFunctSel_Assigned.AllowUserToAddRows = False
        Me.dgvDevFunctSel_Assigned.AllowUserToDeleteRows = False
        Me.dgvDevFunctSel_Assigned.AllowUserToResizeRows = False
        Me.dgvDevFunctSel_Assigned.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDevFunctSel_Assigned.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDevFunctSel_Assigned.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_DevFunctSel_name2, Me.Col_DevFunctSel_ftdiserial2, Me.Col_DevFunctSel_function2})
        Me.dgvDevFunctSel_Assigned.Location = New System.Drawing.Point(422, 80)
        Me.dgvDevFunctSel_Assigned.MultiSelect = False
        Me.dgvDevFunctSel_Assigned.Name = "dgvDevFunctSel_Assigned"
        Me.dgvDevFunctSel_Assigned.ReadOnly = True
        Me.dgvDevFunctSel_Assigned.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDevFunctSel_Assigned.Size = New System.Drawing.Size(408, 300)
        Me.dgvDevFunctSel_Assigned.TabIndex = 5
        '
        'Col_DevFunctSel_name2
        '
        Me.Col_DevFunctSel_name2.Name = "Col_DevFunctSel_name2"
        Me.Col_DevFunctSel_name2.ReadOnly = True
        '
        'Col_DevFunctSel_ftdiserial2
        '
        Me.Col_DevFunctSel_ftdiserial2.Name = "Col_DevFunctSel_ftdiserial2"
        Me.Col_DevFunctSel_ftdiserial2.ReadOnly = True
        '
        'Col_DevFunctSel_function2
        '
        Me.Col_DevFunctSel_function2.Name = "Col_DevFunctSel_function2"
        Me.Col_DevFunctSel_function2.ReadOnly = True
        '
        'cboxDevFuncSelectFunctions
        '
        Me.cboxDevFuncSelectFunctions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxDevFuncSelectFunctions.FormattingEnabled = True
        Me.cboxDevFuncSelectFunctions.Location = New System.Drawing.Point(8, 386)
        Me.cboxDevFuncSelectFunctions.Name = "cboxDevFuncSelectFunctions"
        Me.cboxDevFuncSelectFunctions.Size = New System.Drawing.Size(250, 24)
        Me.cboxDevFuncSelectFunctions.TabIndex = 6
        '
        'btnDevFuncSelectAddSelected
        '
        Me.btnDevFuncSelectAddSelected.Location = New System.Drawing.Point(264, 386)
        Me.btnDevFuncSelectAddSelected.Name = "btnDevFuncSelectAddSelected"
        Me.btnDevFuncSelectAddSelected.Size = New System.Drawing.Size(150, 32)
        Me.btnDevFuncSelectAddSelected.TabIndex = 7
        Me.btnDevFuncSelectAddSelected.UseVisualStyleBackColor = True
        '
        'btnDevFuncSelectRemoveSelected
        '
        Me.btnDevFuncSelectRemoveSelected.Location = New System.Drawing.Point(420, 386)
        Me.btnDevFuncSelectRemoveSelected.Name = "btnDevFuncSelectRemoveSelected"
        Me.btnDevFuncSelectRemoveSelected.Size = New System.Drawing.Size(150, 32)
        Me.btnDevFuncSelectRemoveSelected.TabIndex = 8
        Me.btnDevFuncSelectRemoveSelected.UseVisualStyleBackColor = True
        '
        'tabSpectrumAnalysis
        '
        Me.tabSpectrumAnalysis.Controls.Add(Me.dbpSpectrumAnalyze)
        Me.tabSpectrumAnalysis.Location = New System.Drawing.Point(4, 22)
        Me.tabSpectrumAnalysis.Name = "tabSpectrumAnalysis"
        Me.tabSpectrumAnalysis.Size = New System.Drawing.Size(866, 499)
        Me.tabSpectrumAnalysis.TabIndex = 26
        Me.tabSpectrumAnalysis.Text = "Spectrum analysis"
        Me.tabSpectrumAnalysis.UseVisualStyleBackColor = True
        '
        'dbpSpectrumAnalyze
        '
        Me.dbpSpectrumAnalyze.Controls.Add(Me.btnSpectrumAnalyzerGoBack)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.Label16)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpecAnSelectDevice)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.cboxSpecAnSelectDevice)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.btnSpecAnalysisStart)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.btnSpecAnalysisStop)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.btnSpecAnPositionNext)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpecAnPositionTimeDisplay)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.btnSpecAnPrint)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.dbpSpecAnDisplaysContainer)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel2)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel3)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel4)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel5)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel8)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel9)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel10)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel11)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel13)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel15)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel17)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpectAnalysisChannel18)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpecAnLastRunMeasurements)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpecAnLastRunDuration)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.picboxSpecAnShortDurationWarning)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblSpecAnShortDurationWarning)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.lblMaxColorMemo)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.Label5)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.Label7)
        Me.dbpSpectrumAnalyze.Controls.Add(Me.Label1)
        Me.dbpSpectrumAnalyze.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpSpectrumAnalyze.Name = "dbpSpectrumAnalyze"
        Me.dbpSpectrumAnalyze.Size = New System.Drawing.Size(866, 499)
        Me.dbpSpectrumAnalyze.TabIndex = 0
        '
        'btnSpectrumAnalyzerGoBack
        '
        Me.btnSpectrumAnalyzerGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnSpectrumAnalyzerGoBack.Name = "btnSpectrumAnalyzerGoBack"
        Me.btnSpectrumAnalyzerGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnSpectrumAnalyzerGoBack.TabIndex = 0
        Me.btnSpectrumAnalyzerGoBack.Text = "Back"
        Me.btnSpectrumAnalyzerGoBack.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(104, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(400, 30)
        Me.Label16.TabIndex = 1
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSpecAnSelectDevice
        '
        Me.lblSpecAnSelectDevice.Location = New System.Drawing.Point(8, 50)
        Me.lblSpecAnSelectDevice.Name = "lblSpecAnSelectDevice"
        Me.lblSpecAnSelectDevice.Size = New System.Drawing.Size(130, 24)
        Me.lblSpecAnSelectDevice.TabIndex = 2
        Me.lblSpecAnSelectDevice.Text = "Select device"
        Me.lblSpecAnSelectDevice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboxSpecAnSelectDevice
        '
        Me.cboxSpecAnSelectDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxSpecAnSelectDevice.FormattingEnabled = True
        Me.cboxSpecAnSelectDevice.Location = New System.Drawing.Point(144, 50)
        Me.cboxSpecAnSelectDevice.Name = "cboxSpecAnSelectDevice"
        Me.cboxSpecAnSelectDevice.Size = New System.Drawing.Size(180, 24)
        Me.cboxSpecAnSelectDevice.TabIndex = 3
        '
        'btnSpecAnalysisStart
        '
        Me.btnSpecAnalysisStart.Location = New System.Drawing.Point(330, 50)
        Me.btnSpecAnalysisStart.Name = "btnSpecAnalysisStart"
        Me.btnSpecAnalysisStart.Size = New System.Drawing.Size(100, 32)
        Me.btnSpecAnalysisStart.TabIndex = 4
        Me.btnSpecAnalysisStart.Text = "Start"
        Me.btnSpecAnalysisStart.UseVisualStyleBackColor = True
        '
        'btnSpecAnalysisStop
        '
        Me.btnSpecAnalysisStop.Location = New System.Drawing.Point(436, 50)
        Me.btnSpecAnalysisStop.Name = "btnSpecAnalysisStop"
        Me.btnSpecAnalysisStop.Size = New System.Drawing.Size(100, 32)
        Me.btnSpecAnalysisStop.TabIndex = 5
        Me.btnSpecAnalysisStop.Text = "Stop"
        Me.btnSpecAnalysisStop.UseVisualStyleBackColor = True
        '
        'btnSpecAnPositionNext
        '
        Me.btnSpecAnPositionNext.Location = New System.Drawing.Point(542, 50)
        Me.btnSpecAnPositionNext.Name = "btnSpecAnPositionNext"
        Me.btnSpecAnPositionNext.Size = New System.Drawing.Size(100, 32)
        Me.btnSpecAnPositionNext.TabIndex = 6
        Me.btnSpecAnPositionNext.Text = "Next position"
        Me.btnSpecAnPositionNext.UseVisualStyleBackColor = True
        '
        'lblSpecAnPositionTimeDisplay
        '
        Me.lblSpecAnPositionTimeDisplay.Location = New System.Drawing.Point(648, 50)
        Me.lblSpecAnPositionTimeDisplay.Name = "lblSpecAnPositionTimeDisplay"
        Me.lblSpecAnPositionTimeDisplay.Size = New System.Drawing.Size(80, 24)
        Me.lblSpecAnPositionTimeDisplay.TabIndex = 7
        Me.lblSpecAnPositionTimeDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSpecAnPrint
        '
        Me.btnSpecAnPrint.Location = New System.Drawing.Point(734, 50)
        Me.btnSpecAnPrint.Name = "btnSpecAnPrint"
        Me.btnSpecAnPrint.Size = New System.Drawing.Size(90, 32)
        Me.btnSpecAnPrint.TabIndex = 8
        Me.btnSpecAnPrint.Text = "Print"
        Me.btnSpecAnPrint.UseVisualStyleBackColor = True
        '
        'dbpSpecAnDisplaysContainer
        '
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel18Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel17Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel15Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel13Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel11Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel10Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel9Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel8Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel5Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel4Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel3Display)
        Me.dbpSpecAnDisplaysContainer.Controls.Add(Me.SpectrumChannel2Display)
        Me.dbpSpecAnDisplaysContainer.Location = New System.Drawing.Point(8, 88)
        Me.dbpSpecAnDisplaysContainer.Name = "dbpSpecAnDisplaysContainer"
        Me.dbpSpecAnDisplaysContainer.Size = New System.Drawing.Size(684, 290)
        Me.dbpSpecAnDisplaysContainer.TabIndex = 9
        '
        'SpectrumChannel18Display
        '
        Me.SpectrumChannel18Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel18Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel18Display.Name = "SpectrumChannel18Display"
        Me.SpectrumChannel18Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel18Display.TabIndex = 0
        '
        'SpectrumChannel17Display
        '
        Me.SpectrumChannel17Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel17Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel17Display.Name = "SpectrumChannel17Display"
        Me.SpectrumChannel17Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel17Display.TabIndex = 1
        '
        'SpectrumChannel15Display
        '
        Me.SpectrumChannel15Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel15Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel15Display.Name = "SpectrumChannel15Display"
        Me.SpectrumChannel15Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel15Display.TabIndex = 2
        '
        'SpectrumChannel13Display
        '
        Me.SpectrumChannel13Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel13Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel13Display.Name = "SpectrumChannel13Display"
        Me.SpectrumChannel13Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel13Display.TabIndex = 3
        '
        'SpectrumChannel11Display
        '
        Me.SpectrumChannel11Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel11Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel11Display.Name = "SpectrumChannel11Display"
        Me.SpectrumChannel11Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel11Display.TabIndex = 4
        '
        'SpectrumChannel10Display
        '
        Me.SpectrumChannel10Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel10Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel10Display.Name = "SpectrumChannel10Display"
        Me.SpectrumChannel10Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel10Display.TabIndex = 5
        '
        'SpectrumChannel9Display
        '
        Me.SpectrumChannel9Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel9Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel9Display.Name = "SpectrumChannel9Display"
        Me.SpectrumChannel9Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel9Display.TabIndex = 6
        '
        'SpectrumChannel8Display
        '
        Me.SpectrumChannel8Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel8Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel8Display.Name = "SpectrumChannel8Display"
        Me.SpectrumChannel8Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel8Display.TabIndex = 7
        '
        'SpectrumChannel5Display
        '
        Me.SpectrumChannel5Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel5Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel5Display.Name = "SpectrumChannel5Display"
        Me.SpectrumChannel5Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel5Display.TabIndex = 8
        '
        'SpectrumChannel4Display
        '
        Me.SpectrumChannel4Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel4Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel4Display.Name = "SpectrumChannel4Display"
        Me.SpectrumChannel4Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel4Display.TabIndex = 9
        '
        'SpectrumChannel3Display
        '
        Me.SpectrumChannel3Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel3Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel3Display.Name = "SpectrumChannel3Display"
        Me.SpectrumChannel3Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel3Display.TabIndex = 10
        '
        'SpectrumChannel2Display
        '
        Me.SpectrumChannel2Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpectrumChannel2Display.Location = New System.Drawing.Point(0, 0)
        Me.SpectrumChannel2Display.Name = "SpectrumChannel2Display"
        Me.SpectrumChannel2Display.Size = New System.Drawing.Size(57, 290)
        Me.SpectrumChannel2Display.TabIndex = 11
        '
        'lblSpectAnalysisChannel2
        '
        Me.lblSpectAnalysisChannel2.Location = New System.Drawing.Point(8, 384)
        Me.lblSpectAnalysisChannel2.Name = "lblSpectAnalysisChannel2"
        Me.lblSpectAnalysisChannel2.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel2.TabIndex = 10
        Me.lblSpectAnalysisChannel2.Text = "2"
        Me.lblSpectAnalysisChannel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel3
        '
        Me.lblSpectAnalysisChannel3.Location = New System.Drawing.Point(65, 384)
        Me.lblSpectAnalysisChannel3.Name = "lblSpectAnalysisChannel3"
        Me.lblSpectAnalysisChannel3.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel3.TabIndex = 11
        Me.lblSpectAnalysisChannel3.Text = "3"
        Me.lblSpectAnalysisChannel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel4
        '
        Me.lblSpectAnalysisChannel4.Location = New System.Drawing.Point(122, 384)
        Me.lblSpectAnalysisChannel4.Name = "lblSpectAnalysisChannel4"
        Me.lblSpectAnalysisChannel4.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel4.TabIndex = 12
        Me.lblSpectAnalysisChannel4.Text = "4"
        Me.lblSpectAnalysisChannel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel5
        '
        Me.lblSpectAnalysisChannel5.Location = New System.Drawing.Point(179, 384)
        Me.lblSpectAnalysisChannel5.Name = "lblSpectAnalysisChannel5"
        Me.lblSpectAnalysisChannel5.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel5.TabIndex = 13
        Me.lblSpectAnalysisChannel5.Text = "5"
        Me.lblSpectAnalysisChannel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel8
        '
        Me.lblSpectAnalysisChannel8.Location = New System.Drawing.Point(236, 384)
        Me.lblSpectAnalysisChannel8.Name = "lblSpectAnalysisChannel8"
        Me.lblSpectAnalysisChannel8.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel8.TabIndex = 14
        Me.lblSpectAnalysisChannel8.Text = "8"
        Me.lblSpectAnalysisChannel8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel9
        '
        Me.lblSpectAnalysisChannel9.Location = New System.Drawing.Point(293, 384)
        Me.lblSpectAnalysisChannel9.Name = "lblSpectAnalysisChannel9"
        Me.lblSpectAnalysisChannel9.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel9.TabIndex = 15
        Me.lblSpectAnalysisChannel9.Text = "9"
        Me.lblSpectAnalysisChannel9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel10
        '
        Me.lblSpectAnalysisChannel10.Location = New System.Drawing.Point(350, 384)
        Me.lblSpectAnalysisChannel10.Name = "lblSpectAnalysisChannel10"
        Me.lblSpectAnalysisChannel10.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel10.TabIndex = 16
        Me.lblSpectAnalysisChannel10.Text = "10"
        Me.lblSpectAnalysisChannel10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel11
        '
        Me.lblSpectAnalysisChannel11.Location = New System.Drawing.Point(407, 384)
        Me.lblSpectAnalysisChannel11.Name = "lblSpectAnalysisChannel11"
        Me.lblSpectAnalysisChannel11.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel11.TabIndex = 17
        Me.lblSpectAnalysisChannel11.Text = "11"
        Me.lblSpectAnalysisChannel11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel13
        '
        Me.lblSpectAnalysisChannel13.Location = New System.Drawing.Point(464, 384)
        Me.lblSpectAnalysisChannel13.Name = "lblSpectAnalysisChannel13"
        Me.lblSpectAnalysisChannel13.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel13.TabIndex = 18
        Me.lblSpectAnalysisChannel13.Text = "13"
        Me.lblSpectAnalysisChannel13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel15
        '
        Me.lblSpectAnalysisChannel15.Location = New System.Drawing.Point(521, 384)
        Me.lblSpectAnalysisChannel15.Name = "lblSpectAnalysisChannel15"
        Me.lblSpectAnalysisChannel15.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel15.TabIndex = 19
        Me.lblSpectAnalysisChannel15.Text = "15"
        Me.lblSpectAnalysisChannel15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel17
        '
        Me.lblSpectAnalysisChannel17.Location = New System.Drawing.Point(578, 384)
        Me.lblSpectAnalysisChannel17.Name = "lblSpectAnalysisChannel17"
        Me.lblSpectAnalysisChannel17.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel17.TabIndex = 20
        Me.lblSpectAnalysisChannel17.Text = "17"
        Me.lblSpectAnalysisChannel17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpectAnalysisChannel18
        '
        Me.lblSpectAnalysisChannel18.Location = New System.Drawing.Point(635, 384)
        Me.lblSpectAnalysisChannel18.Name = "lblSpectAnalysisChannel18"
        Me.lblSpectAnalysisChannel18.Size = New System.Drawing.Size(57, 20)
        Me.lblSpectAnalysisChannel18.TabIndex = 21
        Me.lblSpectAnalysisChannel18.Text = "18"
        Me.lblSpectAnalysisChannel18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpecAnLastRunMeasurements
        '
        Me.lblSpecAnLastRunMeasurements.Location = New System.Drawing.Point(700, 90)
        Me.lblSpecAnLastRunMeasurements.Name = "lblSpecAnLastRunMeasurements"
        Me.lblSpecAnLastRunMeasurements.Size = New System.Drawing.Size(150, 24)
        Me.lblSpecAnLastRunMeasurements.TabIndex = 22
        Me.lblSpecAnLastRunMeasurements.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSpecAnLastRunDuration
        '
        Me.lblSpecAnLastRunDuration.Location = New System.Drawing.Point(700, 120)
        Me.lblSpecAnLastRunDuration.Name = "lblSpecAnLastRunDuration"
        Me.lblSpecAnLastRunDuration.Size = New System.Drawing.Size(150, 24)
        Me.lblSpecAnLastRunDuration.TabIndex = 23
        Me.lblSpecAnLastRunDuration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picboxSpecAnShortDurationWarning
        '
        Me.picboxSpecAnShortDurationWarning.Location = New System.Drawing.Point(700, 150)
        Me.picboxSpecAnShortDurationWarning.Name = "picboxSpecAnShortDurationWarning"
        Me.picboxSpecAnShortDurationWarning.Size = New System.Drawing.Size(24, 24)
        Me.picboxSpecAnShortDurationWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxSpecAnShortDurationWarning.TabIndex = 24
        '
        'lblSpecAnShortDurationWarning
        '
        Me.lblSpecAnShortDurationWarning.Location = New System.Drawing.Point(728, 150)
        Me.lblSpecAnShortDurationWarning.Name = "lblSpecAnShortDurationWarning"
        Me.lblSpecAnShortDurationWarning.Size = New System.Drawing.Size(122, 48)
        Me.lblSpecAnShortDurationWarning.TabIndex = 25
        Me.lblSpecAnShortDurationWarning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMaxColorMemo
        '
        Me.lblMaxColorMemo.Location = New System.Drawing.Point(700, 210)
        Me.lblMaxColorMemo.Name = "lblMaxColorMemo"
        Me.lblMaxColorMemo.Size = New System.Drawing.Size(150, 24)
        Me.lblMaxColorMemo.TabIndex = 26
        Me.lblMaxColorMemo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(700, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 24)
        Me.Label5.TabIndex = 27
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(700, 270)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 24)
        Me.Label7.TabIndex = 28
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(700, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 24)
        Me.Label1.TabIndex = 29
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabFile
        '
        Me.tabFile.Controls.Add(Me.dbpFileViewContainer)
        Me.tabFile.Location = New System.Drawing.Point(4, 22)
        Me.tabFile.Name = "tabFile"
        Me.tabFile.Size = New System.Drawing.Size(866, 499)
        Me.tabFile.TabIndex = 27
        Me.tabFile.Text = "File"
        Me.tabFile.UseVisualStyleBackColor = True
        '
        'dbpFileViewContainer
        '
        Me.dbpFileViewContainer.Controls.Add(Me.btnFileGoBack)
        Me.dbpFileViewContainer.Controls.Add(Me.lblFileTitle)
        Me.dbpFileViewContainer.Controls.Add(Me.ovlFileNew)
        Me.dbpFileViewContainer.Controls.Add(Me.ovlFileOpen)
        Me.dbpFileViewContainer.Controls.Add(Me.ovlFileSaveFile)
        Me.dbpFileViewContainer.Controls.Add(Me.ovlFileSaveFileAs)
        Me.dbpFileViewContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpFileViewContainer.Name = "dbpFileViewContainer"
        Me.dbpFileViewContainer.Size = New System.Drawing.Size(866, 499)
        Me.dbpFileViewContainer.TabIndex = 0
        '
        'btnFileGoBack
        '
        Me.btnFileGoBack.Location = New System.Drawing.Point(8, 8)
        Me.btnFileGoBack.Name = "btnFileGoBack"
        Me.btnFileGoBack.Size = New System.Drawing.Size(90, 36)
        Me.btnFileGoBack.TabIndex = 0
        Me.btnFileGoBack.UseVisualStyleBackColor = True
        '
        'lblFileTitle
        '
        Me.lblFileTitle.Location = New System.Drawing.Point(104, 8)
        Me.lblFileTitle.Name = "lblFileTitle"
        Me.lblFileTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblFileTitle.TabIndex = 1
        Me.lblFileTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ovlFileNew
        '
        Me.ovlFileNew.Location = New System.Drawing.Point(8, 50)
        Me.ovlFileNew.Name = "ovlFileNew"
        Me.ovlFileNew.Size = New System.Drawing.Size(120, 100)
        Me.ovlFileNew.TabIndex = 2
        Me.ovlFileNew.Value = ""
        '
        'ovlFileOpen
        '
        Me.ovlFileOpen.Location = New System.Drawing.Point(134, 50)
        Me.ovlFileOpen.Name = "ovlFileOpen"
        Me.ovlFileOpen.Size = New System.Drawing.Size(120, 100)
        Me.ovlFileOpen.TabIndex = 3
        Me.ovlFileOpen.Value = ""
        '
        'ovlFileSaveFile
        '
        Me.ovlFileSaveFile.Location = New System.Drawing.Point(260, 50)
        Me.ovlFileSaveFile.Name = "ovlFileSaveFile"
        Me.ovlFileSaveFile.Size = New System.Drawing.Size(120, 100)
        Me.ovlFileSaveFile.TabIndex = 4
        Me.ovlFileSaveFile.Value = ""
        '
        'ovlFileSaveFileAs
        '
        Me.ovlFileSaveFileAs.Location = New System.Drawing.Point(386, 50)
        Me.ovlFileSaveFileAs.Name = "ovlFileSaveFileAs"
        Me.ovlFileSaveFileAs.Size = New System.Drawing.Size(120, 100)
        Me.ovlFileSaveFileAs.TabIndex = 5
        Me.ovlFileSaveFileAs.Value = ""
        '
        'dbpNotificationsBar
        '
        Me.dbpNotificationsBar.Controls.Add(Me.picboxLastNotification)
        Me.dbpNotificationsBar.Controls.Add(Me.txtLastNotification)
        Me.dbpNotificationsBar.Controls.Add(Me.btnAckn)
        Me.dbpNotificationsBar.Location = New System.Drawing.Point(0, 558)
        Me.dbpNotificationsBar.Name = "dbpNotificationsBar"
        Me.dbpNotificationsBar.Size = New System.Drawing.Size(1024, 42)
        Me.dbpNotificationsBar.TabIndex = 3
        '
        'picboxLastNotification
        '
        Me.picboxLastNotification.Location = New System.Drawing.Point(3, 3)
        Me.picboxLastNotification.Name = "picboxLastNotification"
        Me.picboxLastNotification.Size = New System.Drawing.Size(36, 36)
        Me.picboxLastNotification.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxLastNotification.TabIndex = 0
        '
        'txtLastNotification
        '
        Me.txtLastNotification.Location = New System.Drawing.Point(45, 3)
        Me.txtLastNotification.Name = "txtLastNotification"
        Me.txtLastNotification.Size = New System.Drawing.Size(860, 24)
        Me.txtLastNotification.TabIndex = 1
        '
        'btnAckn
        '
        Me.btnAckn.Location = New System.Drawing.Point(911, 3)
        Me.btnAckn.Name = "btnAckn"
        Me.btnAckn.Size = New System.Drawing.Size(100, 36)
        Me.btnAckn.TabIndex = 2
        Me.btnAckn.Text = "Acknowledge"
        Me.btnAckn.UseVisualStyleBackColor = True
        '
        'dbpToastNotification
        '
        Me.dbpToastNotification.Controls.Add(Me.TableLayoutPanel3)
        Me.dbpToastNotification.Location = New System.Drawing.Point(0, 558)
        Me.dbpToastNotification.Name = "dbpToastNotification"
        Me.dbpToastNotification.Size = New System.Drawing.Size(1024, 42)
        Me.dbpToastNotification.TabIndex = 4
        Me.dbpToastNotification.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 946.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblNotification, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnToastClose, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1024, 42)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'lblNotification
        '
        Me.lblNotification.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblNotification.Location = New System.Drawing.Point(3, 3)
        Me.lblNotification.Name = "lblNotification"
        Me.lblNotification.Size = New System.Drawing.Size(940, 36)
        Me.lblNotification.TabIndex = 0
        '
        'btnToastClose
        '
        Me.btnToastClose.Location = New System.Drawing.Point(949, 3)
        Me.btnToastClose.Name = "btnToastClose"
        Me.btnToastClose.Size = New System.Drawing.Size(70, 36)
        Me.btnToastClose.TabIndex = 1
        Me.btnToastClose.Text = "Close"
        Me.btnToastClose.UseVisualStyleBackColor = True
        '
        'tmrPingEthGways
        '
        Me.tmrPingEthGways.Enabled = True
        Me.tmrPingEthGways.Interval = 30000
        '
        'tmrUpdateCurrentDatetime
        '
        Me.tmrUpdateCurrentDatetime.Enabled = True
        Me.tmrUpdateCurrentDatetime.Interval = 1000
        '
        'tmrAutoRefreshLuminairesStatus
        '
        Me.tmrAutoRefreshLuminairesStatus.Enabled = True
        Me.tmrAutoRefreshLuminairesStatus.Interval = 60000
        '
        'tmrConnDelay
        '
        Me.tmrConnDelay.Interval = 3000
        '
        'tmrShowRemainingTimeForRefresh
        '
        Me.tmrShowRemainingTimeForRefresh.Interval = 1000
        '
        'tmrPerformScheduledTests
        '
        Me.tmrPerformScheduledTests.Enabled = True
        Me.tmrPerformScheduledTests.Interval = 1000
        '
        'tmr_Insttool_UpdateAvailable
        '
        Me.tmr_Insttool_UpdateAvailable.Interval = 1000
        '
        'tmr_RSSITester_Update
        '
        Me.tmr_RSSITester_Update.Interval = 1000
        '
        'tmr_DevFunctSel_UpdateAvailable
        '
        Me.tmr_DevFunctSel_UpdateAvailable.Interval = 1000
        '
        'tmrSendScheduledGeneralReport
        '
        Me.tmrSendScheduledGeneralReport.Enabled = True
        Me.tmrSendScheduledGeneralReport.Interval = 60000
        '
        'TimerOverallValuesUpdater
        '
        Me.TimerOverallValuesUpdater.Enabled = True
        Me.TimerOverallValuesUpdater.Interval = 1000
        '
        'tmrCheckSaved
        '
        Me.tmrCheckSaved.Enabled = True
        Me.tmrCheckSaved.Interval = 2000
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 600)
        Me.Controls.Add(Me.pTitleBackground)
        Me.Controls.Add(Me.dbpTabsMenuContainer)
        Me.Controls.Add(Me.tbcMainTabs)
        Me.Controls.Add(Me.dbpNotificationsBar)
        Me.Controls.Add(Me.dbpToastNotification)
        Me.KeyPreview = True
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picboxLastNotification, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxSpecAnShortDurationWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDevFunctSel_Assigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDevFunctSel_Available, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxOlyTabletRX_LED, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvListManualNetConfigUpdate_to, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvListManualNetConfigUpdate_from, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvOtherDevices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAutoDetected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxSystemTestTxStopTestCmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxSystemTestTxStartTestCmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAllFaults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OvalShape1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVnetworkInterfaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxNetworkAvailability, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVeventDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxEventDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVevents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFloorPlansReorderList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxInsertGateway, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxInsertGatewayAddedOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVgateways, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSettingsEmailRecipients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxAdminLoginUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxInsertPointLuminPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxInsertPointLuminAddedOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVavailableLuminaires, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVLumDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxLumDetailsNote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxLumDetailsPulseOnMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVpoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxLuminairesSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxUserLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxLanguageSettingFlag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxUSB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxAppLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.dbpToastNotification.ResumeLayout(False)
        Me.dbpNotificationsBar.ResumeLayout(False)
        Me.dbpFileViewContainer.ResumeLayout(False)
        Me.tabFile.ResumeLayout(False)
        Me.dbpSpecAnDisplaysContainer.ResumeLayout(False)
        Me.dbpSpectrumAnalyze.ResumeLayout(False)
        Me.tabSpectrumAnalysis.ResumeLayout(False)
        Me.dbpDevFuncSelectContainer.ResumeLayout(False)
        Me.tabDeviceFunctionSelect.ResumeLayout(False)
        Me.tlpTabletInfo.ResumeLayout(False)
        Me.dbpEvralorTabletInfo.ResumeLayout(False)
        Me.tabEvralorTabletInfo.ResumeLayout(False)
        Me.dbpWlessNetConfigContainer.ResumeLayout(False)
        Me.tabWlessNetConfig.ResumeLayout(False)
        Me.dbpRssiTesterContainer.ResumeLayout(False)
        Me.tabRSSITester.ResumeLayout(False)
        Me.tlbOtherDevicesSum.ResumeLayout(False)
        Me.dbpOtherDevsList.ResumeLayout(False)
        Me.dbpOtherDevsAdminTools.ResumeLayout(False)
        Me.dbpOtherDevsContainer.ResumeLayout(False)
        Me.tabOtherDevices.ResumeLayout(False)
        Me.dbpOtherOptionsViewContainer.ResumeLayout(False)
        Me.tabOtherOptions.ResumeLayout(False)
        Me.tlpAutoDetectionTotalFound.ResumeLayout(False)
        Me.dbpAutoDetectionContainer.ResumeLayout(False)
        Me.dbpAutoDetectionViewContainer.ResumeLayout(False)
        Me.tabAutoDetection.ResumeLayout(False)
        Me.dbpLampTestViewContainer.ResumeLayout(False)
        Me.DoubleBufferedPanel3.ResumeLayout(False)
        Me.dbpSystemTestViewContainer.ResumeLayout(False)
        Me.tabSystemTest.ResumeLayout(False)
        Me.dbpAllFaultsContainer.ResumeLayout(False)
        Me.dbpAllFaultsViewContainer.ResumeLayout(False)
        Me.tabAllFaults.ResumeLayout(False)
        Me.dbpCommunicationStatistics.ResumeLayout(False)
        Me.dbpNetworkInterfacesContainer.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.dbpInfoContainer.ResumeLayout(False)
        Me.tabInfo.ResumeLayout(False)
        Me.dbpAllCommandsContainer.ResumeLayout(False)
        Me.tabAllCommands.ResumeLayout(False)
        Me.dbpEventDetailsContainer.ResumeLayout(False)
        Me.dbpEventDetailsViewContainer.ResumeLayout(False)
        Me.tabEventDetails.ResumeLayout(False)
        Me.dbpEventsContainer.ResumeLayout(False)
        Me.dbpEventsViewContainer.ResumeLayout(False)
        Me.tabEvents.ResumeLayout(False)
        Me.dbpInsertPointSelectTypeView.ResumeLayout(False)
        Me.tabInsertPointSelectType.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.dbpFloorPlansReorderViewContainer.ResumeLayout(False)
        Me.tabFloorPlansReorder.ResumeLayout(False)
        Me.gboxInsertGatewayConnectionType.ResumeLayout(False)
        Me.dbpInsertGatewayViewContainer.ResumeLayout(False)
        Me.tabInsertGateway.ResumeLayout(False)
        Me.tlpGatewaysListSum.ResumeLayout(False)
        Me.dbpGatewaysList.ResumeLayout(False)
        Me.dbpGatewaysAdminTools.ResumeLayout(False)
        Me.dbpGatewaysViewContainer.ResumeLayout(False)
        Me.tabGateways.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.tlpSettingsScreenBrightness.ResumeLayout(False)
        Me.dbpSettingsTabletContainer.ResumeLayout(False)
        Me.tabSettingsTablet.ResumeLayout(False)
        Me.dbpSettingsEmailRecipientsContainer.ResumeLayout(False)
        Me.tabEmailSettingsRecipients.ResumeLayout(False)
        Me.tlpSettingsEmailsHowToSmtpHostPort.ResumeLayout(False)
        Me.tlpSettingsEmailsHowToConfigureAcc.ResumeLayout(False)
        Me.dbpSettingsEmailSenderContainer.ResumeLayout(False)
        Me.tabEmailSettingsSender.ResumeLayout(False)
        Me.tbcEmailSettings.ResumeLayout(False)
        Me.tlpSettingsEmailsSendScheduledScheduledGeneralReportMails.ResumeLayout(False)
        Me.dbpSettingsEmailsContainer.ResumeLayout(False)
        Me.tabSettingsEmails.ResumeLayout(False)
        Me.dbpSettingsNotificationsContainer.ResumeLayout(False)
        Me.tabSettingsNotifications.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.dbpSettingsTestsContainer.ResumeLayout(False)
        Me.tabSettingsTests.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.tlpSettingsTimeoutCounterLimit.ResumeLayout(False)
        Me.tlpSettingsHowManyTimesFaultDebounce.ResumeLayout(False)
        Me.dbpSettingsGeneralContainer.ResumeLayout(False)
        Me.tabSettingsGeneral.ResumeLayout(False)
        Me.tbcSettings.ResumeLayout(False)
        Me.dbpSettingsViewContainer.ResumeLayout(False)
        Me.tabSettings.ResumeLayout(False)
        Me.dbpAdminLoginViewContainer.ResumeLayout(False)
        Me.tabAdminLogin.ResumeLayout(False)
        Me.gboxInsertFloorPlanSize.ResumeLayout(False)
        Me.gboxInsertFloorPlanBackground.ResumeLayout(False)
        Me.dbpInsertFloorPlanContainer.ResumeLayout(False)
        Me.tabInsertFloorPlan.ResumeLayout(False)
        Me.gboxInsertPointDuration.ResumeLayout(False)
        Me.gboxInsertPointMaintained.ResumeLayout(False)
        Me.dbpInsertPointContainer.ResumeLayout(False)
        Me.tabInsertPoint.ResumeLayout(False)
        Me.dbpLanguagesContainer.ResumeLayout(False)
        Me.tabLanguages.ResumeLayout(False)
        Me.dbpFloorPlansContainer.ResumeLayout(False)
        Me.dbpFloorPlansAdminToolsContainer.ResumeLayout(False)
        Me.dbpFloorPlansViewContainer.ResumeLayout(False)
        Me.tabFloorPlans.ResumeLayout(False)
        Me.dbpLumDetails.ResumeLayout(False)
        Me.dbpLumDetailsViewContainer.ResumeLayout(False)
        Me.tabLumDetails.ResumeLayout(False)
        Me.dbpLumList.ResumeLayout(False)
        Me.dbpLuminairesFilters.ResumeLayout(False)
        Me.dbpLuminairesAdminToolsContainer.ResumeLayout(False)
        Me.dbpMainViewContainer.ResumeLayout(False)
        Me.tabLuminairesList.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.dbpHomeViewContainer.ResumeLayout(False)
        Me.tabHome.ResumeLayout(False)
        Me.tbcMainTabs.ResumeLayout(False)
        Me.flpMainMenu.ResumeLayout(False)
        Me.dbpTabsMenuContainer.ResumeLayout(False)
        Me.pTitleBackground.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
