Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' The data-layer jobs (D1-D18) through 006's own classes, against the local PostgreSQL that
' tests/run loads (006_GALRIRIXAMAData/sql/setup-db.sh) and the settings file it puts in place.
Public Class DataJobsTests

    Public Sub New()
        Assert.True(DB.OpenDatabaseConnectionBySettingsConfig(False), "no connection to the database named in the settings")
    End Sub

    <Fact>
    Public Sub D15_UserLogsInWithTheStoredPasswordAndSystemValuesAreKept()
        Dim ds As New UserDS
        Dim row = UserBO.NewContactRow(ds)
        row.login = "u" & Guid.NewGuid().ToString("N").Substring(0, 8)
        row("password") = "secret"
        row("fullname") = "Тестовый пользователь"
        row("manager_id") = Guid.NewGuid()
        row.accesslevel = 1
        ds.User.Rows.Add(row)
        UserBO.Create(ds)

        Assert.True(UserBO.IsValidLoginPassword(row.login, "secret"))
        Assert.False(UserBO.IsValidLoginPassword(row.login, "other"))

        SystemBO.SetSystemTableValue("TESTKEY", "1")
        SystemBO.SetSystemTableValue("TESTKEY", "2")
        Assert.Equal("2", SystemBO.GetSystemTableValue("TESTKEY"))
    End Sub

    <Fact>
    Public Sub D18_ViolationsOfACaseAreNumberedAndReadBack()
        Dim manprocId = Guid.NewGuid()
        Dim ds As New ViolationDS
        Dim id = ViolationBO.GetLastId() + 1
        ds.Tables("Violation").Rows.Add(id, 1, Date.Today.AddDays(-10), Date.Today, 1500.5D, "вывод активов", manprocId, 1)
        ViolationBO.AddViolation(ds)

        Dim got = ViolationBO.GetAllByManprocId(manprocId).Tables("Violation")
        Assert.Equal(1, got.Rows.Count)
        Assert.Equal(1500.5D, CDec(got.Rows(0)("damage_sum")))
        Assert.Equal(id, ViolationBO.GetLastId())
    End Sub
    <Fact>
    Public Sub D8_GroupTreeHoldsTheSystemGroupsAndACaseOwnSubgroup()
        Dim manprocId = Guid.NewGuid()
        Dim ds As New ItemGroupDS
        Dim sub1 = ItemGroupBO.NewItemGroupRow(ds)
        sub1.name = "Склады"
        sub1.iscustom = True
        sub1("manproc_id") = manprocId
        sub1.parent_group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings)
        sub1.kind = DBCommon.AssetsType.Extrafloating
        ds.ItemGroup.Rows.Add(sub1)
        ItemGroupBO.Create(ds)

        Dim tree = ItemGroupBO.GetGroupTree(manprocId).ItemGroup.Cast(Of ItemGroupDS.ItemGroupRow)().OrderBy(Function(g) g.report_order_by).ToList()
        Assert.DoesNotContain(tree, Function(g) g.group_id = DBCommon.GroupIDShowAll)
        Dim buildings = tree.FindIndex(Function(g) g.group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings))
        Assert.True(buildings >= 0)
        Assert.Equal("    Склады", tree(buildings + 1).name)
    End Sub

    <Fact>
    Public Sub D9_DebtorBankCardIsStoredAndFoundByNumber()
        Dim debtorId = Guid.NewGuid()
        Dim ds As New DebtorBankCardDS
        Dim card = DebtorBankCardBO.NewDebtorBankCardRow(ds)
        Dim cardNum = "4276" & (DateTime.Now.Ticks Mod 1000000000000L).ToString("000000000000")
        card("debtor_id") = debtorId
        card("card_num") = cardNum
        card("bank_name") = "Банк"
        card("card_status") = 1
        ds.DebtorBankCard.Rows.Add(card)
        Dim id = DebtorBankCardBO.Create(ds)

        Assert.True(DebtorBankCardBO.HasCard(cardNum))
        Assert.Equal(id, DebtorBankCardBO.GetByDebtorId(debtorId).DebtorBankCard(0).card_id)
    End Sub

    <Fact>
    Public Sub D11_ArchivedDocumentIsReadBackAndRenamed()
        Dim manprocId = Guid.NewGuid()
        Dim id = DocumentArchiveBO.Insert(manprocId, Guid.NewGuid(), DBCommon.GetGuid(DBCommon.HeaderDocumentId.HeaderId1),
                                          Date.Now, Date.Now, "Запрос.rtf", 1, New Byte() {1, 2, 3}, New Byte() {}, False)
        DocumentArchiveBO.Rename(id, "Ответ.rtf")
        Dim row = DocumentArchiveBO.GetByID(id).DocumentArchive(0)
        Assert.Equal("Ответ.rtf", row("document_name"))
        Assert.Equal(manprocId, row("manproc_id"))
    End Sub

    <Fact>
    Public Sub D16_DataExchangeLogEntryIsWrittenAndRead()
        Dim users As New UserDS
        Dim user = UserBO.NewContactRow(users)
        user.login = "x" & Guid.NewGuid().ToString("N").Substring(0, 8)
        user.accesslevel = 1
        users.User.Rows.Add(user)
        UserBO.Create(users)
        Dim ds As New DataExchangeLogDS
        Dim id = Guid.NewGuid()
        ds.Tables("DataExchangeLog").Rows.Add(id, user.user_id, Date.Now.AddMinutes(-1), Date.Now, True, "/tmp/x.xml", "обмен")
        DataExchangeLogBO.Insert(ds)
        Dim got = DataExchangeLogBO.GetById(id).Tables("DataExchangeLog")
        Assert.Equal("обмен", got.Rows(0)("description"))
        Assert.True(CBool(got.Rows(0)("is_started_by_timer")))
    End Sub
    <Fact>
    Public Sub D13_NewAnalyticsRequestsOfTheAccountAreStoredOnce()
        Dim email = "m" & Guid.NewGuid().ToString("N").Substring(0, 6) & "@a.ru"
        Dim code = CInt(DateTime.Now.Ticks Mod 1000000000)
        Dim data = "{""account"": {""email"": """ & email & """, ""id"": ""1""}, ""requests"": [{""code"": """ & code & """, ""type"": ""egrul"", ""status"": 1, ""inn"": ""7707083893"", ""ogrn"": ""1027700132195"", ""name"": ""ООО Ромашка"", ""date_start"": ""2024-01-31"", ""access"": 0, ""email"": """ & email & """}]}"
        Dim server As Process = Nothing
        GALRIRIX.AMA.Common.Settings.Instance.ALinkAnalytics = StartAnalytics(data, server)
        Try
            Dim userId = Guid.NewGuid()
            AnalyticsQueryBO.CheckNewRequestsLight(userId, email)
            AnalyticsQueryBO.CheckNewRequestsLight(userId, email)
            Dim stored = AnalyticsQueryBO.GetByEmail(email).AnalyticsQuery
            Assert.Equal(1, stored.Count)
            Assert.Equal(code, stored(0).code)
            Assert.Equal("7707083893", stored(0).inn)
        Finally
            server.Kill()
        End Try
    End Sub

    ''' <summary>Starts the analytics service stand-in (stubs/Analytics) on a free port of 127.0.0.1.</summary>
    Private Shared Function StartAnalytics(ByVal data As String, ByRef server As Process) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.File.Exists(IO.Path.Combine(dir, "GALRIRIX.sln"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, data)
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" ""{1}"" {2}", IO.Path.Combine(dir, "stubs/Analytics/analytics_server.py"), file, port)) With {.UseShellExecute = False})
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
End Class
