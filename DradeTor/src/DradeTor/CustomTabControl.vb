Namespace DradeTor
''' <summary>
''' TabControl whose tab headers can be hidden. With ShowTabs = False only the page area shows and
''' pages are changed from code (SelectedIndex/SelectedTab).
''' </summary>
Public Class CustomTabControl
    Inherits TabControl

    Private _showTabs As Boolean = True

    Public Property ShowTabs As Boolean
        Get
            Return _showTabs
        End Get
        Set(value As Boolean)
            If _showTabs = value Then Return
            _showTabs = value
            ' The display rectangle is asked again when the handle is rebuilt or the control is
            ' laid out, so the pages grow over the former header strip.
            If IsHandleCreated Then RecreateHandle()
            PerformLayout()
        End Set
    End Property

    ''' <summary>
    ''' Without headers the pages take the whole client area.
    ''' </summary>
    Public Overrides ReadOnly Property DisplayRectangle As Rectangle
        Get
            If _showTabs Then Return MyBase.DisplayRectangle
            Return New Rectangle(0, 0, Width, Height)
        End Get
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' TCM_ADJUSTRECT: answering it without adjusting leaves no room for the headers.
        Const TCM_ADJUSTRECT As Integer = &H1328
        If Not _showTabs AndAlso m.Msg = TCM_ADJUSTRECT AndAlso Not DesignMode Then
            m.Result = New IntPtr(1)
            Return
        End If
        MyBase.WndProc(m)
    End Sub

End Class
End Namespace
