Option Strict On
Option Explicit On

Namespace My

    ''' <summary>My.Settings, the module that MySettings.Designer.vb leaves out.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        ''' <summary>
        ''' Read-only, so callers cannot assign a different settings object through My.Settings.
        ''' </summary>
        Friend ReadOnly Property Settings() As Global.WebHolder.My.MySettings
            Get
                ' Returns MySettings.Default instead of building a new MySettings on each access.
                Return Global.WebHolder.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
