Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BootDBPath() As String
            Get
                Return CType(Me("BootDBPath"), String)
            End Get
            Set(ByVal value As String)
                Me("BootDBPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property DBPath() As String
            Get
                Return CType(Me("DBPath"), String)
            End Get
            Set(ByVal value As String)
                Me("DBPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property YoshikiPath() As String
            Get
                Return CType(Me("YoshikiPath"), String)
            End Get
            Set(ByVal value As String)
                Me("YoshikiPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CdeBoot() As Boolean
            Get
                Return CType(Me("CdeBoot"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CdeBoot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property FirstBoot() As Boolean
            Get
                Return CType(Me("FirstBoot"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FirstBoot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DispErr() As Boolean
            Get
                Return CType(Me("DispErr"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DispErr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Control")> _
        Public Property ScreenColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ScreenColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ScreenColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LoginPass() As Boolean
            Get
                Return CType(Me("LoginPass"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LoginPass") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AutoTitle() As Boolean
            Get
                Return CType(Me("AutoTitle"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoTitle") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Aldevo.My.MySettings
            Get
                Return Global.Aldevo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
