Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ovlGreekLang As OverallValueLabel
    Friend WithEvents picboxExit As PictureBox
    Friend WithEvents btnLumDetailsGoBack As Button
    Friend WithEvents tabInsertPoint As TabPage
    Friend WithEvents dbpInsertPointContainer As DoubleBufferedPanel
    Friend WithEvents lblInsertPointTitle As Label
    Friend WithEvents gboxInsertPointMaintained As GroupBox
    Friend WithEvents lblInsertPointMaintained As Label
    Friend WithEvents gboxInsertPointDuration As GroupBox
    Friend WithEvents lblInsertPointDuration As Label
    Friend WithEvents picboxInsertPointLuminPic As PictureBox
    Friend WithEvents btnInsertPointCancel As Button
    Friend WithEvents btnInsertPointAddFinish As Button
    Friend WithEvents btnInsertPointAddNext As Button
    Friend WithEvents lblInsertPointName As Label
    Friend WithEvents chkInsertPointInstalled As CheckBox
    Friend WithEvents cboxInsertPointSelectModel As ComboBox
    Friend WithEvents cboxInsertPointSelectZone As ComboBox
    Friend WithEvents lblInsertPointNotes As Label
    Friend WithEvents lblInsertPointAddress As Label
    Friend WithEvents lblInsertPointSelectZone As Label
    Friend WithEvents lblInsertPointSelectModel As Label
    Friend WithEvents txtoskInsertPointName As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskInsertPointNotes As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents tabInsertFloorPlan As TabPage
    Friend WithEvents dbpInsertFloorPlanContainer As DoubleBufferedPanel
    Friend WithEvents lblInsertFloorPlanTitle As Label
    Friend WithEvents gboxInsertFloorPlanBackground As GroupBox
    Friend WithEvents rbInsertFloorPlanBGset As RadioButton
    Friend WithEvents rbInsertFloorPlanBGnone As RadioButton
    Friend WithEvents txtInsertFloorPlanBackgroundFilename As TextBox
    Friend WithEvents btnInsertFloorPlanLoadBackground As Button
    Friend WithEvents gboxInsertFloorPlanSize As GroupBox
    Friend WithEvents lblInsertFloorPlanWidth As Label
    Friend WithEvents lblInsertFloorPlanHeight As Label
    Friend WithEvents lblInsertFloorPlanPX2 As Label
    Friend WithEvents lblInsertFloorPlanPX1 As Label
    Friend WithEvents rbInsertFloorPlanCustomSize As RadioButton
    Friend WithEvents rbInsertFloorPlanPresetSize3 As RadioButton
    Friend WithEvents rbInsertFloorPlanPresetSize2 As RadioButton
    Friend WithEvents rbInsertFloorPlanPresetSize1 As RadioButton
    Friend WithEvents btnInsertFloorPlanCancel As Button
    Friend WithEvents btnInsertFloorPlanAdd As Button
    Friend WithEvents lblInsertFloorPlanName As Label
    Friend WithEvents txtoskInsertFloorPlanName As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblSystemDateTime As Label
    Friend WithEvents tmrUpdateCurrentDatetime As Timer
    Friend WithEvents txtoskInsertFloorPlanCustomHeight As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskInsertFloorPlanCustomWidth As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents tabAdminLogin As TabPage
    Friend WithEvents dbpAdminLoginViewContainer As DoubleBufferedPanel
    Friend WithEvents chkAdminLoginRevealPass As CheckBox
    Friend WithEvents lblAdminLoginPassTitle As Label
End Class
End Namespace
