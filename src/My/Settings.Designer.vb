Namespace My

    ''' <summary>
    ''' The installer's settings: which vendor's branding Form1_Load picks, and the cloud database
    ''' host.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Galteza() As Boolean
            Get
                Return CType(Me("Galteza"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Galteza") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Mivilio() As Boolean
            Get
                Return CType(Me("Mivilio"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Mivilio") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Quarevel() As Boolean
            Get
                Return CType(Me("Quarevel"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Quarevel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("db.instalacion.example")> _
        Public Property HostMivilio() As String
            Get
                Return CType(Me("HostMivilio"), String)
            End Get
            Set(ByVal value As String)
                Me("HostMivilio") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.instalador.My.MySettings
            Get
                Return Global.instalador.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
