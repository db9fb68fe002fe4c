Imports System.Drawing
Imports System.Windows.Forms
Imports DradeTor

Public Class ModelControlsTests

    <Fact>
    Public Sub CustomTabControl_WithoutTabs_PagesFillTheControl()
        Using tabs As New CustomTabControl()
            tabs.Size = New Size(300, 200)
            Dim page As New TabPage("one")
            tabs.TabPages.Add(page)
            tabs.TabPages.Add(New TabPage("two"))
            tabs.CreateControl()
            Assert.True(tabs.ShowTabs)
            Assert.True(tabs.DisplayRectangle.Top > 0)

            tabs.ShowTabs = False
            tabs.PerformLayout()
            Assert.Equal(New Rectangle(0, 0, 300, 200), tabs.DisplayRectangle)
            Assert.Equal(New Rectangle(0, 0, 300, 200), page.Bounds)

            ' Pages are still changed from code.
            tabs.SelectedIndex = 1
            Assert.Equal(1, tabs.SelectedIndex)

            tabs.ShowTabs = True
            tabs.PerformLayout()
            Assert.True(tabs.DisplayRectangle.Top > 0)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleBufferedPanel_BothNamesAreOnePanel()
        Using panel As New DradeTor.UserInterface.DoubleBufferedPanel()
            Dim asBase As DradeTor.DoubleBufferedPanel = panel
            Assert.IsAssignableFrom(Of Panel)(asBase)
        End Using
    End Sub

    <Fact>
    Public Sub TextBoxEx_IsATextBox()
        Using box As New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
            box.Text = "abc"
            Assert.IsAssignableFrom(Of TextBox)(box)
            Assert.Equal("abc", box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TabPageComparer_OrdersByCaption()
        Dim pages As New List(Of TabPage) From {New TabPage("Basement"), New TabPage("attic"), New TabPage("Cellar")}
        pages.Sort(New TabPageComparer())
        Assert.Equal(New String() {"attic", "Basement", "Cellar"}, pages.Select(Function(p) p.Text).ToArray())
    End Sub

    <Fact>
    Public Sub DeviceComms_ForgetsTheConnectionsItHandedOut()
        Dim comms As New DeviceComms()
        Dim first = comms.Add_new_usb_connection()
        Dim second = comms.Add_new_usb_connection()
        Assert.NotNull(first)
        Assert.NotSame(first, second)
        comms.Remove_usb_connection(first)
        comms.Remove_usb_connection(Nothing)
        comms.Remove_all_usb_connections()
        Assert.False(second.IsOpen)
    End Sub

End Class
