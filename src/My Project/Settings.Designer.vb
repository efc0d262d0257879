Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProcessingFolder() As String
            Get
                Return CType(Me("ProcessingFolder"), String)
            End Get
            Set(ByVal value As String)
                Me("ProcessingFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SMTPServer() As String
            Get
                Return CType(Me("SMTPServer"), String)
            End Get
            Set(ByVal value As String)
                Me("SMTPServer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SMTPPort() As String
            Get
                Return CType(Me("SMTPPort"), String)
            End Get
            Set(ByVal value As String)
                Me("SMTPPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SMTPUseSSL() As Boolean
            Get
                Return CType(Me("SMTPUseSSL"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SMTPUseSSL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SMTPUsername() As String
            Get
                Return CType(Me("SMTPUsername"), String)
            End Get
            Set(ByVal value As String)
                Me("SMTPUsername") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SMTPPassword() As String
            Get
                Return CType(Me("SMTPPassword"), String)
            End Get
            Set(ByVal value As String)
                Me("SMTPPassword") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ReplyToEmail() As String
            Get
                Return CType(Me("ReplyToEmail"), String)
            End Get
            Set(ByVal value As String)
                Me("ReplyToEmail") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property iSeries() As String
            Get
                Return CType(Me("iSeries"), String)
            End Get
            Set(ByVal value As String)
                Me("iSeries") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Library() As String
            Get
                Return CType(Me("Library"), String)
            End Get
            Set(ByVal value As String)
                Me("Library") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProcessingFolderAP() As String
            Get
                Return CType(Me("ProcessingFolderAP"), String)
            End Get
            Set(ByVal value As String)
                Me("ProcessingFolderAP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SMTPServerAP() As String
            Get
                Return CType(Me("SMTPServerAP"), String)
            End Get
            Set(ByVal value As String)
                Me("SMTPServerAP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SMTPPortAP() As String
            Get
                Return CType(Me("SMTPPortAP"), String)
            End Get
            Set(ByVal value As String)
                Me("SMTPPortAP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SMTPUseSSLAP() As Boolean
            Get
                Return CType(Me("SMTPUseSSLAP"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SMTPUseSSLAP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SMTPUsernameAP() As String
            Get
                Return CType(Me("SMTPUsernameAP"), String)
            End Get
            Set(ByVal value As String)
                Me("SMTPUsernameAP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SMTPPasswordAP() As String
            Get
                Return CType(Me("SMTPPasswordAP"), String)
            End Get
            Set(ByVal value As String)
                Me("SMTPPasswordAP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ReplyToEmailAP() As String
            Get
                Return CType(Me("ReplyToEmailAP"), String)
            End Get
            Set(ByVal value As String)
                Me("ReplyToEmailAP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property iSeriesAP() As String
            Get
                Return CType(Me("iSeriesAP"), String)
            End Get
            Set(ByVal value As String)
                Me("iSeriesAP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LibraryAP() As String
            Get
                Return CType(Me("LibraryAP"), String)
            End Get
            Set(ByVal value As String)
                Me("LibraryAP") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Mailer.My.MySettings
            Get
                Return Global.Mailer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
