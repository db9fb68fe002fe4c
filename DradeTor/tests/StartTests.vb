Imports System.IO

Public Class StartTests
    <Fact>
    Public Sub Start_OpensTheMainWindowOnTheHomeTabWithADefaultProject()
        Dim form = MainWindow.Form
        Assert.Equal("tabHome", MainWindow.Run(Function() form.tbcMainTabs.SelectedTab.Name))
        ' The main tabs show no headers: the pages fill the tab control.
        Assert.True(MainWindow.Run(Function() form.tbcMainTabs.DisplayRectangle = form.tbcMainTabs.ClientRectangle))
        Dim project = MainWindow.Run(Function() App.SettingsModule.Settings.RecentFile1)
        Assert.True(File.Exists(project), project)
    End Sub
End Class
