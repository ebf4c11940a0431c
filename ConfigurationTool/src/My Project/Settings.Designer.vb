Namespace My

    ''' <summary>
    ''' The program's user settings: the faceplate colour of the live gauges ("WHITE" or "BLACK") and
    ''' the folder where the data log was last saved.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared m_DefaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return m_DefaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("BLACK")>
        Public Property FacePlateColor() As String
            Get
                Return CType(Me("FacePlateColor"), String)
            End Get
            Set(ByVal value As String)
                Me("FacePlateColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property SavePath() As String
            Get
                Return CType(Me("SavePath"), String)
            End Get
            Set(ByVal value As String)
                Me("SavePath") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ConfigurationTool.My.MySettings
            Get
                Return Global.ConfigurationTool.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
