Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents dbpAllCommandsContainer As DoubleBufferedPanel
    Friend WithEvents ovlAllCommandsStopTest As OverallValueLabel
    Friend WithEvents ovlAllCommandsStartBatTest As OverallValueLabel
    Friend WithEvents lblAllCommandsTitle As Label
    Friend WithEvents ovlAllCommandsStartLampTest As OverallValueLabel
    Friend WithEvents ovlAllCommandsRequestStatus As OverallValueLabel
    Friend WithEvents ovlAllCommandsInihibitLuminairy As OverallValueLabel
    Friend WithEvents ovlAllCommandsResetFaults As OverallValueLabel
    Friend WithEvents ovlAllCommandsCloseLamp As OverallValueLabel
    Friend WithEvents ovlAllCommandsResetSoftware As OverallValueLabel
    Friend WithEvents ovlAllCommandsDaliStartIdentification As OverallValueLabel
    Friend WithEvents ovlAllCommandsDimmingLevel0 As OverallValueLabel
    Friend WithEvents ovlAllCommandsDimmingLevel100 As OverallValueLabel
    Friend WithEvents ovlAllCommandsDimmingLevel20 As OverallValueLabel
    Friend WithEvents ovlAllCommandsDimmingLevel80 As OverallValueLabel
    Friend WithEvents ovlAllCommandsDimmingLevel40 As OverallValueLabel
    Friend WithEvents ovlAllCommandsDimmingLevel60 As OverallValueLabel
    Friend WithEvents btnLumDetailsMoreCommands As Button
    Friend WithEvents btnLumDetailsRequestStatusCmd As Button
    Friend WithEvents btnAllCommandsGoBack As Button
    Friend WithEvents btnEventsListClear As Button
    Friend WithEvents btnEventDetailsGoBack As Button
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents lblTitleBarFaultSign As Label
    Friend WithEvents lblTitleBarInEmergencySign As Label
    Friend WithEvents lblTitleBarInTestSign As Label
    Friend WithEvents ovlLuminairesLumsOnline As OverallValueLabel
    Friend WithEvents ovlLuminairesLumsInEmergency As OverallValueLabel
    Friend WithEvents ovlHomeInfo As OverallValueLabel
    Friend WithEvents tabInfo As TabPage
    Friend WithEvents dbpInfoContainer As DoubleBufferedPanel
    Friend WithEvents lblInfoSoftwareVersionValue As Label
    Friend WithEvents lblInfoSoftwareVersion As Label
    Friend WithEvents lblTabInfoTitle As Label
    Friend WithEvents DGVnetworkInterfaces As DataGridView
    Friend WithEvents tmrConnDelay As Timer
    Friend WithEvents Label6 As Label
    Friend WithEvents lblInsertGatewayFTserial As Label
    Friend WithEvents lblInsertGatewayIP As Label
    Friend WithEvents txtoskInsertGatewayFTSerialNumber As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents btnLumDetailsDelete As Button
    Friend WithEvents ovlFileNew As OverallValueLabel
    Friend WithEvents btnInsertPointGoBack As Button
    Friend WithEvents btnInsertFloorPlanGoBack As Button
    Friend WithEvents btnAdminLoginGoBack As Button
    Friend WithEvents btnInsertGatewayGoBack As Button
End Class
End Namespace
