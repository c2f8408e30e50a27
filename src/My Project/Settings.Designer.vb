'------------------------------------------------------------------------------
' My.Settings: the user-scoped settings named in Settings.settings.
'------------------------------------------------------------------------------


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

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Opponent() As String
            Get
                Return CType(Me("Opponent"), String)
            End Get
            Set(ByVal value As String)
                Me("Opponent") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global._9_Mens_Morris.My.MySettings
            Get
                Return Global._9_Mens_Morris.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
