Option Strict On
Option Explicit On

' The project's own strings (App/Strings.resx, embedded as DradeTor.My.Strings).
Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class Strings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DradeTor.My.Strings", GetType(Strings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property UnknownType_Str() As String
            Get
                Return ResourceManager.GetString("UnknownType_Str", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Wireless_RSSI_Value_With_Unit_Formatting_Str() As String
            Get
                Return ResourceManager.GetString("Wireless_RSSI_Value_With_Unit_Formatting_Str", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Wireless_TimeToSend_Measured_in_msecs() As String
            Get
                Return ResourceManager.GetString("Wireless_TimeToSend_Measured_in_msecs", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
