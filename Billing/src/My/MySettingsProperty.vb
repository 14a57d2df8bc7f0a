Namespace My

    ''' <summary>
    ''' My.Settings: the one shared instance of MySettings, as the settings designer gives it.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Billing.My.MySettings
            Get
                Return Global.Billing.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
