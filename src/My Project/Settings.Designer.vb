Option Strict On
Option Explicit On

Namespace My

    'User settings read by LeerConfiguracionInicio and saved by GuardarConfiguracionInicio.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property Puerto() As Byte
            Get
                Return CType(Me("Puerto"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("Puerto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1213")> _
        Public Property FechaFabricacion() As Integer
            Get
                Return CType(Me("FechaFabricacion"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FechaFabricacion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property NumeroFabricacion() As Integer
            Get
                Return CType(Me("NumeroFabricacion"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NumeroFabricacion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("spanish")> _
        Public Property Idioma() As String
            Get
                Return CType(Me("Idioma"), String)
            End Get
            Set(ByVal value As String)
                Me("Idioma") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("999")> _
        Public Property Version() As Integer
            Get
                Return CType(Me("Version"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Version") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.BrilaLor.My.MySettings
            Get
                Return Global.BrilaLor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
