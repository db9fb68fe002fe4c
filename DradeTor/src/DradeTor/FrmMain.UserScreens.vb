Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Controls and variables related to the user screens"

#End Region

End Class
End Namespace
