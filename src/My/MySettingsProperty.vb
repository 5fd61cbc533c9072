Namespace My
    ''' <summary>
    ''' HideModuleName lets callers write My.Settings without the module name, and that property
    ''' yields MySettings.Default.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.魔兽地图下载工具.My.MySettings
            Get
                Return Global.魔兽地图下载工具.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
