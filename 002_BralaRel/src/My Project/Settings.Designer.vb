Namespace My

    ''' <summary>
    ''' RunFile is the program the updater starts again; UpdateURI is the folder that holds ServerManifest.xml.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("BralaRel.exe")> _
        Public ReadOnly Property RunFile() As String
            Get
                Return CType(Me("RunFile"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8642/update/")> _
        Public ReadOnly Property UpdateURI() As String
            Get
                Return CType(Me("UpdateURI"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.BralaRel.My.MySettings
            Get
                Return Global.BralaRel.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
