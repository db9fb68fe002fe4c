Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnFileGoBack As System.Windows.Forms.Button
    Friend WithEvents btnPointTypesGoBack As System.Windows.Forms.Button
    Friend WithEvents btnInfoGoBack As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dbpCommunicationStatistics As DradeTor.DoubleBufferedPanel
    Friend WithEvents txtEventsCount As System.Windows.Forms.TextBox
    Friend WithEvents txtStatusCount As System.Windows.Forms.TextBox
    Friend WithEvents txtGoodPacks As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBadPacks As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTitleBarOnlineSign As System.Windows.Forms.Label
    Friend WithEvents dbpNetworkInterfacesContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents lblInfoNetworkIfsTitle As System.Windows.Forms.Label
    Friend WithEvents txtoskInfoTechInfoValue As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblInfoTechTelephone As System.Windows.Forms.Label
    Friend WithEvents lblInfoTechInfo As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtoskInfoTechTelephoneValue As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnInfoTechTelephoneSet As System.Windows.Forms.Button
    Friend WithEvents btnInfoTechInfoSet As System.Windows.Forms.Button
    Friend WithEvents dbpToastNotification As DradeTor.DoubleBufferedPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnToastClose As System.Windows.Forms.Button
    Friend WithEvents lblNotification As System.Windows.Forms.Label
    Friend WithEvents ovlAllCommandsSetTimeToSend As DradeTor.OverallValueLabel
    Friend WithEvents btnLumDetailsEdit As System.Windows.Forms.Button
    Friend WithEvents ovlLuminairesLumsNotLampTestMade As OverallValueLabel
    Friend WithEvents tmrShowRemainingTimeForRefresh As Timer
    Friend WithEvents ovlHomeAllFaults As DradeTor.OverallValueLabel
    Friend WithEvents tabAllFaults As System.Windows.Forms.TabPage
    Friend WithEvents dbpAllFaultsViewContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents dbpAllFaultsContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents lblAllFaultsTitle As Label
    Friend WithEvents dgvAllFaults As DataGridView
    Friend WithEvents lblLuminairesSearch As Label
    Friend WithEvents txtoskLuminairesSearchbox As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents picboxLuminairesSearch As PictureBox
    Friend WithEvents lblLuminairesSearchCurrentLang As Label
    Friend WithEvents lblLuminairesSearchInfo As Label
    Friend WithEvents btnAllFaultsGoBack As System.Windows.Forms.Button

    'SYSTEM TEST TAB--------------------------------------------
    Friend WithEvents tabSystemTest As System.Windows.Forms.TabPage

    'SYSTEM TEST VIEWPORTS
    Friend WithEvents dbpSystemTestViewContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents dbpLampTestViewContainer As DradeTor.DoubleBufferedPanel

    'SYSTEM TEST MAIN VIEWS
    Friend WithEvents DoubleBufferedPanel3 As DradeTor.DoubleBufferedPanel

    'SYSTEM TEST - STATISTICS FUNCTIONALITY
    Friend WithEvents ovlSystemTestOnlinePoints As DradeTor.OverallValueLabel
    Friend WithEvents ovlSystemTestInEmergencyPoints As DradeTor.OverallValueLabel
    Friend WithEvents ovlSystemTestAllPoints As DradeTor.OverallValueLabel
    Friend WithEvents ovlSystemTestInTestPoints As DradeTor.OverallValueLabel
    Friend WithEvents ovlSystemTestOfflinePoints As DradeTor.OverallValueLabel
    Friend WithEvents ovlSystemTestBatteryFaultPoints As DradeTor.OverallValueLabel
    Friend WithEvents ovlSystemTestAnyFaultPoints As DradeTor.OverallValueLabel
    Friend WithEvents ovlSystemTestLampFaultPoints As DradeTor.OverallValueLabel

    'SYSTEM TEST GLOBAL ELEMENTS
    Friend WithEvents lblSystemTestCountdown As Label
    Friend WithEvents btnSystemTestGoBack As Button
End Class
End Namespace
