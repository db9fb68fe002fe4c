' Holds a gateway model's code, connection type and description, and picks a display image from
' the code. The three properties carry JsonConfigAttrib, so a serializer built on that attribute
' writes them. GetImage starts from the no-image icon and, because its Select Case tests the
' constant 1, returns the result of GetImage1, which matches the codes ending in _1.
Option Compare Text

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization
Imports System

Namespace DradeTor
<Serializable>
Public Class GatewayModel

    Private _Code As String
    ''' <summary>
    ''' Properties without this marker are skipped by the contract resolver when it is parameterized
    ''' on JsonConfigAttrib.
    ''' </summary>
    <JsonConfigAttrib> Public Property Code As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            _Code = value
        End Set
    End Property

    Private _ConnectionType As String
    <JsonConfigAttrib> Public Property ConnectionType As String
        Get
            Return _ConnectionType
        End Get
        Set(ByVal value As String)
            _ConnectionType = value
        End Set
    End Property

    Private _Description As String
    <JsonConfigAttrib> Public Property Description As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property


    Public Function GetImage() As System.Drawing.Image
        ' Fallback image, kept if no branch below assigns one.
        Dim bitmap As System.Drawing.Image = App.LocalizedImages.icon_no_image_small
        Select Case 1
            Case 0
                bitmap = GetImage0()
            Case 1
                bitmap = GetImage1()
        End Select
        Return bitmap
    End Function


    Private Function GetImage0() As Drawing.Image
        Dim bitmap As System.Drawing.Image
        ' Option Compare Text makes these code matches case-insensitive; unlisted codes get the
        ' no-image icon.
        Select Case Me.Code
            Case sMODEL_CODE_GATEWAY_NFC, sMODEL_CODE_GATEWAY_NFCX
                bitmap = App.EventTextMapper.imgGatewayEthernet
            Case sMODEL_CODE_RSSI_TESTER
                bitmap = App.EventTextMapper.imgRssiTester
            Case Else
                bitmap = App.LocalizedImages.icon_no_image_small
        End Select
        Return bitmap
    End Function

    Private Function GetImage1() As Drawing.Image
        Dim bitmap As System.Drawing.Image
        ' Same mapping as GetImage0 but against the _1 code constants; matching is
        ' case-insensitive under Option Compare Text.
        Select Case Me.Code
            Case sMODEL_CODE_GATEWAY_NFC_1, sMODEL_CODE_GATEWAY_NFCX_1
                bitmap = App.EventTextMapper.imgGatewayEthernet
            Case sMODEL_CODE_RSSI_TESTER_1
                bitmap = App.EventTextMapper.imgRssiTester
            Case Else
                bitmap = App.LocalizedImages.icon_no_image_small
        End Select
        Return bitmap
    End Function


End Class
End Namespace
