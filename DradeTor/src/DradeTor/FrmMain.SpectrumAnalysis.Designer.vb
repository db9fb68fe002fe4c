Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkSettingsEmailsSendScheduledReportMails As System.Windows.Forms.CheckBox
    Friend WithEvents cboxSettingsEmailsSendScheduledReportMailsInterval As System.Windows.Forms.ComboBox
    Friend WithEvents tmrSendScheduledGeneralReport As System.Windows.Forms.Timer
    Friend WithEvents btnRssiTesterConfigDefaultValues As System.Windows.Forms.Button
    Friend WithEvents ovlFileSaveFile As DradeTor.OverallValueLabel
    Friend WithEvents ovlHomeLumsInEmergency As DradeTor.OverallValueLabel
    Friend WithEvents ovlHomeOtherDevicesAllFaults As DradeTor.OverallValueLabel
    Friend WithEvents ovlHomeOtherDevicesSum As DradeTor.OverallValueLabel
    Friend WithEvents lblHomeOtherDevicesStatusTitle As System.Windows.Forms.Label
    Friend WithEvents lblOtherDevicesSumTitle As System.Windows.Forms.Label
    Friend WithEvents tlbOtherDevicesSum As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOtherDevicesSumValue As System.Windows.Forms.Label
    Friend WithEvents tlpGatewaysListSum As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblGatewaysListSumValue As System.Windows.Forms.Label
    Friend WithEvents lblGatewaysListSumTitle As System.Windows.Forms.Label
    Friend WithEvents tlpSettingsHowManyTimesFaultDebounce As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpAutoDetectionTotalFound As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAutoDetectionTotalFoundValue As System.Windows.Forms.Label
    Friend WithEvents lblAutoDetectionTotalFoundTitle As System.Windows.Forms.Label
    Friend WithEvents Col_DevFunctSel_name2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_DevFunctSel_ftdiserial2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_DevFunctSel_function2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_DevFunctSel_ftdiserial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ManualNetConfigToUid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ManualNetConfigToNodeType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ManualNetConfigFromUid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ManualNetConfigFromNodeType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblHomeFaultsTitle As System.Windows.Forms.Label
    Friend WithEvents ovlSystemTestNotFullyChargedPoints As DradeTor.OverallValueLabel
    Friend WithEvents tabSpectrumAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents dbpSpectrumAnalyze As DradeTor.DoubleBufferedPanel
    Friend WithEvents btnSpectrumAnalyzerGoBack As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ovlOtherOptsSpectrumAnalysis As DradeTor.OverallValueLabel
    Friend WithEvents btnSpecAnalysisStop As System.Windows.Forms.Button
    Friend WithEvents btnSpecAnalysisStart As System.Windows.Forms.Button
    Friend WithEvents btnSpecAnPositionNext As System.Windows.Forms.Button
    Friend WithEvents lblSpecAnPositionTimeDisplay As System.Windows.Forms.Label
    Friend WithEvents picboxSpecAnShortDurationWarning As System.Windows.Forms.PictureBox
    Friend WithEvents lblSpecAnShortDurationWarning As System.Windows.Forms.Label
    Friend WithEvents dbpSpecAnDisplaysContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents lblSpecAnLastRunMeasurements As System.Windows.Forms.Label
    Friend WithEvents lblSpecAnLastRunDuration As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMaxColorMemo As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel18 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel17 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel15 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel13 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel11 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel10 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel9 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel8 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel5 As System.Windows.Forms.Label
    Friend WithEvents lblSpectAnalysisChannel4 As System.Windows.Forms.Label
End Class
End Namespace
