Namespace DradeTor
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents OvalShape1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnReceive As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button

    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TimerOverallValuesUpdater As System.Windows.Forms.Timer
    Friend WithEvents picBoxUSB As System.Windows.Forms.PictureBox
    Friend WithEvents DGVpoints As System.Windows.Forms.DataGridView
    Friend WithEvents btnShowFloorPlansView As System.Windows.Forms.Button
    Friend WithEvents dbpMainViewContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents dbpLumDetailsViewContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents DGVLumDetails As System.Windows.Forms.DataGridView
    Friend WithEvents Col_ValueName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblLumDetailsOnlineSign As System.Windows.Forms.Label
    Friend WithEvents lblLumName As System.Windows.Forms.Label
    Friend WithEvents lblLumModelDesc As System.Windows.Forms.Label
    Friend WithEvents dbpLumList As DradeTor.DoubleBufferedPanel
    Friend WithEvents lblLumListTitle As System.Windows.Forms.Label
    Friend WithEvents dbpLumDetails As DradeTor.DoubleBufferedPanel
    Friend WithEvents dbpFloorPlansViewContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents dbpFloorPlansContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents lblFloorPlansTitle As System.Windows.Forms.Label
    Friend WithEvents ovlFloorPlansAddNewFloor As DradeTor.OverallValueLabel
    Friend WithEvents ovlFloorPlansDeleteFloor As DradeTor.OverallValueLabel
    Friend WithEvents btnShowLuminairesView As System.Windows.Forms.Button
    Friend WithEvents dbpTabsMenuContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents chkDrawLuminSign As System.Windows.Forms.CheckBox
    Friend WithEvents btnShowHomeView As System.Windows.Forms.Button
    Friend WithEvents DGVavailableLuminaires As System.Windows.Forms.DataGridView
    Friend WithEvents dbpHomeViewContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents ovlHomeLumsAllFault As DradeTor.OverallValueLabel
    Friend WithEvents tbcMainTabs As DradeTor.CustomTabControl
    Friend WithEvents tabHome As System.Windows.Forms.TabPage
    Friend WithEvents tabLuminairesList As System.Windows.Forms.TabPage
    Friend WithEvents tabLumDetails As System.Windows.Forms.TabPage
    Friend WithEvents tabFloorPlans As System.Windows.Forms.TabPage
    Friend WithEvents ovlHomeLumsSum As DradeTor.OverallValueLabel
    Friend WithEvents ovlHomeSwitchUserLevel As DradeTor.OverallValueLabel
    Friend WithEvents ovlHomeShowFileActionsTab As DradeTor.OverallValueLabel
    Friend WithEvents ovlHomeGatewaysAllFaults As DradeTor.OverallValueLabel
    Friend WithEvents ovlHomeGatewaysSum As DradeTor.OverallValueLabel
    Friend WithEvents lblHomeCommonActionsTitle As System.Windows.Forms.Label
    Friend WithEvents lblHomeGatewaysStatusTitle As System.Windows.Forms.Label
    Friend WithEvents lblHomeLuminaireStatusTitle As System.Windows.Forms.Label
    Friend WithEvents ovlHomeLumsOnTest As DradeTor.OverallValueLabel
    Friend WithEvents tabLanguages As System.Windows.Forms.TabPage
    Friend WithEvents dbpLanguagesContainer As DradeTor.DoubleBufferedPanel
    Friend WithEvents lblLanguagesTitle As System.Windows.Forms.Label
    Friend WithEvents ovlEnglishLang As DradeTor.OverallValueLabel
End Class
End Namespace
