Imports System.IO

Public Class StartTests
    <Fact>
    Public Sub Start_OpensTheMainWindowOnTheHomeTabWithADefaultProject()
        Dim form = MainWindow.Form
        Assert.Equal("tabHome", MainWindow.Run(Function() form.tbcMainTabs.SelectedTab.Name))
        Dim project = MainWindow.Run(Function() App.SettingsModule.Settings.RecentFile1)
        Assert.True(File.Exists(project), project)
    End Sub
End Class
