Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents BatteryIndicatorTabletInfo1 As BatteryIndicator
    Friend WithEvents txtoskTabletInfoBatLevelNoAvgDebug As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents Label13 As Label
    Friend WithEvents ovlOtherOptsCheck4Update As OverallValueLabel
    Friend WithEvents txtoskTabletInfoInternalComm As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblTabletInfoInternalComm As Label
    Friend WithEvents lblInfoNetworkStatus As Label
    Friend WithEvents picboxNetworkAvailability As PictureBox
    Friend WithEvents btnSettingsScreensaverSettings As Button
    Friend WithEvents btnSettingsDateTimeSettings As Button
    Friend WithEvents btnSettingsNetSettings As Button
    Friend WithEvents tabSettingsTablet As TabPage
    Friend WithEvents dbpSettingsTabletContainer As DoubleBufferedPanel
    Friend WithEvents tlpSettingsScreenBrightness As TableLayoutPanel
    Friend WithEvents lblSettingsTabletScreenBrightness As Label
    Friend WithEvents cboxSettingsTabletScreenBrightness As ComboBox
    Friend WithEvents btnSettingsTabletScreenBrightnessSet As Button
    Friend WithEvents tmrPingEthGways As Timer
    Friend WithEvents ovlOtherOptsExportLogfilesToUSB As OverallValueLabel
    Friend WithEvents btnSettingsWiFi As Button
    Friend WithEvents ovlOtherOptsConfigureIpGateway As OverallValueLabel
    Friend WithEvents lblAdminForgotPass As Label
    Friend WithEvents ovlSystemTestInForcedEmergencyPoints As OverallValueLabel
    Friend WithEvents Col_Address As DataGridViewTextBoxColumn
    Friend WithEvents Col_Zone As DataGridViewTextBoxColumn
    Friend WithEvents Col_Name As DataGridViewTextBoxColumn
    Friend WithEvents Col_Gateway As DataGridViewTextBoxColumn
    Friend WithEvents Col_Type As DataGridViewTextBoxColumn
    Friend WithEvents Col_Installed As DataGridViewCheckBoxColumn
    Friend WithEvents Col_Luminaire As DataGridViewTextBoxColumn
    Friend WithEvents Col_Duration As DataGridViewTextBoxColumn
    Friend WithEvents Col_Maintained As DataGridViewTextBoxColumn
    Friend WithEvents Col_Notes As DataGridViewTextBoxColumn
    Friend WithEvents Col_FullyCharged As DataGridViewImageColumn
    Friend WithEvents Col_BatteryTest As DataGridViewImageColumn
    Friend WithEvents Col_LampTest As DataGridViewImageColumn
    Friend WithEvents Col_BatteryFault As DataGridViewImageColumn
    Friend WithEvents Col_NotConnectedBattery As DataGridViewImageColumn
    Friend WithEvents Col_LampFault As DataGridViewImageColumn
    Friend WithEvents Col_ChargerFault As DataGridViewImageColumn
    Friend WithEvents Col_MainsFault As DataGridViewImageColumn
    Friend WithEvents Col_InForcedEmergency As DataGridViewTextBoxColumn
    Friend WithEvents Col_Hopcounter As DataGridViewTextBoxColumn
    Friend WithEvents Col_Rssi As DataGridViewTextBoxColumn
    Friend WithEvents Col_EventsCounter As DataGridViewTextBoxColumn
    Friend WithEvents Col_StatusCounter As DataGridViewTextBoxColumn
    Friend WithEvents Col_LumVersion As DataGridViewTextBoxColumn
    Friend WithEvents Col_ModVersion As DataGridViewTextBoxColumn
    Friend WithEvents Col_RC1181version As DataGridViewTextBoxColumn
    Friend WithEvents Col_DimmingLevel As DataGridViewTextBoxColumn
    Friend WithEvents Col_LastAutonomy As DataGridViewTextBoxColumn
    Friend WithEvents Col_LampTestMade As DataGridViewTextBoxColumn
    Friend WithEvents Col_GatewayName As DataGridViewTextBoxColumn
    Friend WithEvents Col_GatewayIPSerial As DataGridViewTextBoxColumn
    Friend WithEvents Col_GatewayUid As DataGridViewTextBoxColumn
    Friend WithEvents Col_GatewayModel As DataGridViewTextBoxColumn
    Friend WithEvents Col_GatewayConnStatus As DataGridViewTextBoxColumn
    Friend WithEvents Col_GatewaySID As DataGridViewTextBoxColumn
    Friend WithEvents Col_GatewayRFChannel As DataGridViewTextBoxColumn
    Friend WithEvents Col_GatewayVersion As DataGridViewTextBoxColumn
End Class
End Namespace
