Option Compare Text

Imports App

Namespace DradeTor
''' <summary>
''' Code and Description are marked for configuration JSON.
''' </summary>
<Serializable>
Public Class ExtenderModel

#Region "Members"
    ''' <summary>
    ''' The backing fields have no attribute; only the Code and Description properties are marked
    ''' for configuration JSON.
    ''' </summary>
    Private _Code As String
    Private _Description As String
#End Region

#Region "Members access functions"
    <JsonConfigAttrib>
    Public Property Code() As String
        Set(ByVal Value As String)
            _Code = Value
        End Set
        Get
            Code = _Code
        End Get
    End Property


    <JsonConfigAttrib>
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
    ''' <summary>
    ''' gateway_selector is fixed at 1, so this always returns GetImage_Ixneria.
    ''' </summary>
    Public Function GetImage() As Image


        ' This placeholder is returned if gateway_selector is ever set to a value that no Case
        ' handles.
        Dim selectedImage As Image = LocalizedImages.icon_no_image_small

        Dim gateway_selector As Short = 1

        Select Case gateway_selector

            Case = 0

                selectedImage = GetImage_GR7600()

                ' Visual Basic cases never fall through, so Exit Select only leaves the block
                ' early and changes no result.
                Exit Select

            Case = 1

                selectedImage = GetImage_Ixneria()

                Exit Select

        End Select

        Return selectedImage
    End Function

    Public Function GetImage_GR7600() As Image

        ' Under Option Compare Text, Code matches regardless of case.
        If (Me.Code = CODE_GATEWAY_ETHERNET) Then
            ' This is the same image that GetImage_Ixneria returns, so the two gateway codes share
            ' one icon.
            Return imgGatewayEthernet
        Else
            Return LocalizedImages.icon_no_image_small
        End If

    End Function
    Public Function GetImage_Ixneria() As Image

        ' The check is the same as in GetImage_GR7600 but uses a different code constant. Only a
        ' Code equal to that constant gets the ethernet image.
        If (Me.Code = CODE_GATEWAY_ETHERNET_IXNERIA) Then
            Return imgGatewayEthernet
        Else
            ' Any other Code gets the placeholder icon.
            Return LocalizedImages.icon_no_image_small
        End If

    End Function

#End Region

End Class
End Namespace
