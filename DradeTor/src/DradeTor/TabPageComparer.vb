Namespace DradeTor
''' <summary>
''' Orders tab pages by their caption (EventTextMapper.SortTabPages).
''' </summary>
Public Class TabPageComparer
    Implements IComparer(Of TabPage)

    Public Function Compare(x As TabPage, y As TabPage) As Integer Implements IComparer(Of TabPage).Compare
        If x Is y Then Return 0
        If x Is Nothing Then Return -1
        If y Is Nothing Then Return 1
        Return String.Compare(x.Text, y.Text, StringComparison.CurrentCultureIgnoreCase)
    End Function

End Class
End Namespace
