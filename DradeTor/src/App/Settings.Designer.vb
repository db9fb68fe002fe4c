Option Strict On
Option Explicit On

' The per-user settings of the program, stored by ApplicationSettingsBase in the user's
' configuration file. My.Settings and App.SettingsModule.Settings are this one object.
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ' Mono writes a setting that still has its default value as empty, which then does not
        ' read back: each setting is given its value before the save.
        Public Overrides Sub Save()
            For Each setting As Global.System.Configuration.SettingsProperty In Properties
                Me(setting.Name) = Me(setting.Name)
            Next
            MyBase.Save()
        End Sub

        ' Empty by default: the start takes the Case Else of the language switch, which applies
        ' English and stores its code here.
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Language() As String
            Get
                Return CType(Me("Language"), String)
            End Get
            Set(ByVal value As String)
                Me("Language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property RecentFile1() As String
            Get
                Return CType(Me("RecentFile1"), String)
            End Get
            Set(ByVal value As String)
                Me("RecentFile1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property RecentFile2() As String
            Get
                Return CType(Me("RecentFile2"), String)
            End Get
            Set(ByVal value As String)
                Me("RecentFile2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property RecentFile3() As String
            Get
                Return CType(Me("RecentFile3"), String)
            End Get
            Set(ByVal value As String)
                Me("RecentFile3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property RecentFile4() As String
            Get
                Return CType(Me("RecentFile4"), String)
            End Get
            Set(ByVal value As String)
                Me("RecentFile4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property RecentFile5() As String
            Get
                Return CType(Me("RecentFile5"), String)
            End Get
            Set(ByVal value As String)
                Me("RecentFile5") = value
            End Set
        End Property

        ' Milliseconds a command button stays disabled after a command is sent.
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>
        Public Property delayBlockingButton() As Integer
            Get
                Return CType(Me("delayBlockingButton"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("delayBlockingButton") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
