Namespace My
    ''' <summary>
    ''' My.Settings: the project's settings, as MySettings.Default.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        ''' <summary>
        ''' The HideModuleName attribute lets code reach this property as My.Settings without naming
        ''' the module, and each read returns MySettings.Default.
        ''' </summary>
        Friend ReadOnly Property Settings() As Global.Radio_Reference.My.MySettings
            Get
                Return Global.Radio_Reference.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
