Namespace My
    ''' <summary>The program's settings (app.config): the connection, and the session's user and branch.</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <Global.System.Configuration.ApplicationScopedSetting(),
         Global.System.Configuration.DefaultSettingValue("Server=127.0.0.1;Port=3306;Database=comunicacion;Uid=comunicacion;Pwd=comunicacion;SslMode=None")>
        Public ReadOnly Property Conexion As String
            Get
                Return CStr(Me("Conexion"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("1")>
        Public ReadOnly Property UsuarioId As Integer
            Get
                Return CInt(Me("UsuarioId"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("1")>
        Public ReadOnly Property SucursalId As Integer
            Get
                Return CInt(Me("SucursalId"))
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace
