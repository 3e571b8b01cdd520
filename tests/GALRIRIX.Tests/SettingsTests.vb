Imports Microsoft.Win32

Public Class SettingsTests
    <Fact>
    Public Sub Settings_load_and_save_through_the_registry()
        Dim s As Settings = Settings.Instance
        Dim kept As String() = {s.AProxyServer, s.AProxyPassword}   ' the user's own, saved back at the end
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
        s.AProxyServer = kept(0)
        s.AProxyPassword = kept(1)
        s.Save()
    End Sub

    <Fact>
    Public Sub Database_settings_persist_in_the_settings_file()
        Dim s As Settings = Settings.Instance
        Dim before As String() = {s.DBConnectionType, s.PGDBServer, s.PGDBPort}
        Try
            s.SetDBType("PG")
            s.SetDBServer("127.0.0.1")
            s.SetDBPort("5433")
            Dim file As New Xml.XmlDocument()
            file.Load(AMASettingsProvider.SettingsFileName)
            Assert.Equal("127.0.0.1", file.SelectSingleNode("/configuration/DBSERVER").InnerText)
            Assert.Equal("5433", file.SelectSingleNode("/configuration/DBPORT").InnerText)
            Assert.Equal("PG", s.DBConnectionType)
            Assert.False(s.IsLocalDB)
            Assert.Equal(s.AFMRoot, s.AConnectedFMRoot)
            Assert.True(Directory.Exists(s.TempFolder))
        Finally
            s.SetDBType(before(0))
            s.SetDBServer(before(1))
            s.SetDBPort(before(2))
        End Try
    End Sub

    <Fact>
    Public Sub Command_line_sets_the_start_mode_and_database_path()
        Dim s As Settings = Settings.Instance
        Dim path As String = s.ADBPath
        s.ParseCommandArgs({"ama.exe", "/DB", "/tmp/other.mdb", "/DbAdmin"})
        Assert.Equal("/tmp/other.mdb", s.ADBPath)
        Assert.Equal(StartUpMode.DbAdmin, s.AStartUpMode)
        s.ParseCommandArgs({"ama.exe", "/LicenceManager"})
        Assert.Equal(StartUpMode.LicenceManager, s.AStartUpMode)
        s.ADBPath = path
    End Sub

    <Fact>
    Public Sub Optimization_log_writes_the_diagnostic_file()
        Dim marker As String = "проверка " & Guid.NewGuid().ToString("N")
        OptimizationLog.Log.Info(marker)
        Dim file As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvvoTo", "AMA", "ama-diagnostic.log")
        Assert.Contains(marker, IO.File.ReadAllText(file))
    End Sub
End Class
