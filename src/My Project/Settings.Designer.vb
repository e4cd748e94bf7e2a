Namespace My

    ''' <summary>
    ''' The current user and that user's settings, kept between runs.
    ''' </summary>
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
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SUserID() As String
            Get
                Return CType(Me("SUserID"), String)
            End Get
            Set(ByVal value As String)
                Me("SUserID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SUserName() As String
            Get
                Return CType(Me("SUserName"), String)
            End Get
            Set(ByVal value As String)
                Me("SUserName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SLang() As Integer
            Get
                Return CType(Me("SLang"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SLang") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SBGUnit() As Integer
            Get
                Return CType(Me("SBGUnit"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SBGUnit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SBPUnit() As Integer
            Get
                Return CType(Me("SBPUnit"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SBPUnit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SHeightUnit() As Integer
            Get
                Return CType(Me("SHeightUnit"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SHeightUnit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SWeightUnit() As Integer
            Get
                Return CType(Me("SWeightUnit"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SWeightUnit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SMeter() As Integer
            Get
                Return CType(Me("SMeter"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SMeter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SCom() As Integer
            Get
                Return CType(Me("SCom"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SCom") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Teldalor.My.MySettings
            Get
                Return Global.Teldalor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
