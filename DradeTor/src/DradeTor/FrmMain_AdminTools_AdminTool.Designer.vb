Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents lblAdminLoginAdminTitle As System.Windows.Forms.Label
    Friend WithEvents txtoskAdminLoginPassword As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents picboxAdminLoginUser As System.Windows.Forms.PictureBox
    Friend WithEvents btnAdminLoginLogin As System.Windows.Forms.Button
    Friend WithEvents lblAdminLoginWrongPass As System.Windows.Forms.Label
    Friend WithEvents lblUserLevel As System.Windows.Forms.Label
    Friend WithEvents picboxUserLevel As System.Windows.Forms.PictureBox
    Friend WithEvents btnShowSettings As System.Windows.Forms.Button
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents dbpSettingsViewContainer As DoubleBufferedPanel
    Friend WithEvents lblSettingsTabTitle As System.Windows.Forms.Label
    Friend WithEvents dbpFloorPlansAdminToolsContainer As DoubleBufferedPanel
    Friend WithEvents btnShowGatewaysView As System.Windows.Forms.Button
    Friend WithEvents tabGateways As System.Windows.Forms.TabPage
    Friend WithEvents dbpGatewaysViewContainer As DoubleBufferedPanel
    Friend WithEvents dbpGatewaysList As DoubleBufferedPanel
    Friend WithEvents lblGatewaysListTitle As System.Windows.Forms.Label
    Friend WithEvents DGVgateways As System.Windows.Forms.DataGridView
    Friend WithEvents lblGatewaysTitle As System.Windows.Forms.Label
    Friend WithEvents lblInsertPointSelectGateway As System.Windows.Forms.Label
    Friend WithEvents cboxInsertPointSelectGateway As System.Windows.Forms.ComboBox
    Friend WithEvents tabInsertGateway As System.Windows.Forms.TabPage
    Friend WithEvents dbpInsertGatewayViewContainer As DoubleBufferedPanel
    Friend WithEvents lblInsertGatewayTitle As System.Windows.Forms.Label
    Friend WithEvents lblInsertGatewaySelectGateway As System.Windows.Forms.Label
    Friend WithEvents picboxInsertGateway As System.Windows.Forms.PictureBox
    Friend WithEvents cboxInsertGatewaySelectGateway As System.Windows.Forms.ComboBox
    Friend WithEvents txtoskInsertGatewayIP As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskInsertGatewayName As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblInsertGatewayName As System.Windows.Forms.Label
    Friend WithEvents btnInsertGatewayCancel As System.Windows.Forms.Button
    Friend WithEvents btnInsertGatewayAddFinish As System.Windows.Forms.Button
    Friend WithEvents btnInsertGatewayAddNext As System.Windows.Forms.Button
    Friend WithEvents gboxInsertGatewayConnectionType As System.Windows.Forms.GroupBox
    Friend WithEvents lblInsertGatewayConnectionType As System.Windows.Forms.Label
    Friend WithEvents ovlGatewaysEditSelected As DradeTor.OverallValueLabel
    Friend WithEvents ovlGatewaysAddNew As DradeTor.OverallValueLabel
    Friend WithEvents ovlGatewaysDeleteSelected As DradeTor.OverallValueLabel
    Friend WithEvents tabFile As System.Windows.Forms.TabPage
    Friend WithEvents dbpFileViewContainer As DoubleBufferedPanel
    Friend WithEvents ovlFileSaveFileAs As DradeTor.OverallValueLabel
    Friend WithEvents ovlFileOpen As DradeTor.OverallValueLabel
    Friend WithEvents lblFileTitle As System.Windows.Forms.Label
    Friend WithEvents lblCurrentWorkingFileName As System.Windows.Forms.Label
    Friend WithEvents tmrCheckSaved As System.Windows.Forms.Timer
    Friend WithEvents flpMainMenu As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ovlFloorPlansReorderPlans As DradeTor.OverallValueLabel
    Friend WithEvents tabFloorPlansReorder As System.Windows.Forms.TabPage
    Friend WithEvents dbpFloorPlansReorderViewContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents dgvFloorPlansReorderList As System.Windows.Forms.DataGridView
    Friend WithEvents btnFloorPlansReorderMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnFloorPlansReorderMoveUp As System.Windows.Forms.Button

#End Region

End Class
End Namespace
