Namespace My

    ''' <summary>
    ''' HideModuleName lets code reach Settings as My.Settings without naming this module.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.VBPdfEncrypt.My.MySettings
            Get
                ' Every read returns the same shared default instance.
                Return Global.VBPdfEncrypt.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
