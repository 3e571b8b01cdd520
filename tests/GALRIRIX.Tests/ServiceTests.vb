Imports System.Diagnostics

Public Class ServiceTests
    Private Shared ReadOnly Root As String = FindRoot()

    Private Shared Function FindRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.File.Exists(Path.Combine(dir, "GALRIRIX.sln"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Return dir
    End Function

    ''' <summary>Starts the analytics service stand-in on a free port of 127.0.0.1; returns its address.</summary>
    Friend Shared Function StartAnalytics(ByVal data As String, ByRef server As Process) As String
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, data)
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" ""{1}"" {2}", Path.Combine(Root, "stubs/Analytics/analytics_server.py"), file, port)) With {.UseShellExecute = False})
        For i As Integer = 1 To 50
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return "http://127.0.0.1:" & port
    End Function

    <Fact>
    Public Sub EGRUL_extract_is_fetched_saved_and_opened()
        Dim server As Process = Nothing
        Settings.Instance.ALinkAnalytics = StartAnalytics("{""account"": {""email"": ""m@a.ru"", ""id"": ""1""}, ""requests"": [{""code"": ""7"", ""type"": ""egrul"", ""inn"": ""7707083893"", ""ogrn"": ""1027700132195"", ""email"": ""m@a.ru"", ""result"": ""<html><body>ООО Ромашка, 117997, г. Москва</body></html>""}]}", server)
        Try
            Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            ' The saved page then goes to the desktop's browser: here the shell stand-in.
            Environment.SetEnvironmentVariable("PATH", Path.Combine(Root, "stubs/shell") & ":" & Environment.GetEnvironmentVariable("PATH"))
            Assert.True(ExtractFromEGRUL.GenerateExtract("7707083893", "", folder, "ООО ""Ромашка"""))
            Dim saved As String = Directory.GetFiles(Path.Combine(folder, "Выписки из ЕГРЮЛ")).Single()
            Assert.StartsWith("001_Выписка из ЕГРЮЛ ООО _Ромашка_", Path.GetFileName(saved))
            Assert.Contains("117997, г. Москва", IO.File.ReadAllText(saved))

            Assert.False(ExtractFromEGRUL.GenerateExtract("", "1111111111111", folder, "Нет"))
            Directory.Delete(folder, True)
        Finally
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Help_warns_when_the_help_file_is_missing()
        Dim shown As String = Nothing
        Dim timer As New Timer() With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       shown = f.GetType().Name
                                       f.Close()
                                   Next
                               End Sub
        timer.Start()
        HelpSystem.ShowDocBase(HelpNavigator.TableOfContents)
        timer.Dispose()
        Assert.Equal("MessageBoxForm", shown)
    End Sub

    <Fact>
    Public Sub Access_check_answers_whether_the_address_answers()
        Dim server As Process = Nothing
        Dim url As String = StartAnalytics("{""account"": {""email"": """", ""id"": """"}, ""requests"": []}", server)
        Try
            Assert.True(Settings.VerifyingAccessLink(url & "/request/egrul/?inn=1"))
            Assert.Equal("http://127.0.0.1:9/ama/", Settings.Instance.ServerLicenseUrl)
            Assert.False(Settings.VerifyingAccessLink())
        Finally
            server.Kill()
        End Try
    End Sub
End Class
