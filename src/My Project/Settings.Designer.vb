Namespace My
    ' The terminal's settings (app.config): the database file, the branch, the user, the table view
    ' (0 the map, 1 the button grid), the order wait limit in minutes and the printers' folder.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("adisyon.db")>
        Public ReadOnly Property VeriTabani() As String
            Get
                Return CType(Me("VeriTabani"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property Sube() As Integer
            Get
                Return CType(Me("Sube"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property Kullanici() As String
            Get
                Return CType(Me("Kullanici"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property MasaGorunum() As Integer
            Get
                Return CType(Me("MasaGorunum"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("30")>
        Public ReadOnly Property SiparisBeklemeZamani() As Integer
            Get
                Return CType(Me("SiparisBeklemeZamani"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("spool")>
        Public ReadOnly Property YaziciKlasoru() As String
            Get
                Return CType(Me("YaziciKlasoru"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.AdisyonPOS.My.MySettings
            Get
                Return Global.AdisyonPOS.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
