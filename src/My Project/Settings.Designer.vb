' Generated from Settings.settings: the user-scoped settings, saved by My.Settings.Save.
Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0")>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://app.example/api")>
        Public Property apiURL() As String
            Get
                Return CType(Me("apiURL"), String)
            End Get
            Set(value As String)
                Me("apiURL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property clientID() As String
            Get
                Return CType(Me("clientID"), String)
            End Get
            Set(value As String)
                Me("clientID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ro_RO")>
        Public Property Language() As String
            Get
                Return CType(Me("Language"), String)
            End Get
            Set(value As String)
                Me("Language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property startMaximized() As Boolean
            Get
                Return CType(Me("startMaximized"), Boolean)
            End Get
            Set(value As Boolean)
                Me("startMaximized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property startOverTaskbar() As Boolean
            Get
                Return CType(Me("startOverTaskbar"), Boolean)
            End Get
            Set(value As Boolean)
                Me("startOverTaskbar") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property settingsPassword() As String
            Get
                Return CType(Me("settingsPassword"), String)
            End Get
            Set(value As String)
                Me("settingsPassword") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://app.timetrack.example/api_thumb/")>
        Public Property apiThumbURL() As String
            Get
                Return CType(Me("apiThumbURL"), String)
            End Get
            Set(value As String)
                Me("apiThumbURL") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.TorteDor.My.MySettings
            Get
                Return Global.TorteDor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
