Namespace DradeTor
''' <summary>
''' Settings of the panel (EventTextMapper.panelset). Only the field is declared by the callers;
''' nothing reads a member of it.
''' </summary>
Public Class PanelSettings
End Class

''' <summary>
''' Settings of one zone (EventTextMapper.settingsZones). Only the field is declared by the
''' callers; nothing reads a member of it.
''' </summary>
Public Class ZoneSetting
End Class
End Namespace
