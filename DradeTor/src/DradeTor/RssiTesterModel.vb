Option Compare Text

Imports App

Namespace DradeTor
''' <summary>
''' The icon depends only on Code, compared regardless of case under Option Compare Text.
''' </summary>
Public Class RssiTesterModel

#Region "Members"
    ''' <summary>
    ''' GetImage reads only Code. Description plays no part in choosing the icon.
    ''' </summary>
    Private _Code As String
    Private _Description As String
#End Region

#Region "Members access functions"
    Public Property Code() As String
        Set(ByVal Value As String)
            _Code = Value
        End Set
        Get
            Code = _Code
        End Get
    End Property


    Public Property Description() As String
        Set(ByVal Value As String)
            _Description = Value
        End Set
        Get
            Description = _Description
        End Get
    End Property


#End Region

#Region "Physical data access functions"

    Public Function GetImage() As Image

        ' There is no selector here. A single comparison chooses between the tester icon and the
        ' placeholder.
        If (Me.Code = CODE_RSSI_TESTER) Then
            Return LocalizedImages.SmallIcon290057
        Else
            ' Any Code other than the tester constant falls back to this placeholder.
            Return LocalizedImages.icon_no_image_small
        End If

    End Function

#End Region


End Class
End Namespace
