Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property RPMs() As Single
            Get
                Return CType(Me("RPMs"), Single)
            End Get
            Set(ByVal value As Single)
                Me("RPMs") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Plot_Grid() As Boolean
            Get
                Return CType(Me("Plot_Grid"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Plot_Grid") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0.3")> _
        Public Property Light_Param() As Single
            Get
                Return CType(Me("Light_Param"), Single)
            End Get
            Set(ByVal value As Single)
                Me("Light_Param") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property BkgColor_R() As Single
            Get
                Return CType(Me("BkgColor_R"), Single)
            End Get
            Set(ByVal value As Single)
                Me("BkgColor_R") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property BkgColor_G() As Single
            Get
                Return CType(Me("BkgColor_G"), Single)
            End Get
            Set(ByVal value As Single)
                Me("BkgColor_G") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property BkgColor_B() As Single
            Get
                Return CType(Me("BkgColor_B"), Single)
            End Get
            Set(ByVal value As Single)
                Me("BkgColor_B") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0.2")> _
        Public Property HotSpotMin() As Single
            Get
                Return CType(Me("HotSpotMin"), Single)
            End Get
            Set(ByVal value As Single)
                Me("HotSpotMin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0.05")> _
        Public Property HotSpotSensitivity() As Single
            Get
                Return CType(Me("HotSpotSensitivity"), Single)
            End Get
            Set(ByVal value As Single)
                Me("HotSpotSensitivity") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")> _
        Public Property HotSpotRadius() As Single
            Get
                Return CType(Me("HotSpotRadius"), Single)
            End Get
            Set(ByVal value As Single)
                Me("HotSpotRadius") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
