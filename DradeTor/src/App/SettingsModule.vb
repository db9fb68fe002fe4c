Namespace App
    ''' <summary>
    ''' The per-user settings under the name the App and DradeTor code use; the same object as
    ''' My.Settings. Inside namespace App a bare Settings binds here, not to DradeTor.Settings.
    ''' </summary>
    Module SettingsModule
        Friend ReadOnly Property Settings As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
