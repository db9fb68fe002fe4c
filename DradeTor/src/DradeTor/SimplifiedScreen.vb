' Converts a screen control and the signs on it into a plain object that can be serialized, and
' builds a new screen control back from that object. The constructor that takes a SchemeScreen
' copies its Guid as text, its original size, its background image as base64 text, and a
' SimplifiedSign for each LuminaireSign child control. ConvertToSchemeScreen reverses this. It
' parses the ID, decodes the image, and adds each sign that converts successfully. The two private
' helpers at the end carry the image in both directions.
Imports System.IO

Namespace DradeTor
<Serializable()> Public Class SimplifiedScreen

    Private _ID As String
    Private _Name As String
    Private _Width As Integer
    Private _Height As Integer
    Private _BackgroundImageString As String
    ''' <summary>
    ''' Both constructors create this list, so ConvertToSchemeScreen can loop over it without a null
    ''' check; a deserializer can still replace it through the Signs setter.
    ''' </summary>
    Private _Signs As List(Of SimplifiedSign)

    <JsonConfigAttrib()> Public Property ID As String
        Get
            Return _ID
        End Get
        Set(value As String)
            _ID = value
        End Set
    End Property

    <JsonConfigAttrib()> Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property

    <JsonConfigAttrib()> Public Property Width As Integer
        Get
            Return _Width
        End Get
        Set(value As Integer)
            _Width = value
        End Set
    End Property

    <JsonConfigAttrib()> Public Property Height As Integer
        Get
            Return _Height
        End Get
        Set(value As Integer)
            _Height = value
        End Set
    End Property

    <JsonConfigAttrib()> Public Property BackgroundImageString As String
        Get
            Return _BackgroundImageString
        End Get
        Set(value As String)
            _BackgroundImageString = value
        End Set
    End Property

    <JsonConfigAttrib()> Public Property Signs As List(Of SimplifiedSign)
        Get
            Return _Signs
        End Get
        Set(value As List(Of SimplifiedSign))
            _Signs = value
        End Set
    End Property

    ''' <summary>
    ''' Size is taken from OriginalSize rather than the control's current size, so a resized screen
    ''' is saved at the size it was designed at.
    ''' </summary>
    Public Sub New(ByRef scr As SchemeScreen)
        Signs = New List(Of SimplifiedSign)
        Me.ID = scr.ID.ToString
        Me.Name = scr.Name
        Me.Width = scr.OriginalSize.Width
        Me.Height = scr.OriginalSize.Height
        Me.BackgroundImageString = ConvertImageToBase64Str(scr.BackgroundImage)
        ' Only child controls of type LuminaireSign are kept; any other control on the screen is
        ' not carried into the simplified copy.
        For Each crtSign As LuminaireSign In scr.Controls.OfType(Of LuminaireSign)
            Me.Signs.Add(New SimplifiedSign(crtSign))
        Next
    End Sub

    ''' <summary>
    ''' Apart from Signs, every field stays at its default: Nothing for strings and 0 for the sizes.
    ''' </summary>
    Public Sub New() 'Needed

        Signs = New List(Of SimplifiedSign)

    End Sub

    Public Function ConvertToSchemeScreen() As SchemeScreen
        Dim tmpSchemeScreen As New SchemeScreen()
        tmpSchemeScreen.Width = Width
        tmpSchemeScreen.Height = Height
        ' OriginalSize is set to the restored width and height, so a screen that is saved and
        ' reloaded keeps the same original size.
        tmpSchemeScreen.OriginalSize = New Size(tmpSchemeScreen.Width, tmpSchemeScreen.Height)
        tmpSchemeScreen.Name = Name
        ' New Guid throws if ID is Nothing or is not in Guid format, so an ID edited by hand can
        ' stop the whole conversion.
        tmpSchemeScreen.ID = New Guid(ID)
        tmpSchemeScreen.BackColor = Color.White
        tmpSchemeScreen.BackgroundImageLayout = ImageLayout.Zoom
        ' A screen saved without a background leaves BackgroundImageString as Nothing, and the
        ' rebuilt screen then has no image.
        If BackgroundImageString IsNot Nothing Then
            tmpSchemeScreen.BackgroundImage = ConvertBase64StrToImage(BackgroundImageString)
        End If

        For Each crtSign As SimplifiedSign In Signs
            Dim tmpSign As LuminaireSign = crtSign.ConvertToLuminaireSign
            ' ConvertToLuminaireSign can return Nothing; such signs are skipped rather than added
            ' as empty controls.
            If tmpSign IsNot Nothing Then
                tmpSchemeScreen.Controls.Add(tmpSign)
            End If
        Next

        Return tmpSchemeScreen

    End Function

#Region "Picture handling"

    Private Function ConvertImageToBase64Str(ByRef img As Image) As String
        If img Is Nothing Then Return Nothing

        Dim memStream As New MemoryStream()
        ' The image is saved in its own RawFormat, so the bytes keep the encoding the image was
        ' loaded with, for example PNG stays PNG.
        img.Save(memStream, img.RawFormat)
        Dim encodedString As String = Convert.ToBase64String(memStream.ToArray())

        Return encodedString

    End Function

    Private Function ConvertBase64StrToImage(ByRef base64Str As String) As Image
        ' Convert.FromBase64String throws FormatException on text that is not valid base64.
        Dim memStream As New MemoryStream(Convert.FromBase64String(base64Str))
        ' The memory stream is left open, which GDI+ requires for as long as an Image created by
        ' FromStream is in use.
        Dim img As Image = Image.FromStream(memStream)

        Return img

    End Function

#End Region

End Class
End Namespace
