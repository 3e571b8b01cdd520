Imports Microsoft.Win32

Public Class SettingsTests
    <Fact>
    Public Sub C1_settings_load_and_save_through_the_registry()
        Dim s As Settings = Settings.Instance
        s.AProxyServer = "proxy.test"
        s.AProxyPassword = "секрет"
        s.Save()
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(s.AppRegistryKey)
            Assert.Equal("proxy.test", CStr(key.GetValue("AProxyServer")))
            Assert.NotEqual("секрет", CStr(key.GetValue("AProxyPassword")))
        End Using
        s.AProxyPassword = ""
        s.RestoreSettings()
        Assert.Equal("секрет", s.AProxyPassword)
    End Sub
End Class
