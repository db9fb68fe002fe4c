Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnFloorPlansReorderCancel As Button
    Friend WithEvents btnFloorPlansReorderApply As Button
    Friend WithEvents tbcFloorPlans As TabControl
    Friend WithEvents btnFloorPlansFullScreen As Button
    Friend WithEvents chkFloorPlansAlternateScreens As CheckBox
    Friend WithEvents tmrAlternateScreens As Timer
    Friend WithEvents dbpLuminairesAdminToolsContainer As DoubleBufferedPanel
    Friend WithEvents ovlLuminairesAddNew As OverallValueLabel
    Friend WithEvents ovlLuminairesLumsOnTest As OverallValueLabel
    Friend WithEvents ovlLuminairesLumsBatteryFault As OverallValueLabel
    Friend WithEvents ovlLuminairesLumsLampFault As OverallValueLabel
    Friend WithEvents ovlLuminairesLumsAllFault As OverallValueLabel
    Friend WithEvents ovlLuminairesLumsOffline As OverallValueLabel
    Friend WithEvents ovlLuminairesLumsSum As OverallValueLabel
    Friend WithEvents dbpGatewaysAdminTools As DoubleBufferedPanel
    Friend WithEvents dbpLuminairesFilters As DoubleBufferedPanel
    Friend WithEvents txtoskInsertPointAddress As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskInsertGatewaySysID As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblInsertGatewaySysID As Label
    Friend WithEvents txtoskInsertGatewayDevID As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblInsertGatewayDevID As Label
    Friend WithEvents tabInsertPointSelectType As TabPage
    Friend WithEvents dbpInsertPointSelectTypeView As DoubleBufferedPanel
    Friend WithEvents ovlPointTypeWirelessIO As OverallValueLabel
    Friend WithEvents lblPointTypesTitle As Label
    Friend WithEvents ovlPointTypeExtender As OverallValueLabel
    Friend WithEvents ovlPointTypeLuminaire As OverallValueLabel
    Friend WithEvents tmrAutoRefreshLuminairesStatus As Timer
    Friend WithEvents lblLumDetailsLiveStatusTitle As Label
    Friend WithEvents lblLumDetailsUID As Label
    Friend WithEvents picboxLumDetailsPulseOnMessage As PictureBox
    Friend WithEvents btnShowEvents As Button
    Friend WithEvents tabEvents As TabPage
    Friend WithEvents dbpEventsViewContainer As DoubleBufferedPanel
    Friend WithEvents dbpEventsContainer As DoubleBufferedPanel
    Friend WithEvents btnEventsListExport As Button
    Friend WithEvents lblEventsListTitle As Label
    Friend WithEvents DGVevents As DataGridView
    Friend WithEvents tabEventDetails As TabPage
    Friend WithEvents dbpEventDetailsViewContainer As DoubleBufferedPanel
    Friend WithEvents dbpEventDetailsContainer As DoubleBufferedPanel
    Friend WithEvents DGVeventDetails As DataGridView
    Friend WithEvents lblEventDetailsTitle As Label
    Friend WithEvents lblEventDetailsTime As Label
    Friend WithEvents lblEventDetailsDescription As Label
    Friend WithEvents picboxEventDetails As PictureBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents ovlHomeBroadcastCommands As OverallValueLabel
    Friend WithEvents tabAllCommands As TabPage
End Class
End Namespace
