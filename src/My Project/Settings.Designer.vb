Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Where Database.Start_connection asks for the adware definitions.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://app.update-server.example/up_req")> _
        Public ReadOnly Property Update_Server_Address() As String
            Get
                Return CType(Me("Update_Server_Address"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Adware_Removal_Tool_by_DORMEVAN.My.MySettings
            Get
                Return Global.Adware_Removal_Tool_by_DORMEVAN.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
