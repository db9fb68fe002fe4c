Namespace DradeTor
''' <summary>
''' A floor plan: a double-buffered panel with the plan image as its background and the
''' LuminaireSign controls placed on it. Each floor-plan TabPage holds one. SimplifiedScreen
''' converts it to and from its saved form.
''' </summary>
Public Class SchemeScreen
    Inherits DoubleBufferedPanel

    ''' <summary>
    ''' Identifies the plan across saves; kept in the TabPage's Tag.
    ''' </summary>
    Public Property ID As Guid

    ''' <summary>
    ''' The size the plan was made with. Zooming sizes the screen as a percentage of it.
    ''' </summary>
    Public Property OriginalSize As Size

    ''' <summary>
    ''' The sign last clicked on this plan, or Nothing.
    ''' </summary>
    Public Property SelectedLuminaireSign As LuminaireSign

    Public Sub New()
        MyBase.New()
        ID = Guid.NewGuid()
        BackColor = Color.White
        BackgroundImageLayout = ImageLayout.Zoom
    End Sub

    Public Sub New(ByVal screenName As String, ByVal backgroundImg As Image, ByVal screenWidth As Integer, ByVal screenHeight As Integer)
        Me.New()
        Name = screenName
        BackgroundImage = backgroundImg
        Size = New Size(screenWidth, screenHeight)
        OriginalSize = Size
    End Sub

End Class
End Namespace
