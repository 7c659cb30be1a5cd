Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property lblPathMDB() As String
            Get
                Return CType(Me("lblPathMDB"), String)
            End Get
            Set(ByVal value As String)
                Me("lblPathMDB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("001")> _
        Public Property lblCodeDossier() As String
            Get
                Return CType(Me("lblCodeDossier"), String)
            End Get
            Set(ByVal value As String)
                Me("lblCodeDossier") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property lblRaisonDossier() As String
            Get
                Return CType(Me("lblRaisonDossier"), String)
            End Get
            Set(ByVal value As String)
                Me("lblRaisonDossier") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2026")> _
        Public Property lblExercice_En_Cours() As String
            Get
                Return CType(Me("lblExercice_En_Cours"), String)
            End Get
            Set(ByVal value As String)
                Me("lblExercice_En_Cours") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property lblEMPType() As String
            Get
                Return CType(Me("lblEMPType"), String)
            End Get
            Set(ByVal value As String)
                Me("lblEMPType") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ZalneTra.My.MySettings
            Get
                Return Global.ZalneTra.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
