Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblSystemTestTitle As Label
    Friend WithEvents ovlSystemTestLampTestMadePoints As OverallValueLabel
    Friend WithEvents picboxSystemTestTxStopTestCmd As PictureBox
    Friend WithEvents picboxSystemTestTxStartTestCmd As PictureBox
    Friend WithEvents lblSystemTestTxStopTestCounter As Label
    Friend WithEvents lblSystemTestTxStartTestCounter As Label
    Friend WithEvents lblLampTestTxStopTestCounterValue As Label
    Friend WithEvents lblLampTestTxStartLampTestCounterValue As Label
    Friend WithEvents tmrPerformScheduledTests As Timer
    Friend WithEvents tbcSettings As TabControl
    Friend WithEvents tabSettingsGeneral As TabPage
    Friend WithEvents dbpSettingsGeneralContainer As DoubleBufferedPanel
    Friend WithEvents lblSettingsHowManyTimesFaultDebounce As Label
    Friend WithEvents txtoskTimesFaultDebounceLimit As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents btnSetDebounceLimit As Button
    Friend WithEvents lblSettingsTimeoutCounterLimit As Label
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents chkSettingsLowRssiAsFault As CheckBox
    Friend WithEvents txtoskSettingsLowRssiLimit As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents btnSettingsLowRssiLimitSet As Button
    Friend WithEvents txtoskTimeoutCounterLimit As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents btnSetTimeoutCounterLimit As Button
    Friend WithEvents tabSettingsTests As TabPage
    Friend WithEvents dbpSettingsTestsContainer As DoubleBufferedPanel
    Friend WithEvents cboxSettingsFunctionTestDayInterval As ComboBox
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents txtoskSettingsLampTestResendIntervalValue As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents btnSettingsLampTestResendIntervalSet As Button
    Friend WithEvents lblSettingsLampTestResendInterval As Label
    Friend WithEvents dtSettingsFunctionTestTimeInterval As DateTimePicker
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents lblFunctionTestIntervalAtTitle As Label
    Friend WithEvents lblFunctionTestIntervalRunEveryTitle As Label
    Friend WithEvents lblSettingsFunctionTestTitle As Label
    Friend WithEvents btnSettingsFunctionTestSet As Button
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents btnSettingsCapacityTest2Set As Button
    Friend WithEvents dtSettingsCapacityTestTime2 As DateTimePicker
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents btnSettingsCapacityTest1Set As Button
    Friend WithEvents dtSettingsCapacityTestTime1 As DateTimePicker
    Friend WithEvents lblSettingsBatteryTestTitle As Label
    Friend WithEvents dtSettingsCapacityTestDate2 As DateTimePicker
    Friend WithEvents chkSettingsCapacityTestEnabled2 As CheckBox
    Friend WithEvents dtSettingsCapacityTestDate1 As DateTimePicker
    Friend WithEvents chkSettingsCapacityTestEnabled1 As CheckBox
    Friend WithEvents lblInsertPointModelDescription As Label
    Friend WithEvents btnAllFaultsRegisterLuminaire As Button
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents Col_ActiveNetIfsName As DataGridViewTextBoxColumn
    Friend WithEvents Col_ActiveNetIfsIP As DataGridViewTextBoxColumn
End Class
End Namespace
