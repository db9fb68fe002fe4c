' Describes a luminaire model by its code, description, maintained flag, duration and maximum lamp
' current, all held as strings, and maps the code to an icon image. IsMaintained turns the
' Maintained text into a Boolean, and GetImage picks one of two code-to-image tables. Option
' Compare Text makes the string comparisons in IsMaintained and in both Select Case blocks
' case-insensitive.
Option Compare Text

Namespace DradeTor
<Serializable>
Public Class LuminaireModel
    Private _Code As String
    ''' <summary>
    ''' The five stored values carry JsonConfigAttrib; the derived IsMaintained does not.
    ''' </summary>
    <JsonConfigAttrib>
    Public Property Code As String
        Get
            Return _Code
        End Get
        Set(value As String)
            _Code = value
        End Set
    End Property
    Private _Description As String
    <JsonConfigAttrib>
    Public Property Description As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property
    Private _Maintained As String
    <JsonConfigAttrib>
    Public Property Maintained As String
        Get
            Return _Maintained
        End Get
        Set(value As String)
            _Maintained = value
        End Set
    End Property
    ''' <summary>
    ''' Maintained text matching neither MaintainedTrueText nor MaintainedFalseText leaves the
    ''' getter without a Return, so it yields False, the Boolean default.
    ''' </summary>
    Public ReadOnly Property IsMaintained As Boolean
        Get
            If Maintained = Support.AppStrings.MaintainedTrueText() Then
                Return True
            ElseIf Maintained = Support.AppStrings.MaintainedFalseText() Then
                Return False
            End If
        End Get
    End Property
    Private _Duration As String
    <JsonConfigAttrib>
    Public Property Duration As String
        Get
            Return _Duration
        End Get
        Set(value As String)
            _Duration = value
        End Set
    End Property
    Private _MaxLampCurrent As String
    <JsonConfigAttrib>
    Public Property MaxLampCurrent As String
        Get
            Return _MaxLampCurrent
        End Get
        Set(value As String)
            _MaxLampCurrent = value
        End Set
    End Property
    Public Function GetImage() As Image
        Dim ret As Image = App.LocalizedImages.icon_no_image_small
        ' Set to 1 just before the Select, so the result comes from GetImage_Type1; the no-image
        ' icon assigned above is only the fallback for an unmatched selector.
        Dim chkCaseForImageType As Short = 1
        Select Case chkCaseForImageType
            Case 0
                ret = GetImage_Type0()
            Case 1
                ret = GetImage_Type1()
        End Select
        Return ret
    End Function
    ''' <summary>
    ''' Older table: three legacy codes each map to their own image, and any other Code gets the
    ''' no-image icon.
    ''' </summary>
    Private Function GetImage_Type0() As Image
        Dim ret As Image
        Select Case Code
            Case Support.AppStrings.LegacyModelCode1()
                ret = App.LocalizedImages.GRL_37_small
            Case Support.AppStrings.LegacyModelCode2()
                ret = App.LocalizedImages.GR_939
            Case Support.AppStrings.LegacyModelCode3()
                ret = App.LocalizedImages.GR_316_A_small
            Case Else
                ret = App.LocalizedImages.icon_no_image_small
        End Select
        Return ret
    End Function
    ''' <summary>
    ''' Current table: ModelCode7 to ModelCode9 share one group image and ModelCode10 to ModelCode12
    ''' another; any unmatched Code gets the no-image icon, and a Code differing only in letter case
    ''' still matches.
    ''' </summary>
    Private Function GetImage_Type1() As Image
        Dim ret As Image
        Select Case Code
            Case Support.AppStrings.ModelCode1()
                ret = App.LocalizedImages.SmallIcon290172
            Case Support.AppStrings.ModelCode2()
                ret = App.LocalizedImages.SmallIcon290057
            Case Support.AppStrings.ModelCode3()
                ret = App.LocalizedImages.MergedFinelineSmallIcon
            Case Support.AppStrings.ModelCode4()
                ret = App.LocalizedImages.SmallIcon290073
            Case Support.AppStrings.ModelCode5()
                ret = App.LocalizedImages.SmallIconGroupA
            Case Support.AppStrings.ModelCode6()
                ret = App.LocalizedImages.MergedFinelineSmallIconB
            Case Support.AppStrings.ModelCode7(), Support.AppStrings.ModelCode8(), Support.AppStrings.ModelCode9()
                ret = App.LocalizedImages.SmallIconGroupB
            Case Support.AppStrings.ModelCode10(), Support.AppStrings.ModelCode11(), Support.AppStrings.ModelCode12()
                ret = App.LocalizedImages.SmallIconGroupC
            Case Else
                ret = App.LocalizedImages.icon_no_image_small
        End Select
        Return ret
    End Function
End Class
End Namespace
