Namespace My

    ''' <summary>
    ''' The wizard shares the Data Manager's settings (the two connection strings and the search
    ''' address), read from this program's own config file.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.evroDex.My.MySettings
            Get
                Return Global.evroDex.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
