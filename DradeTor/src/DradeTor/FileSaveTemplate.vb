' Holds what a saved file contains: a master panel, its simplified screens, and the app version
' string, each tagged for JSON config handling.
Namespace DradeTor
    <Serializable>
    Public Class FileSaveTemplate
        <JsonConfigAttrib()>
        Public Property Master As New MasterPanel
        <JsonConfigAttrib()>
        Public Property Screens As New List(Of SimplifiedScreen)
        <JsonConfigAttrib()>
        Public Property FileVersion As String = Global.App.EventTextMapper.BuildAppVersionString()

        Public Sub New()
        End Sub
        ''' <summary>
        ''' FileVersion is not copied from fst, so the copy keeps the current app's version string.
        ''' </summary>
        Public Sub New(ByVal fst As FileSaveTemplate)
            Master = fst.Master
            Screens = fst.Screens
        End Sub
    End Class
End Namespace
