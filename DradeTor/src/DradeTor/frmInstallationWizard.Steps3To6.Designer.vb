Namespace DradeTor
Partial Class frmInstallationWizard
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblWirelessNetConfigWizardTitle As Label
    Friend WithEvents tabStep6 As TabPage
    Friend WithEvents lblFailedDevicesSum As Label
    Friend WithEvents dgvInstallWizardFailedDevices As DataGridView
    Friend WithEvents Col_Failed_Devices_UID As DataGridViewTextBoxColumn
    Friend WithEvents Col_Failed_Devices_Name As DataGridViewTextBoxColumn
    Friend WithEvents Col_Failed_Devices_Type As DataGridViewTextBoxColumn
    Friend WithEvents btnFinishInstallWizard As Button
    Friend WithEvents lblInstallWizardResult As Label
    Friend WithEvents tabStep5 As TabPage
    Friend WithEvents txtInstallWizardΝIDDisplay As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents tlpCurrentStateTplContainer As TableLayoutPanel
    Friend WithEvents tlpCurrentStateControlsContainer As TableLayoutPanel
    Friend WithEvents lblConfigChangeProgressStatus As Label
    Friend WithEvents picboxConfigChangeProgressStatus As PictureBox
    Friend WithEvents txtInstallWizardRFChannelDisplay As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtInstallWizardSIDDisplay As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents Label2 As Label
    Friend WithEvents pbarSIDChangeProgress As ProgressBar
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lblRunningTargetGwayTitle As Label
    Friend WithEvents dgvInstallWizardRunningTargetGway As DataGridView
    Friend WithEvents Col_RunningTargetGwayUID As DataGridViewTextBoxColumn
    Friend WithEvents Col_RunningTargetGwayName As DataGridViewTextBoxColumn
    Friend WithEvents Col_RunningTargetGwayConnType As DataGridViewTextBoxColumn
    Friend WithEvents Col_RunningTargetGwayIPorSerial As DataGridViewTextBoxColumn
    Friend WithEvents lblRemainingDevicesRatio As Label
    Friend WithEvents lblRemainingDevicesTitle As Label
    Friend WithEvents tabStep4 As TabPage
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents txtoskInstallWizardΝID As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents Label1 As Label
    Friend WithEvents btnStep4Cancel As Button
    Friend WithEvents btnStep4Continue As Button
    Friend WithEvents chkInstallWizardCustomSettings As CheckBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents cboxInstallWizardRfChannel As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents txtoskInstallWizardSID As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents Label4 As Label
    Friend WithEvents lblInstallWizardTargetGwayTitle As Label
    Friend WithEvents dgvInstallWizardTargetGway As DataGridView
    Friend WithEvents Col_TargetGwayUID As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayNID As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayName As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayConnType As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayIPorSerial As DataGridViewTextBoxColumn
    Friend WithEvents tabStep3 As TabPage
    Friend WithEvents tlpAutoDetectionTotalFound As TableLayoutPanel
    Friend WithEvents lblDevicesFoundValue As Label
    Friend WithEvents lblDevicesFoundTitle As Label
    Friend WithEvents lblDevicesScanningCountdown As Label
    Friend WithEvents lblDevicesScanningCountdownTitle As Label
    Friend WithEvents btnStep3Cancel As Button
    Friend WithEvents btnDevicesReScan As Button
    Friend WithEvents btnStep3Continue As Button
    Friend WithEvents dgvInstallWizardFoundDevices As DataGridView
    Friend WithEvents Col_InstallWizardUnregDeviceUID As DataGridViewTextBoxColumn
End Class
End Namespace
