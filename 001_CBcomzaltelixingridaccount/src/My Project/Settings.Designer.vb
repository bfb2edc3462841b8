Namespace My

    ''' <summary>
    ''' The library's settings: the MaintainCubee service URL, read from the application's config
    ''' file when it names one, else the default below, which points at this machine.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8080/MaintainCubee.asmx")>  _
        Public ReadOnly Property CB_com_zaltelix_ingridaccount_MaintainCubee() As String
            Get
                Return CType(Me("CB_com_zaltelix_ingridaccount_MaintainCubee"), String)
            End Get
        End Property
    End Class
End Namespace
