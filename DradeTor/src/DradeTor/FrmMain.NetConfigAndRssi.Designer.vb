Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInsertGatewayBubbleAddNewIP As System.Windows.Forms.Label
    Friend WithEvents picboxInsertGatewayAddedOk As System.Windows.Forms.PictureBox
    Friend WithEvents lblInsertGatewayBubbleAddNewName As System.Windows.Forms.Label
    Friend WithEvents lblInsertGatewayModelDescription As System.Windows.Forms.Label
    Friend WithEvents Col_AutoDetectedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_AutoDetectedType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_AutoDetectedModel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ovlOtherOptsMultifuncDevices As OverallValueLabel
    Friend WithEvents ovlOtherOptsManualInstallTool As OverallValueLabel
    Friend WithEvents ovlOtherOptsRssiTest As OverallValueLabel
    Friend WithEvents btnSettingsManufacturerMenu As System.Windows.Forms.Button
    Friend WithEvents rbInsertFloorPlanBGexisting As System.Windows.Forms.RadioButton
    Friend WithEvents ovlFloorPlansEditFloor As OverallValueLabel
    Friend WithEvents dbpWlessNetConfigContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents btnManualNetConfigUpdateProcessUpdateSelected As System.Windows.Forms.Button
    Friend WithEvents lblManualNetConfigUpdateProcessTo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dgvListManualNetConfigUpdate_to As System.Windows.Forms.DataGridView
    Friend WithEvents lblManualNetConfigUpdateProcessFrom As System.Windows.Forms.Label
    Friend WithEvents dgvListManualNetConfigUpdate_from As System.Windows.Forms.DataGridView
    Friend WithEvents btnManualNetConfigUpdateProcessScan As System.Windows.Forms.Button
    Friend WithEvents lblManualNetConfigUpdateSID_from As System.Windows.Forms.Label
    Friend WithEvents lblManualNetConfigUpdateRFChannel_from As System.Windows.Forms.Label
    Friend WithEvents lblManualNetConfigUpdateProcessTitle As System.Windows.Forms.Label
    Friend WithEvents btnManualNetConfigUpdateProcessGoBack As System.Windows.Forms.Button
    Friend WithEvents tabDeviceFunctionSelect As System.Windows.Forms.TabPage
    Friend WithEvents dbpDevFuncSelectContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents cboxDevFuncSelectFunctions As System.Windows.Forms.ComboBox
    Friend WithEvents btnDevFuncSelectRemoveSelected As System.Windows.Forms.Button
    Friend WithEvents btnDevFuncSelectAddSelected As System.Windows.Forms.Button
    Friend WithEvents lblDevFuncSelectAssigned As System.Windows.Forms.Label
    Friend WithEvents dgvDevFunctSel_Assigned As System.Windows.Forms.DataGridView
    Friend WithEvents lblDevFuncSelectAvailable As System.Windows.Forms.Label
    Friend WithEvents dgvDevFunctSel_Available As System.Windows.Forms.DataGridView
    Friend WithEvents lblDevFuncSelectTitle As System.Windows.Forms.Label
    Friend WithEvents btnDevFuncSelectGoBack As System.Windows.Forms.Button
    Friend WithEvents tmr_Insttool_UpdateAvailable As System.Windows.Forms.Timer
    Friend WithEvents tmr_RSSITester_Update As System.Windows.Forms.Timer
    Friend WithEvents tabRSSITester As System.Windows.Forms.TabPage
    Friend WithEvents dbpRssiTesterContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents btnRSSITesterConfigUpdate As System.Windows.Forms.Button
    Friend WithEvents lblRssiTesterConfigSID As System.Windows.Forms.Label
    Friend WithEvents lblRssiTesterConfigChannel As System.Windows.Forms.Label
    Friend WithEvents lblRssiTesterConfigTitle As System.Windows.Forms.Label
    Friend WithEvents btnRssiTesterGoBack As System.Windows.Forms.Button
    Friend WithEvents tmr_DevFunctSel_UpdateAvailable As System.Windows.Forms.Timer
    Friend WithEvents txtoskRssiTesterConfigSID As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskManualNetConfigUpdateSID_from As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskManualNetConfigUpdateSID_to As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents tlpSettingsEmailsSendScheduledScheduledGeneralReportMails As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSettingsEmailsSendScheduledReportMailsIntervalSet As System.Windows.Forms.Button
End Class
End Namespace
