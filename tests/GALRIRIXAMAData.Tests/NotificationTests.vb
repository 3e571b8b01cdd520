Imports System.IO
Imports System.Net.Sockets
Imports GALRIRIX.AMA.Data

Public Class NotificationTests

    ''' <summary>Starts stubs/Analytics/analytics_server.py on a free local port over the given data file.</summary>
    Private Shared Function StartAnalytics(json As String) As Tuple(Of Process, String)
        Dim root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Dim data = Path.GetTempFileName()
        File.WriteAllText(data, json)
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" ""{1}"" {2}", Path.Combine(root, "stubs", "Analytics", "analytics_server.py"), data, port)) With {.UseShellExecute = False})
        For i = 1 To 50
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return Tuple.Create(server, "http://127.0.0.1:" & port)
    End Function

    <Fact>
    Public Sub NewAnalyticsRequestsOfTheAccountAreStoredOnce()
        Pd4Db.Conn()
        Dim service = StartAnalytics("{""account"": {""email"": ""au@example.ru"", ""id"": ""acc1""}, ""requests"": [" &
            "{""code"": ""701"", ""type"": ""egrul"", ""status"": 1, ""inn"": ""7701234567"", ""ogrn"": ""1027700000000"", ""name"": ""ООО Ромашка"", ""date_start"": ""2024-01-31"", ""access"": 0, ""email"": ""au@example.ru"", ""result"": ""<html/>""}," &
            "{""code"": ""702"", ""type"": ""egrul"", ""status"": 0, ""inn"": ""7709999999"", ""name"": ""Чужой"", ""date_start"": ""2024-02-01"", ""access"": 0, ""email"": ""other@example.ru""}]}")
        Try
            Global.GALRIRIX.AMA.Common.Settings.Instance.ALinkAnalytics = service.Item2
            Dim user = Guid.NewGuid()
            AnalyticsQueryBO.CheckNewRequests(user)
            Dim stored = AnalyticsQueryBO.GetByEmail("au@example.ru").AnalyticsQuery.Cast(Of AnalyticsQueryDS.AnalyticsQueryRow)().Single()
            Assert.Equal(701, stored.code)
            Assert.Equal("7701234567", stored.inn)
            Assert.Equal(user, stored.user_id_creator)
            Assert.Equal(#1/31/2024#, stored.date_start)
            Assert.Equal("au@example.ru", AnalyticsQueryBO.CurrentEmailForSearch)

            ' The request is still awaited on the service: neither check stores it twice.
            AnalyticsQueryBO.CheckNewRequests(user)
            AnalyticsQueryBO.CheckNewRequestsLight(user, "au@example.ru")
            Assert.Equal(1, AnalyticsQueryBO.GetByCode("701").AnalyticsQuery.Count)
            Assert.Empty(AnalyticsQueryBO.GetByEmail("other@example.ru").AnalyticsQuery)
        Finally
            service.Item1.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub VotingIsActiveOnlyUntilItsDate()
        Pd4Db.Conn()
        Pd4Db.Exec("DELETE FROM news")
        Dim ds As New NewsDS
        Dim row = ds.News.NewNewsRow()
        row.news_id = Guid.NewGuid()
        row.title = "Голосование"
        row.content = "Выберите вариант"
        row.is_important = False
        row.is_voting = True
        row.active_to = Date.Today.AddDays(-1)
        ds.News.AddNewsRow(row)
        Call New NewsBO().Create(ds)
        Assert.False(NewsBO.ExistActiveVoting())
        Pd4Db.Exec("UPDATE news SET active_to = @p0", Date.Today.AddDays(1))
        Assert.True(NewsBO.ExistActiveVoting())
        Assert.Equal("Голосование", NewsBO.GetById(row.news_id).News.Cast(Of NewsDS.NewsRow)().Single().title)
    End Sub
    <Fact>
    Public Sub NewsOfTheServerAreStoredWithAMessageForEachUser()
        Pd4Db.Conn()
        Dim settings = Global.GALRIRIX.AMA.Common.Settings.Instance
        Dim data = Path.GetTempFileName()
        File.WriteAllText(data, "<newsdata><message num=""41"" important=""true"" voting=""true"" active_to=""2099-12-31""><title>Обновление</title><body> Вышла новая версия </body></message>" &
                                "<message num=""40""><title>Старая</title><body>прочитана</body></message></newsdata>")
        ' The news address and the licence server that the check probes first: App.config.
        Dim server As New NewsServer(data, New Uri(Configuration.ConfigurationManager.AppSettings("NewsUrl")).Port)
        Dim received As List(Of NewsDS.NewsRow) = Nothing
        Dim handler As BO.MessageBO.ExistActualNewsEventHandler = Sub(n) received = n
        AddHandler BO.MessageBO.ExistActualNews, handler
        Try
            Dim manager = Pd4Db.NewManager(), user = Guid.NewGuid()
            Pd4Db.Exec("INSERT INTO userlist (user_id, login) VALUES (@p0, 'news')", user)
            settings.AAMANewsLastNumber = 40
            BO.MessageBO.CheckNews(manager, "Pro", Pd4Db.Conn())
            Assert.Equal(41, settings.AAMANewsLastNumber)
            Dim news = received.Single()
            Assert.Equal("Вышла новая версия", news.content)
            Assert.True(news.is_voting)
            Assert.Equal(#12/31/2099#, news.active_to)
            Assert.True(NewsBO.ExistActiveVoting())
            Dim message = BO.MessageBO.GetByType(MessageType.Simple, MessageObjectType.News, user, Pd4Db.Conn()).Messages.Cast(Of MessagesDS.MessagesRow)().Single()
            Assert.Equal(news.news_id, message.object_id)
            Assert.Equal("Обновление", message.title)

            received = Nothing
            BO.MessageBO.CheckNews(manager, "Pro", Pd4Db.Conn())
            Assert.Null(received)
        Finally
            RemoveHandler BO.MessageBO.ExistActualNews, handler
            server.Stop()
        End Try
    End Sub
    Private Class NotCancelled
        Implements BO.ICancelable
        Public ReadOnly Property CancellationPending As Boolean Implements BO.ICancelable.CancellationPending
        Public Sub Cancel() Implements BO.ICancelable.Cancel
        End Sub
    End Class

    <Fact>
    Public Sub FinishedAnalyticsRequestLeavesItsResultFileAndANotification()
        Pd4Db.Conn()
        Dim service = StartAnalytics("{""account"": {""email"": ""au2@example.ru"", ""id"": ""acc2""}, ""requests"": [" &
            "{""code"": ""801"", ""type"": ""egrul"", ""status"": 0, ""inn"": ""7701111111"", ""name"": ""ООО Василёк"", ""date_start"": ""2024-03-01"", ""access"": 0, ""email"": ""au2@example.ru"", ""result"": ""<p>Выписка &amp; данные</p>""}]}")
        Try
            Global.GALRIRIX.AMA.Common.Settings.Instance.ALinkAnalytics = service.Item2
            Dim user = Guid.NewGuid(), progress = 0
            Dim check = Sub() BO.MessageBO.CheckQuery("au2@example.ru", Sub(s, e) progress += 1, New NotCancelled(), user, Pd4Db.Conn())
            check()
            Assert.Equal(0, AnalyticsQueryBO.GetByCode("801").AnalyticsQuery.Cast(Of AnalyticsQueryDS.AnalyticsQueryRow)().Single().status)
            check()
            Dim request = AnalyticsQueryBO.GetByCode("801").AnalyticsQuery.Cast(Of AnalyticsQueryDS.AnalyticsQueryRow)().Single()
            Assert.Equal(1, request.status)
            Assert.Equal("<p>Выписка & данные</p>", File.ReadAllText(request.cache_file))
            Dim note = BO.MessageBO.GetByType(MessageType.Simple, MessageObjectType.ResultQuery, user, Pd4Db.Conn()).Messages.Cast(Of MessagesDS.MessagesRow)().Single()
            Assert.Equal("Запрос Выписка ЕГРЮЛ по ООО Василёк выполнен", note.title)
            Assert.Equal(request.analytics_query_id, note.object_id)
            Assert.Equal(2, progress)
        Finally
            service.Item1.Kill()
        End Try
    End Sub
    <Fact>
    Public Sub ActionDeadlineInTheWindowBecomesOneReminder()
        Pd4Db.Conn()
        Dim manager = Pd4Db.NewManager(), user = Guid.NewGuid()
        Dim manproc = DataExchangeTests.NewProcedure(manager, type:="НН")
        Dim procType = CType(Pd4Db.Exec("SELECT procedure_id FROM procedurelist WHERE shortname = 'НН'"), Guid)
        Dim soon = Guid.NewGuid(), later = Guid.NewGuid()
        For Each a In {soon, later}
            Pd4Db.Exec("INSERT INTO actionlist (action_id, procedure_id, name, priority, deadline) VALUES (@p0, @p1, 'Отчёт', 950, 2)", a, procType)
        Next
        BO.ActionStatusBO.InsertActionStatuses(Nothing, BO.ActionBO.GetByProcedureId(procType), manproc)
        Pd4Db.Exec("UPDATE actionstatus SET planned_date = @p1 WHERE action_id = @p0", soon, Date.Today.AddDays(2))
        Pd4Db.Exec("UPDATE actionstatus SET planned_date = @p1 WHERE action_id = @p0", later, Date.Today.AddDays(10))

        Dim procedures = BO.ManagerProcedureBO.GetByManProcId(manproc)
        Dim reminders = Function() BO.MessageBO.GetByType(MessageType.Simple, MessageObjectType.Action, user, Pd4Db.Conn()).Messages.Cast(Of MessagesDS.MessagesRow)().ToList()
        BO.MessageBO.CheckNewAction(procedures, user, 3, False, Pd4Db.Conn())
        Dim reminder = reminders().Single()
        Assert.Equal(soon, reminder.object_id)
        Assert.StartsWith("Через <B>2 ", reminder.title)
        Assert.EndsWith("срок по мероприятию</B> 'Отчёт' (Иванов Иван Иванович, НН)", reminder.title)
        BO.MessageBO.CheckNewAction(procedures, user, 3, False, Pd4Db.Conn())
        Assert.Single(reminders())
    End Sub
    <Fact>
    Public Sub OwnSuggestionIsSavedChangedAndTellsItIsCustom()
        Pd4Db.Conn()
        Dim ds As New SuggestionDS
        Dim row = SuggestionBO.NewSuggestionRow(ds)
        row("suggestion_text") = "Прошу включить требование в реестр"
        row("custom") = True
        ds.Suggestion.Rows.Add(row)
        SuggestionBO.Create(ds)
        Dim id = CType(row("id_suggestion"), Guid)
        Assert.True(SuggestionBO.IsCustom(id))
        Assert.False(SuggestionBO.IsCustom(Guid.NewGuid()))

        Dim stored = SuggestionBO.GetById(id)
        stored.Suggestion.Rows(0)("custom") = False
        stored.Suggestion.Rows(0)("suggestion_text") = "Прошу исключить требование"
        SuggestionBO.Update(stored)
        Assert.False(SuggestionBO.IsCustom(id))
        Assert.Equal("Прошу исключить требование", SuggestionBO.GetById(id).Suggestion.Rows(0)("suggestion_text"))
        SuggestionBO.Delete(id)
        Assert.Equal(0, SuggestionBO.GetById(id).Suggestion.Rows.Count)
    End Sub
    <Fact>
    Public Sub SavingUnchangedSuggestionsDoesNothing()
        Pd4Db.Conn()
        SuggestionBO.Update(SuggestionBO.GetAll())
    End Sub
End Class
