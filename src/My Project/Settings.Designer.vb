Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        'Zuletzt gewählter Datensatz
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Dataset() As String
            Get
                Return CType(Me("Dataset"), String)
            End Get
            Set(ByVal value As String)
                Me("Dataset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property PlaySounds() As Boolean
            Get
                Return CType(Me("PlaySounds"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("PlaySounds") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.BlueM.Win.My.MySettings
            Get
                Return Global.BlueM.Win.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
