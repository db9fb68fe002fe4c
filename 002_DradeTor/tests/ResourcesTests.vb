Imports System.Reflection
Imports System.Resources

''' <summary>
''' The resources the program reads: each .resx is embedded under the name its designer class
''' asks for, every property of the designer classes that are built returns a value, and the
''' texts that code parses have the form their readers expect.
''' </summary>
Public Class ResourcesTests
    Private Shared ReadOnly App As Assembly = Assembly.Load("DradeTor")

    Private Shared Function Manager(name As String) As ResourceManager
        Return New ResourceManager(name, App)
    End Function

    <Fact>
    Public Sub EveryResourceSet_IsEmbeddedUnderTheNameItsReaderUses()
        Dim embedded = App.GetManifestResourceNames()
        For Each name In {"DradeTor.English", "DradeTor.Greek", "DradeTor.Norwegian", "DradeTor.Swedish",
                          "DradeTor.Ixneria", "DradeTor.GR7600", "DradeTor.Resources",
                          "DradeTor.My.Resources", "DradeTor.My.Strings"}
            Assert.Contains(name & ".resources", embedded)
        Next
    End Sub

    <Fact>
    Public Sub EveryPropertyOfTheBuiltResourceClasses_ReturnsAValue()
        Dim checkedTypes = 0
        For Each t In App.GetTypes()
            Dim rm = t.GetProperty("ResourceManager", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If rm Is Nothing OrElse rm.PropertyType IsNot GetType(ResourceManager) Then Continue For
            checkedTypes += 1
            For Each p In t.GetProperties(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
                If p.Name = "ResourceManager" OrElse p.Name = "Culture" Then Continue For
                Assert.True(p.GetValue(Nothing) IsNot Nothing, t.FullName & "." & p.Name)
            Next
        Next
        Assert.True(checkedTypes >= 10, checkedTypes & " resource classes")
    End Sub

    <Fact>
    Public Sub Placeholders_LoadAsImagesAndIcons()
        Dim images = Manager("DradeTor.Resources")
        Assert.IsType(Of System.Drawing.Bitmap)(images.GetObject("Great_Britain_38"))
        Assert.IsType(Of System.Drawing.Icon)(images.GetObject("honeyWireless_logo"))
        Assert.IsType(Of System.Drawing.Bitmap)(Manager("DradeTor.Resources").GetObject("exit_sign_circle_45_red"))
    End Sub

    <Fact>
    Public Sub GatewayCatalogue_HoldsTheUsbIpAndWifiLines()
        Dim codes = Manager("DradeTor.Resources").GetString("gateways").
            Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).
            Select(Function(line) line.Split(";"c)(0)).ToList()
        Dim branding = Manager("DradeTor.Ixneria")
        Assert.Contains(branding.GetString("USB_Gateway_Model_Name"), codes)
        Assert.Contains(branding.GetString("IP_Eth_Gateway_Model_Name"), codes)
        Assert.Contains(branding.GetString("IP_Wlan_Gateway_Model_Name"), codes)
    End Sub

    <Fact>
    Public Sub WebPage_LoadsKnockoutAndTheDataThatParsesAsJson()
        Dim images = Manager("DradeTor.Resources")
        Assert.Contains("src=""knockout-3.4.2""", images.GetString("index"))
        Assert.Contains("http_root_data", images.GetString("index"))
        Assert.StartsWith("/*!" & vbLf & " * Knockout JavaScript library v3.4.2", images.GetString("knockout_3_4_2"))
        Assert.NotEmpty(Newtonsoft.Json.Linq.JObject.Parse(images.GetString("http_root_data")).Properties())
    End Sub

    <Fact>
    Public Sub Settings_StartWithAnEmptyLanguageAndAPositiveDelay()
        Dim settingsType = App.GetType("My.MySettings")
        Dim settings = settingsType.GetProperty("Default").GetValue(Nothing)
        Assert.Same(settings, App.GetType("App.SettingsModule").GetProperty("Settings", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing))
        Dim properties = DirectCast(settings, System.Configuration.ApplicationSettingsBase).Properties
        Assert.Equal("", properties("Language").DefaultValue)
        Assert.True(CInt(properties("delayBlockingButton").DefaultValue) > 0)
    End Sub
End Class
