Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnSettingsEmailsDeleteSenderMail As Button
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Timer1 As Timer
    Friend WithEvents btnEventsListPrint As Button
    Friend WithEvents btnFloorPlansRemoveLuminaireSign As Button
    Friend WithEvents MyToolTip As ToolTip
    Friend WithEvents btnGateWayListPrint As Button
    Friend WithEvents Col_AvailableLumsName As DataGridViewTextBoxColumn
    Friend WithEvents btnLuminairesListPrint As Button
    Friend WithEvents picboxLanguageSettingFlag As PictureBox
    Friend WithEvents ovlHomeOtherOptions As OverallValueLabel
    Friend WithEvents tabOtherOptions As TabPage
    Friend WithEvents dbpOtherOptionsViewContainer As DoubleBufferedPanel
    Friend WithEvents ovlOtherOptsImportNamingFile As OverallValueLabel
    Friend WithEvents ovlOtherOptsExportNamingFile As OverallValueLabel
    Friend WithEvents lblOtherOptionsTitle As Label
    Friend WithEvents ovlOtherOptsResetEntitiesStatus As OverallValueLabel
    Friend WithEvents ovlOtherOptsAddPoint As OverallValueLabel
    Friend WithEvents ovlOtherOptsAutoDetection As OverallValueLabel
    Friend WithEvents btnOtherOptionsGoBack As Button
    Friend WithEvents ovlOtherOptsPrintReport As OverallValueLabel
    Friend WithEvents btnShowOtherDevices As Button
    Friend WithEvents tabOtherDevices As TabPage
    Friend WithEvents dbpOtherDevsContainer As DoubleBufferedPanel
    Friend WithEvents lblOtherDevicesTitle As Label
    Friend WithEvents lblInsertPointBubbleAddNewAddress As Label
    Friend WithEvents picboxInsertPointLuminAddedOk As PictureBox
    Friend WithEvents btnFloorPlansPrint As Button
    Friend WithEvents btnEventDetailsShowInFloorPlan As Button
    Friend WithEvents btnLumDetailsShowInFloorPlan As Button
    Friend WithEvents picboxLumDetailsNote As PictureBox
    Friend WithEvents lblLumDetailsNotes As Label
    Friend WithEvents btnFloorPlansSizePlus10 As Button
    Friend WithEvents btnFloorPlansSizeMinus10 As Button
    Friend WithEvents lblFloorPlansCurrentPlanZoomLevel As Label
    Friend WithEvents lblFloorPlansZoomTitle As Label
    Friend WithEvents btnFloorPlansLockSignsPosition As Button
    Friend WithEvents dbpOtherDevsList As DoubleBufferedPanel
    Friend WithEvents btnOtherDevsPrint As Button
    Friend WithEvents lblOtherDevicesListTitle As Label
    Friend WithEvents dgvOtherDevices As DataGridView
    Friend WithEvents ovlOtherDevsAddExtender As OverallValueLabel
    Friend WithEvents dbpOtherDevsAdminTools As DoubleBufferedPanel
    Friend WithEvents ovlOtherDevsEditExtender As OverallValueLabel
    Friend WithEvents ovlOtherDevsDeleteExtender As OverallValueLabel
    Friend WithEvents dbpNotificationsBar As DoubleBufferedPanel
    Friend WithEvents btnSettingsChangeAdminPass As Button
    Friend WithEvents ovlOtherOptsInstallWizard As OverallValueLabel
    Friend WithEvents tabWlessNetConfig As TabPage
    Friend WithEvents lblInsertGatewayBubbleAddNewSerial As Label
End Class
End Namespace
