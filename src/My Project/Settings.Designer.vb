' My.Settings in the shape the settings designer generates (written by hand: the SDK build runs no designer).
Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property MostraBarMain() As Boolean
            Get
                Return CType(Me("MostraBarMain"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MostraBarMain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property MostraBarStatus() As Boolean
            Get
                Return CType(Me("MostraBarStatus"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MostraBarStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property MostraFrmHome() As Boolean
            Get
                Return CType(Me("MostraFrmHome"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MostraFrmHome") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property MostraFrmLogin() As Boolean
            Get
                Return CType(Me("MostraFrmLogin"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MostraFrmLogin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("00000000-0000-0000-0000-000000000000")>
        Public Property AziendaCorrenteGUID() As Global.System.Guid
            Get
                Return CType(Me("AziendaCorrenteGUID"), Global.System.Guid)
            End Get
            Set(ByVal value As Global.System.Guid)
                Me("AziendaCorrenteGUID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property AziendaCorrenteCI() As String
            Get
                Return CType(Me("AziendaCorrenteCI"), String)
            End Get
            Set(ByVal value As String)
                Me("AziendaCorrenteCI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DatabaseDS() As String
            Get
                Return CType(Me("DatabaseDS"), String)
            End Get
            Set(ByVal value As String)
                Me("DatabaseDS") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Jallavik.ADR.My.MySettings
            Get
                Return Global.Jallavik.ADR.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
