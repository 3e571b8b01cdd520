' Keeps the per-user notification rows of the Messages table and also generates them from other
' data. The first methods wrap MessageDAO commands to create, update, list, mark and purge rows;
' each builds its own DAO on the caller's connection, and most run inside a ReadCommitted
' transaction. The Check* methods work out a deadline per procedure, assembly, action or measure
' and compare it with a window that starts today. They add a row only when GetByType,
' GetTodayByType or a NOT IN clause from GetMessageRequest shows no matching row yet. CheckQuery
' and CheckNews fetch remote data first and turn it into rows.
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Reflection
Imports System.Resources
Imports System.Threading
Imports AMA.Common.CS.CollectionsExtension
Imports AMA.Common.CS.ConcurrentPriorityQueueNS
Imports AMA.Analytics.Serialization
Imports AMA.DBHelpers
Imports Newtonsoft.Json
Imports GALRIRIX.AMA.Data.DAO
Imports System.Data.OleDb

Namespace BO
    ''' <summary>
    ''' All members are Shared and the class keeps no per-instance data. Callers pass the
    ''' IDbConnection on each call; UpdateForAnyChanges and one GetByType call in
    ''' CheckFirstMeetingForRi fall back to DB.g_Connection when given Nothing.
    ''' </summary>
    Public Class MessageBO

        ''' <summary>
        ''' One logger for the whole class; the remote synchronisation and news checks write their
        ''' progress and skipped items to it.
        ''' </summary>
        Private Shared _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(MessageBO))

        ''' <summary>
        ''' Working-day calendar built once, when the class is first used, from
        ''' Settings.AConnectedFMRoot and shared by every check. Its GetLastWorkDateForPeriod and
        ''' GetFirstWorkDateForPeriod results are compared with Nothing, meaning the default date,
        ''' and most callers then fall back to plain calendar days.
        ''' </summary>
        Private Shared WorkCalendar As New SharpUtils.Actions.WorkCalendarManager(Common.Settings.Instance.AConnectedFMRoot)

        ''' <summary>
        ''' Raised by CheckNews after news rows and their notifications are stored, and only when
        ''' that call fetched at least one item.
        ''' </summary>
        Public Shared Event ExistActualNews(ByVal news As List(Of NewsDS.NewsRow)) 'Есть актуальные новости
        ''' <summary>
        ''' Shared for the life of the process, and this class only ever adds to it. Each
        ''' ExistActualNews event therefore hands out every news row added so far, not just the
        ''' batch from the latest check.
        ''' </summary>
        Private Shared AddedNews As New List(Of NewsDS.NewsRow)

        ''' <summary>The news service address: the appSettings key NewsUrl, read once (under Mono the first
        ''' HttpUtility call swaps the configuration system and app settings are no longer seen).</summary>
        Private Shared ReadOnly NewsUrl As String = If(System.Configuration.ConfigurationManager.AppSettings("NewsUrl"), "https://news.example/get_ama_news")

        ''' <summary>
        ''' Returns a detached row with a new GUID and the local creation time; every other column
        ''' keeps its default. The caller must fill it and add it with AddMessagesRow, or the row is
        ''' never saved.
        ''' </summary>
        Public Shared Function NewNotificationRow(dsMessages As MessagesDS) As MessagesDS.MessagesRow
            Dim row As MessagesDS.MessagesRow = dsMessages.Messages.NewMessagesRow
            row.message_id = System.Guid.NewGuid
            ' date_created holds local time with the time of day. GetTodayByType and the PerDay
            ' duplicate checks compare only its date part with today.
            row.date_created = DateTime.Now
            Return row
        End Function

        '---------------------------
        '---  Создать сообщение  ---
        '---------------------------
        Public Shared Function Create(ds As MessagesDS, conn As IDbConnection) As Guid
            ' Inserts only the new rows of ds.Messages through the adapter's InsertCommand, all in
            ' one ReadCommitted transaction on the DAO's connection. dao is declared before the
            ' Try so the Catch can tell whether a DAO and a transaction exist. A failure while
            ' building the DAO or starting the transaction has nothing to roll back. Any later
            ' failure rolls back every insert of the batch before the error is wrapped in
            ' BOException.
            Dim dao As MessageDAO = Nothing

            Try
                dao = New MessageDAO(conn)
                ' ADO.NET refuses to run a command on a connection with a pending transaction
                ' unless that command is enlisted in it, so InsertCommand gets the transaction
                ' before the update runs.
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.InsertCommand.Transaction = dao.trans

                ' GetChanges returns a copy that holds only the Added rows, or Nothing when there
                ' are none. An empty dataset therefore just commits an empty transaction, so the
                ' Check* methods can call Create without counting rows first. Modified and deleted
                ' rows in ds are not written here; UpdateForAnyChanges handles those.
                Dim dt = ds.Messages.GetChanges(DataRowState.Added)
                If Not dt Is Nothing Then
                    DbCommandExtension.Update(dao.oleDBDA, dt)
                End If
                dao.trans.Commit()
            Catch ex As Exception
                ' The rollback runs only when the transaction was actually started; the original
                ' exception is then kept as the inner exception of the BOException.
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при создании уведомлений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Writes every pending change of ds, meaning inserts, updates and deletes, in one
        ''' ReadCommitted transaction, using conn or DB.g_Connection when conn is Nothing. All three
        ''' adapter commands are enlisted because DataAdapter.Update picks the command from each
        ''' row's state. CheckFirstMeetingForRi and CheckMaintenanceMessages use it for batches that
        ''' mix edited and new rows.
        ''' </summary>
        Public Shared Function UpdateForAnyChanges(ds As MessagesDS, Optional conn As IDbConnection = Nothing) As Guid
            Dim dao As MessageDAO = Nothing

            Try
                dao = New MessageDAO(If(conn, DB.g_Connection))
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans

                ' DataAdapter.Update walks the dataset's tables and accepts each row it writes, so
                ' a second call with the same dataset does not write those rows again.
                dao.oleDBDA.Update(ds)
                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при создании, обновлении или удалении уведомлений", ex)
            End Try
        End Function

        '----------------------------------
        '---  Удаляем старые уведомления  ---
        '----------------------------------
        Public Shared Sub DeleteOldMessages(user_id As Guid, conn As IDbConnection)
            ' Removes one user's messages relative to a cutoff one month before today's midnight,
            ' in its own transaction. The DeleteCommand parameters are looked up by the names
            ' user_id and old_date, so both must exist in the DAO's command. Whether rows on the
            ' cutoff day itself are removed is decided by the DAO's SQL.
            Dim dao As MessageDAO = Nothing

            Try
                dao = New MessageDAO(conn)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.DeleteCommand.Transaction = dao.trans

                ' Дата удаления уведомлений — 1 месяц
                dao.DeleteCommand.Parameters("user_id").Value = DBCommon.DBValue(user_id)
                ' Date.Now.Date drops the time of day before AddMonths runs, and AddMonths clamps
                ' the day to the length of the target month. Run on day 31 of a month whose
                ' previous month has 30 days, the cutoff becomes day 30 of that previous month.
                dao.DeleteCommand.Parameters("old_date").Value = (Date.Now.Date).AddMonths(-1)
                dao.DeleteCommand.ExecuteNonQuery()
                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении уведомления", ex)
            End Try
        End Sub

        '----------------------------------
        '---  Обновление уведомлений  ---
        '----------------------------------
        Public Shared Sub SetDeletedAll(user_id As Guid, conn As IDbConnection)
            ' Runs setDeletedByUserIdCommand for one user directly on conn, with no transaction of
            ' its own, so the statement commits by itself. Unlike its neighbours, it passes
            ' user_id as is rather than through DBCommon.DBValue.
            Try
                Dim dao As New MessageDAO(conn)
                DbCommandExtension.AddWithValue(dao.setDeletedByUserIdCommand, "@user_id", user_id)
                dao.setDeletedByUserIdCommand.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении уведомлений", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Marks a single message by its id, running setDeletedByIdCommand inside its own
        ''' ReadCommitted transaction. On failure the statement is rolled back and rethrown as
        ''' BOException.
        ''' </summary>
        Public Shared Sub SetDeletedMessageById(message_id As Guid, conn As IDbConnection)
            Dim dao As MessageDAO = Nothing

            Try
                dao = New MessageDAO(conn)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.setDeletedByIdCommand.Transaction = dao.trans

                DbCommandExtension.AddWithValue(dao.setDeletedByIdCommand, "@message_id", DBCommon.DBValue(message_id))
                dao.setDeletedByIdCommand.ExecuteNonQuery()
                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении уведомления", ex)
            End Try
        End Sub

        '----------------------------------
        '---  Очищаем уведомления  ---
        '----------------------------------
        Public Shared Sub CleanMessages(user_id As Guid, conn As IDbConnection)
            ' Runs DeleteAllCommand for the given user inside a ReadCommitted transaction and
            ' commits. Which rows it removes is set by the DAO's SQL, not by any age condition
            ' here. Any failure is rolled back and rethrown as BOException.
            Dim dao As MessageDAO = Nothing

            Try
                dao = New MessageDAO(conn)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.DeleteAllCommand.Transaction = dao.trans

                DbCommandExtension.AddWithValue(dao.DeleteAllCommand, "@user_id", DBCommon.DBValue(user_id))
                dao.DeleteAllCommand.ExecuteNonQuery()
                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении уведомлений", ex)
            End Try
        End Sub

        '---------------------------
        '---  Получить сообщение  ---
        '---------------------------
        Public Shared Function GetAll(user_id As Guid, conn As IDbConnection) As MessagesDS
            ' Loads the messages that the DAO's SelectAllCommand returns for the user into a new
            ' MessagesDS. The ORDER BY is appended to the command text after the command is handed
            ' to the adapter, so the DAO's SQL must end where an ORDER BY may follow. Rows come
            ' grouped by is_readed and newest first within each group.
            Try
                Dim dao = New MessageDAO(conn)
                Dim ds As New MessagesDS

                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.oleDBDA.SelectCommand.CommandText &= " ORDER BY is_readed DESC, date_created DESC"

                ' OleDb binds parameters by position rather than by name, so AddWithValue calls
                ' must follow the order of the placeholders in the command text; here there is
                ' only one.
                DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@user_id", DBCommon.DBValue(user_id))

                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении уведомлений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Returns one user's messages of a given message type and object type, ordered by
        ''' is_readed. Almost every duplicate check in this class starts from this result. Callers
        ''' look for a row with the same object_id and, in most checks, the same object_date before
        ''' creating a new one. GetMessageRequest also turns the result into a NOT IN list.
        ''' </summary>
        Public Shared Function GetByType(type As DBCommon.MessageType, object_type As DBCommon.MessageObjectType, user_id As Guid, conn As IDbConnection) As MessagesDS
            Try
                Dim dao = New MessageDAO(conn)
                Dim ds As New MessagesDS

                dao.oleDBDA.SelectCommand = dao.selectByTypeUserCommand
                dao.oleDBDA.SelectCommand.CommandText &= " ORDER BY is_readed"

                ' The three parameters are added in the order @type, @object_type, @user_id. With
                ' OleDb's positional binding, the text of selectByTypeUserCommand must use its
                ' placeholders in that same order.
                DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@type", DBCommon.DBValue(type))
                DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@object_type", DBCommon.DBValue(object_type))
                DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@user_id", DBCommon.DBValue(user_id))

                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении уведомлений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Like GetByType, but the DAO command also filters on the creation date.
        ''' CheckMaintenanceMessages and the PerDay branches of CreateAssemblyMessages and
        ''' CreateActionMessages use it to see whether a row was already made today.
        ''' </summary>
        Public Shared Function GetTodayByType(type As DBCommon.MessageType, object_type As DBCommon.MessageObjectType, user_id As Guid, conn As IDbConnection) As MessagesDS
            Try
                Dim dao = New MessageDAO(conn)
                Dim ds As New MessagesDS

                dao.oleDBDA.SelectCommand = dao.selectByTypeAndDateUserCommand

                DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@type", DBCommon.DBValue(type))
                DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@object_type", DBCommon.DBValue(object_type))
                DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@user_id", DBCommon.DBValue(user_id))
                ' The date is passed as a string from ToShortDateString, which formats with the
                ' current culture. How the database compares it with date_created therefore
                ' depends on that culture and on the DAO's SQL.
                DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@date_created", DateTime.Now.ToShortDateString)

                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении уведомлений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Marks the given rows as read with one UPDATE whose IN list is written into the SQL text
        ''' rather than passed as parameters. Each GUID is wrapped in braces for Access and in
        ''' single quotes for other databases, with a comma between items but not after the last.
        ''' Two rows give IN ({g1}, {g2}) on Access and IN ('g1', 'g2') elsewhere. The in-memory
        ''' rows are not changed, so their is_readed values stay as they were.
        ''' </summary>
        Public Shared Sub SetReaded(messages As MessagesDS.MessagesRow(), conn As IDbConnection)
            Dim updateCommand As New StringBuilder()
            updateCommand.Append("UPDATE Messages SET is_readed = TRUE WHERE message_id IN (")
            For value As Int32 = 0 To messages.Count - 1
                Dim guidString = messages(value).message_id.ToString
                If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                    guidString = String.Format("{{{0}}}", guidString)
                Else
                    guidString = String.Format("'{0}'", guidString)
                End If
                updateCommand.Append(guidString)
                If value < messages.Count - 1 Then
                    updateCommand.Append(", ")
                End If
            Next
            updateCommand.Append(")")

            Try
                Dim dao As New MessageDAO(conn)
                ' The command is created from conn, but its Connection is then set to the DAO's
                ' connection. It runs without a transaction, so the update commits on its own.
                Dim oleCommand = conn.CreateCommand()
                oleCommand.CommandText = updateCommand.ToString
                oleCommand.Connection = dao.conn
                oleCommand.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении уведомлений", ex)
            End Try
        End Sub


        ''' <summary>
        ''' Synchronises the remote Analytics requests for an email with the local AnalyticsQuery
        ''' table. Remote requests whose code has no local row are collected into addQueryDS and
        ''' inserted together after the loop. Local rows still in Processing get their result
        ''' fetched and passed to the private overload, which completes them and creates a
        ''' notification. Cancellation is checked before the remote call and before each request;
        ''' leaving on cancellation also skips the final insert. reportProgress is invoked once per
        ''' completed request and once after the insert, always with Nothing for both arguments.
        ''' </summary>
        Public Shared Sub CheckQuery(ByVal email As String, reportProgress As EventHandler, cancel As ICancelable, ByVal userId As Guid, ByVal conn As IDbConnection)
            _log.InfoFormat("Получаем историю запросов с Аналитикса")

            If Not cancel.CancellationPending() Then
                Dim requestStatus As Analytics.Serialization.StatusRequests = Analytics.API.AnalyticsAPI.Instance.GetAllRequestByEmail(email, Analytics.API.RequestAccessType.All)
                ' A missing response and a response without a requests list both end the method
                ' after one log line; nothing is inserted or updated.
                If requestStatus Is Nothing Then
                    _log.Info("Ошибка получения запросов")
                    Exit Sub
                End If
                If requestStatus.requests Is Nothing Then
                    _log.Info("Коллекция запросов пуста")
                    Exit Sub
                End If

                Dim id As String = requestStatus.id
                ' An empty id is only logged. The loop still runs and passes that same id to
                ' GetRequestResult for every request.
                If String.IsNullOrEmpty(id) Then
                    _log.InfoFormat("Ошибка в получении id пользователя {0}", id)
                End If
                _log.InfoFormat("ID пользователя = {0}", id)

                ' All local queries are loaded once. The lookup below scans this table for each
                ' remote request, so the work grows with the number of remote requests times the
                ' number of local rows.
                Dim querys As AnalyticsQueryDS = AnalyticsQueryBO.GetAll(conn)

                Dim addQueryDS As New AnalyticsQueryDS()
                Dim countAddQuery As Integer = 0
                For Each requestItem In requestStatus.requests
                    If cancel.CancellationPending() Then Exit Sub
                    ' Matching is by code alone: the remote code is converted with CType to Double
                    ' and compared with the local code column, and the first match wins.
                    Dim querysItem As AnalyticsQueryDS.AnalyticsQueryRow = querys.AnalyticsQuery.FirstOrDefault(Function(i) i.code = CType(requestItem.code, Double))
                    If querysItem Is Nothing Then
                        Dim newQuerysItem As AnalyticsQueryDS.AnalyticsQueryRow = addQueryDS.AnalyticsQuery.NewAnalyticsQueryRow
                        ' FillNewRequest fills the new row from the remote item, the email and
                        ' userId. Continue For then moves on, so a request seen for the first time
                        ' has its result fetched only on a later run, once it is stored locally.
                        AnalyticsQueryBO.FillNewRequest(email, newQuerysItem, requestItem, userId)
                        addQueryDS.AnalyticsQuery.AddAnalyticsQueryRow(newQuerysItem)
                        _log.DebugFormat("Создаём запрос Type: {0} Name: {1} Status: {2}, Email: {3}, OGRN: {4}, INN: {5}", newQuerysItem.type, requestItem.name, newQuerysItem.status, newQuerysItem.user_email, newQuerysItem.ogrn, newQuerysItem.inn)
                        countAddQuery += 1
                        Continue For
                    End If

                    With querysItem
                        ' Only local rows in Processing get their result fetched. The private
                        ' overload sets them to Completed, so later runs log and skip them instead
                        ' of downloading the result again.
                        If Not (.status = CInt(Analytics.API.RequestStatus.Processing)) Then
                            _log.DebugFormat("Пропускаем запрос Type: {0} Name: {1} Status: {2}, Email: {3}, OGRN: {4}, INN: {5}", querysItem.type, requestItem.name, querysItem.status, querysItem.user_email, querysItem.ogrn, querysItem.inn)
                            Continue For
                        End If

                        ' The one-second pause comes before every result request, so a run that
                        ' fetches N results takes at least N seconds.
                        Thread.Sleep(1000)
                        _log.DebugFormat("Обрабатываем запрос - {0} {1}", requestItem.type, requestItem.name)

                        _log.DebugFormat("Получаем результат запроса. Код = {0}, ID = {1}, Type = {2}", requestItem.code, id, requestItem.type)
                        Dim result = Analytics.API.AnalyticsAPI.Instance.GetRequestResult(requestItem.code, id, requestItem.type, "text")
                        ' A Nothing result, or one whose status is False, leaves the local row in
                        ' Processing, so the next run asks for it again.
                        If result Is Nothing Then
                            _log.InfoFormat("Пришел пустой ответ от сервера")
                            Continue For
                        End If
                        If result.status = False Then
                            _log.InfoFormat("Статус отрицательный")
                            Continue For
                        End If
                        If Not querysItem Is Nothing Then
                            ' The whole querys dataset is passed along because the private
                            ' overload saves it with AnalyticsQueryBO.Update. result.data.message
                            ' is the content written to the cache file.
                            CheckQuery(querysItem, result.data.message, querys, conn)
                            reportProgress.Invoke(Nothing, Nothing)
                        End If
                    End With
                Next

                ' New requests are inserted only when the loop ran to the end without
                ' cancellation. countAddQuery equals the number of rows in addQueryDS.
                If addQueryDS.AnalyticsQuery.Count > 0 Then
                    ' Добавляем новые запросы
                    Dim AnalyticsQueryBO As New AnalyticsQueryBO()
                    ' The local variable is named AnalyticsQueryBO like the class, so inside this
                    ' block that name refers to the instance. Create and UpdateGlobalSearch are
                    ' both called through it.
                    AnalyticsQueryBO.Create(addQueryDS, conn)
                    _log.InfoFormat("Добавили новые запросы в базу. Количество запросов: {0}", countAddQuery)

                    ' Проставляем поля запросов — быстрый поиск по юр. лицам
                    AnalyticsQueryBO.UpdateGlobalSearch(addQueryDS, email)
                    reportProgress.Invoke(Nothing, Nothing)
                End If
                _log.InfoFormat("Закончили получение запросов с Аналитикса")
            End If
        End Sub

        ''' <summary>
        ''' Completes one local query. A Processing row becomes Completed with date_complete set to
        ''' now, and a notification for the query's creator is prepared. The HTML-decoded result is
        ''' saved to a file whose path goes into cache_file, the query dataset is saved, and the
        ''' notification is inserted last. The query update and the insert are separate
        ''' transactions, so a failure in Create leaves the query already stored as Completed.
        ''' content is declared ByRef but is only read.
        ''' </summary>
        Private Shared Sub CheckQuery(AnalyticsQueryROW As AnalyticsQueryDS.AnalyticsQueryRow, ByRef content As String, ds As AnalyticsQueryDS, conn As IDbConnection)
            If AnalyticsQueryROW.status = CInt(Analytics.API.RequestStatus.Processing) Then
                AnalyticsQueryROW.status = CInt(Analytics.API.RequestStatus.Completed)
                AnalyticsQueryROW.date_complete = Date.Now
            End If

            Dim dsMessages As New MessagesDS()
            Dim row = NewNotificationRow(dsMessages)
            row.object_type = DBCommon.MessageObjectType.ResultQuery
            row.object_id = AnalyticsQueryROW.analytics_query_id
            row.object_date = DateTime.Now
            row.reference_id = Nothing
            row.user_id = AnalyticsQueryROW.user_id_creator
            row.is_readed = False
            row.type = DBCommon.MessageType.Simple
            ' The caller passes only Processing rows, which the first block has just set to
            ' Completed. The title therefore names the request type and the query name; the Ошибка
            ' title appears only for a row that arrives in another state.
            If AnalyticsQueryROW.status = CInt(Analytics.API.RequestStatus.Completed) Then
                row.title = String.Format("Запрос {0} по {1} выполнен", Common.CS.DataMap.CodeAndDescriptionAttribute.GetDescriptionByCode(AnalyticsQueryROW.type, GetType(TypeRequestFull)), AnalyticsQueryROW.name)
            Else
                row.title = "Ошибка" 'Мы не должны получать не выполненные запросы
            End If
            dsMessages.Messages.AddMessagesRow(row)
            _log.DebugFormat("Подготовка уведомления ""{0}"" на добавление", row.title)

            ' name, user_email and code may each be null in the row. Each falls back to an empty
            ' string, so SaveRequestResult always receives non-null text for building the file
            ' name.
            Dim queryName As String = String.Empty
            If Not AnalyticsQueryROW.IsnameNull() Then
                queryName = AnalyticsQueryROW.name
            End If
            Dim querEmail As String = String.Empty
            If Not AnalyticsQueryROW.Isuser_emailNull() Then
                querEmail = AnalyticsQueryROW.user_email
            End If
            Dim querCode As String = String.Empty
            If Not AnalyticsQueryROW.IscodeNull() Then
                querCode = AnalyticsQueryROW.code.ToString()
            End If

            'Шаблон наименования файла должен формироваться в соответствии с шаблоном решения
            'Аналитикс: Типовое наименование вложений по запросам

            AnalyticsQueryROW.cache_file = Analytics.AnalyticsFM.SaveRequestResult(queryName, AnalyticsQueryROW.access.ToString(), Common.CS.DataMap.CodeAndDescriptionAttribute.GetDescriptionByCode(AnalyticsQueryROW.type, GetType(TypeRequest)), Analytics.Forms.Browser.HtmlDecode(content), querEmail, querCode, AnalyticsQueryROW.type, AnalyticsQueryROW.date_complete.ToString())

            Dim AnalyticsQueryBO As New AnalyticsQueryBO()
            ' Update receives the whole dataset ds rather than only this row, so every pending
            ' change in it is written in this call.
            AnalyticsQueryBO.Update(ds, conn)

            _log.DebugFormat("Создаем уведомление с ID {0}", row.message_id)
            Create(dsMessages, conn)
        End Sub

        ''' <summary>
        ''' Проверяет наличие новых новостей продукта и добаляет в таблицу сообщений новые оповещения
        ''' </summary>
        ''' <param name="manager_id">id текущего пользователя</param>
        ''' <remarks></remarks>
        Public Shared Sub CheckNews(manager_id As Guid, edition As String, conn As IDbConnection)
            ' Fetches product news from the service at NewsUrl and turns each item into a News row
            ' plus one notification per user. The steps must run in order: InitWebNews sets up the
            ' shared WebNews instance that GetNews then queries. Any failure, including the
            ' connectivity check, is rethrown as a plain Exception. That exception carries only
            ' the original message text, not the original exception object.
            _log.DebugFormat("CheckNews. id текущего менеджера {0}", manager_id)
            Try
                ' VerifyingAccessLink is called with an empty link. A False result throws inside
                ' the Try, so the caller sees the re-wrapped message.
                If Not Common.Settings.VerifyingAccessLink("") Then
                    Throw New System.Exception("Нет подключения к интернету")
                End If

                InitWebNews(GetNewsArguments(edition, manager_id, conn))
                Dim resultNews As IList = GetNews()
                _log.DebugFormat("CheckNews. Количество новых уведомлений {0}", resultNews.Count)
                ' The event fires only when this call obtained at least one item. It passes the
                ' shared AddedNews list rather than only this call's items.
                If resultNews.Count > 0 Then
                    AddObtainedNews(resultNews, conn)
                    RaiseEvent ExistActualNews(AddedNews)
                End If
            Catch ex As System.Exception
                Throw New System.Exception(String.Format("Ошибка при обновлении новостей продукта. {0}", ex.Message))
            End Try
        End Sub
        ''' <summary>
        ''' Builds WebNewsInfo from NewsUrl, two empty strings and the argument list, logs each
        ''' argument, and passes it to WebNews.Init. GetNews relies on WebNews.Instance having been
        ''' set up this way.
        ''' </summary>
        Private Shared Sub InitWebNews(args As IList)
            Dim wnInfo As New Global.GALRIRIX.Web.WebNewsInfo( _
                NewsUrl, "" _
                    , "", args)
            _log.DebugFormat("CheckNews. URL для проверки новостей {0}", NewsUrl)
            For Each item As Global.GALRIRIX.Web.WebNewsArgumentInfo In args
                _log.DebugFormat("CheckNews. Аргумент {0} = {1}", item.Name, item.Value)
            Next
            Global.GALRIRIX.Web.WebNews.Init(wnInfo)
        End Sub

        ''' <summary>
        ''' Builds the request arguments: product version, edition, the last news number seen, the
        ''' URL-encoded machine name, and a hash of the manager's full name sent as contract_number.
        ''' Manager(0) assumes GetById found the row; an unknown manager_id raises an exception that
        ''' CheckNews re-wraps.
        ''' </summary>
        Private Shared Function GetNewsArguments(edition As String, manager_id As Guid, conn As IDbConnection) As IList
            Dim args As New ArrayList()
            args.Add(New Global.GALRIRIX.Web.WebNewsArgumentInfo("version", Common.Settings.Instance.PRODUCT_VERSION_FULL))
            args.Add(New Global.GALRIRIX.Web.WebNewsArgumentInfo("edition", edition))
            args.Add(New Global.GALRIRIX.Web.WebNewsArgumentInfo("last_message_num", Common.Settings.Instance.AAMANewsLastNumber.ToString()))
            args.Add(New Global.GALRIRIX.Web.WebNewsArgumentInfo("pcname", System.Web.HttpUtility.UrlEncode(System.Environment.MachineName)))
            ' fio_encoded = md5(lastname + " "+ firstname +" "+ middlename)
            Dim manager As ManagerDS.ManagerRow = ManagerBO.GetById(manager_id, conn).Manager(0)
            ' The three parts are joined with single spaces even when one of them is empty. A
            ' manager without a middle name is hashed as "last first " with a trailing space, so
            ' any change to this format changes the value sent.
            Dim ownerName As String = String.Format("{0} {1} {2}", manager.lastname, manager.firstname, manager.middlename)
            Dim fio_encoded As String = Common.Util.MD5SUM(System.Text.Encoding.UTF8.GetBytes(ownerName))
            args.Add(New Global.GALRIRIX.Web.WebNewsArgumentInfo("contract_number", fio_encoded))
            Return args
        End Function

        ''' <summary>
        ''' Asks once without a proxy, and asks again with the proxy settings from Common.Settings
        ''' only when the first answer has no items. An empty reply from a reachable server
        ''' therefore also triggers the second request. Both requests pass AAMANewsLastNumber as the
        ''' last number seen.
        ''' </summary>
        Private Shared Function GetNews() As IList
            Dim resultingNews As New ArrayList()
            resultingNews.AddRange(Global.GALRIRIX.Web.WebNews.Instance.CheckWebNews(False, String.Empty, 0, String.Empty, String.Empty, Common.Settings.Instance.AAMANewsLastNumber))
            If resultingNews.Count = 0 Then
                resultingNews.AddRange(Global.GALRIRIX.Web.WebNews.Instance.CheckWebNews(Common.Settings.Instance.AUseProxy, Common.Settings.Instance.AProxyServer, Common.Settings.Instance.AProxyPort, _
                                                                    Common.Settings.Instance.AProxyLogin, Common.Settings.Instance.AProxyPassword, Common.Settings.Instance.AAMANewsLastNumber))
            End If
            Return resultingNews
        End Function
        ''' <summary>
        ''' Stores the fetched news and fans each item out into notifications. Each WebNew becomes a
        ''' NewsRow with a new GUID and a trimmed body. For every user from UserBO.GetAll, a Simple
        ''' News message carrying the news title is added: 2 items and 3 users give 2 News rows and
        ''' 6 messages. News rows are saved first and messages second, in separate calls, so a
        ''' failure in the second leaves the news stored without notifications.
        ''' </summary>
        Private Shared Sub AddObtainedNews(ByVal newNews As IList, conn As IDbConnection)
            Dim dsMessages As New MessagesDS()
            Dim dsNews As New NewsDS()
            Dim newsBO As New NewsBO()
            For Each news As Global.GALRIRIX.Web.WebNew In newNews
                Dim newNewsRow As NewsDS.NewsRow = dsNews.News.NewNewsRow()
                newNewsRow.news_id = System.Guid.NewGuid()
                newNewsRow.content = news.Body.Trim()
                newNewsRow.is_important = news.IsImportant
                newNewsRow.title = news.Title
                newNewsRow.is_voting = news.IsVoting
                ' ActiveTo is optional text. An empty value, or one that DateTime.TryParse cannot
                ' read in the current culture, leaves active_to unset; a parsed value keeps only
                ' its date part.
                If Not String.IsNullOrEmpty(news.ActiveTo) Then
                    Dim activeTo As DateTime = DateTime.MinValue
                    If DateTime.TryParse(news.ActiveTo, activeTo) Then
                        newNewsRow.active_to = activeTo.Date
                    End If
                End If
                dsNews.News.AddNewsRow(newNewsRow)
                If Not AddedNews.Contains(newNewsRow) Then
                    AddedNews.Add(newNewsRow)
                End If

                ' The user list is reloaded from the database for each news item. Every returned
                ' user gets a notification, whatever manager_id was passed to CheckNews.
                For Each userRow As UserDS.UserRow In UserBO.GetAll(conn).User
                    Dim row = NewNotificationRow(dsMessages)
                    row.object_type = DBCommon.MessageObjectType.News
                    row.object_id = newNewsRow.news_id
                    row.object_date = Date.Now
                    row.reference_id = Nothing
                    row.user_id = userRow.user_id
                    row.is_readed = False
                    row.type = DBCommon.MessageType.Simple
                    row.title = news.Title

                    dsMessages.Messages.AddMessagesRow(row)
                Next
            Next

            newsBO.Create(dsNews, conn)
            Create(dsMessages, conn)
        End Sub


        ' Проверка наступления даты для мероприятий
        Public Shared Sub CheckNewAction(dsManagerProcedure As ManagerProcedureDS, userID As Guid, daysCheck As Integer, checkPerDay As Boolean, conn As IDbConnection)
            ' Entry point for action deadline reminders. The window starts at today's midnight.
            ' With checkPerDay it ends two days later and the rows are PerDay; otherwise it ends
            ' daysCheck + 1 days later. With daysCheck = 3 the window is [today, today + 4),
            ' covering deadlines from today to the third day ahead. PostgreSQL connections go to
            ' the paged variant. Errors from either variant are caught and only logged at debug
            ' level, so callers never see them.
            Try
                If dsManagerProcedure.ManagerProcedure.Any() Then
                    Dim dateBegin As Date = Date.Now.Date
                    Dim dateEND As Date = dateBegin
                    Dim msgType As DBCommon.MessageType = DBCommon.MessageType.Simple
                    If checkPerDay Then
                        dateEND = dateEND.AddDays(2)
                        msgType = DBCommon.MessageType.PerDay
                    Else
                        dateEND = dateEND.AddDays(daysCheck + 1)
                    End If
                    If DBCommandsHelper.IsPostgresql(conn) Then
                        CheckNewActionPG(dsManagerProcedure, userID, dateBegin, dateEND, msgType, conn)
                    Else
                        CheckNewAction(dsManagerProcedure, userID, dateBegin, dateEND, msgType, conn)
                    End If

                End If
            Catch ex As Exception
                _log.DebugFormat("Ошибка при проверке новых сообщений")
            End Try
        End Sub

        ''' <summary>
        ''' Builds the action query from three parts. The DAO's SelectAllActions text is followed by
        ''' an AND that limits MP.manproc_id to the given procedures. A second AND excludes action
        ''' ids that already have a message of msgType for this user. The SQL has no date condition;
        ''' the callers apply the deadline window in memory.
        ''' </summary>
        Private Shared Function GetNewActionCommantText(dao As ViewDocumentsDAO, dsManagerProcedure As ManagerProcedureDS, userID As Guid, msgType As DBCommon.MessageType, conn As IDbConnection) As String
            Dim sb As New System.Text.StringBuilder()
            sb.Append(dao.SelectAllActions.CommandText)
            sb.Append(GetManProcRequest(dsManagerProcedure, conn, "MP"))
            sb.Append(GetMessageRequest(DBCommon.MessageObjectType.Action, userID, "A.action_id", msgType, conn))
            Return sb.ToString
        End Function

        ''' <summary>
        ''' Loads every candidate action in one query and lets ViewDocumentsBO.FillRows complete the
        ''' rows. Rows whose a_deadline_date lies in [dateBegin, dateEND) are copied into a second
        ''' dataset, which CreateActionMessages turns into notifications. Rows without a deadline
        ''' are ignored.
        ''' </summary>
        Private Shared Sub CheckNewAction(dsManagerProcedure As ManagerProcedureDS, userID As Guid, dateBegin As Date, dateEND As Date, msgType As DBCommon.MessageType, conn As IDbConnection)
            Try

                Dim dao As New ViewDocumentsDAO(conn)
                Dim ds As New ViewDocumentsDS()

                dao.oleDBDA.SelectCommand = dao.CreateDbCommand(GetNewActionCommantText(dao, dsManagerProcedure, userID, msgType, conn))

                dao.oleDBDA.Fill(ds)
                ViewDocumentsBO.FillRows(ds, conn)

                ' Фильтруем события по дате
                Dim dsActions As New ViewDocumentsDS()
                For Each row In ds.ViewDocuments
                    If Not row.Isa_deadline_dateNull Then
                        If Date.Compare(row.a_deadline_date, dateBegin) >= 0 AndAlso
                            Date.Compare(row.a_deadline_date, dateEND) < 0 Then
                            Dim newRow = dsActions.ViewDocuments.NewViewDocumentsRow
                            ' A DataRow belongs to one table, so the values are copied through
                            ' ItemArray into a new row of dsActions instead of adding the row
                            ' itself.
                            newRow.ItemArray = row.ItemArray
                            dsActions.ViewDocuments.AddViewDocumentsRow(newRow)
                        End If
                    End If
                Next
                CreateActionMessages(dsActions, userID, msgType, conn)
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по мероприятиям", ex)
            End Try
        End Sub

        ''' <summary>
        ''' PostgreSQL variant that reads the same query in pages of 5000 rows with LIMIT and
        ''' OFFSET. It filters and creates messages page by page and disposes both datasets before
        ''' the next page, stopping at the first empty page. For 12000 matching rows, offsets 0,
        ''' 5000 and 10000 return 5000, 5000 and 2000 rows, and offset 15000 returns nothing. The
        ''' NOT IN list is fixed in sqlText before the loop, so messages created for one page do not
        ''' change the query for later pages.
        ''' </summary>
        Private Shared Sub CheckNewActionPG(dsManagerProcedure As ManagerProcedureDS, userID As Guid, dateBegin As Date, dateEND As Date, msgType As DBCommon.MessageType, conn As IDbConnection)
            Try
                Dim dao As New ViewDocumentsDAO(conn)
                Dim sqlText As String = GetNewActionCommantText(dao, dsManagerProcedure, userID, msgType, conn)
                Dim offset As Int64 = 0
                While (True)
                    Dim ds As New ViewDocumentsDS()
                    dao.oleDBDA.SelectCommand = dao.CreateDbCommand(String.Format("{0} LIMIT {1} OFFSET {2}", sqlText, 5000, offset))
                    dao.oleDBDA.Fill(ds)
                    If Not ds.ViewDocuments.Any() Then
                        Exit While
                    End If
                    ViewDocumentsBO.FillRows(ds, conn)

                    ' Фильтруем события по дате
                    Dim dsActions As New ViewDocumentsDS()
                    For Each row In ds.ViewDocuments
                        If Not row.Isa_deadline_dateNull Then
                            If Date.Compare(row.a_deadline_date, dateBegin) >= 0 AndAlso
                                Date.Compare(row.a_deadline_date, dateEND) < 0 Then
                                Dim newRow = dsActions.ViewDocuments.NewViewDocumentsRow
                                newRow.ItemArray = row.ItemArray
                                dsActions.ViewDocuments.AddViewDocumentsRow(newRow)
                            End If
                        End If
                    Next
                    CreateActionMessages(dsActions, userID, msgType, conn)
                    ds.Dispose()
                    dsActions.Dispose()
                    offset += 5000
                End While

            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по мероприятиям", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Reminds about the first creditors' meeting in RI procedures; only rows with the RI
        ''' procedure id and a publication_date are checked. The window opens two months plus 45
        ''' days after publication, closes 15 days later, and the closing day is the deadline in the
        ''' text. An existing reminder for the same manproc_id is recognised by a fixed phrase in
        ''' its title. It is rewritten and marked unread and undeleted only when its object_date
        ''' differs from the new deadline.
        ''' </summary>
        Public Shared Sub CheckFirstMeetingForRi(ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow, debtorRow As DeptorDS.DeptorRow, ByVal userId As Guid, ByVal conn As IDbConnection)
            Try
                If manProcRow Is Nothing OrElse manProcRow.procedure_id <> DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI) OrElse
                    manProcRow.Ispublication_dateNull Then
                    Exit Sub
                End If

                Dim curDate = DateTime.Now
                Dim startCheck As DateTime
                Dim endCheck As DateTime
                Dim checkDate = manProcRow.publication_date
                checkDate = checkDate.AddMonths(2)
                startCheck = checkDate.AddDays(45)
                endCheck = startCheck.AddDays(15)

                ' curDate keeps the current time of day, while startCheck and endCheck carry
                ' whatever time publication_date had. On the two boundary days the result
                ' therefore depends on the clock, not only on the date.
                If curDate >= startCheck AndAlso curDate <= endCheck Then
                    Dim messageDs = GetByType(DBCommon.MessageType.Simple, DBCommon.MessageObjectType.Assembly, userId, If(conn, DB.g_Connection))
                    ' debtorRow may be Nothing, in which case the debtor part of the text is
                    ' empty.
                    Dim msgText As String = $"Не позднее {endCheck.ToShortDateString} провести первое собрание кредиторов, если суд не вводил процедуру реструктуризации долгов ({If(debtorRow Is Nothing, String.Empty, debtorRow.name)}, {manProcRow.p_shortname})"
                    If messageDs.Messages.Any() Then
                        ' The lookup must use a phrase that msgText contains. Changing the message
                        ' wording without changing this substring would make every run inside the
                        ' window add another row.
                        Dim message = messageDs.Messages.FirstOrDefault(Function(x) x.object_id = manProcRow.manproc_id AndAlso
                                                                x.title.Contains("провести первое собрание кредиторов, если суд не вводил процедуру"))

                        If message Is Nothing Then
                            messageDs.Messages.AddMessagesRow(FillMessageParameters(messageDs, manProcRow.manproc_id, endCheck, userId, DBCommon.MessageType.Simple, DBCommon.MessageObjectType.Assembly, msgText))
                        ElseIf Date.Compare(message.object_date, endCheck) <> 0 Then
                            message.title = msgText
                            message.object_date = endCheck
                            message.is_deleted = False
                            message.is_readed = False
                        End If
                    Else
                        messageDs.Messages.AddMessagesRow(FillMessageParameters(messageDs, manProcRow.manproc_id, endCheck, userId,
                                                                            DBCommon.MessageType.Simple, DBCommon.MessageObjectType.Assembly, msgText))
                    End If

                    ' HasChanges is true after either an added row or an edited one, and
                    ' UpdateForAnyChanges writes both in one transaction. An existing reminder
                    ' that already has the same deadline causes no database write.
                    If messageDs.HasChanges Then
                        UpdateForAnyChanges(messageDs, conn)
                    End If
                End If
            Catch ex As Exception
                Throw New Exception("Ошибка при проверке или обновлении уведомлений по собраниям для РИ", ex)
            End Try
        End Sub

        ' Проверка наступления даты для собраний
        Public Shared Sub CheckNewAssembly(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, userID As Guid, daysCheck As Integer, checkPerDay As Boolean, conn As IDbConnection, Optional nowDate As Date = Nothing)
            ' Runs all assembly checks in a fixed order, each with its own window built from
            ' nowDate and daysCheck. With daysCheck = 3 the windows are: registration reminders in
            ' [now, now + 4], plus PerDay ones in [now, now + 2] when checkPerDay is set;
            ' publication and notice reminders in [now + 14, now + 18] and [now + 30, now + 34];
            ' protocols in [now − 3, now − 1]; and results from a working-day start. Whether the
            ' bounds are inclusive is decided by the DAO's selectAllByDateCommand.
            If nowDate = Nothing Then
                ' A Date parameter cannot be Nothing, so the Optional default is the minimum date,
                ' which here means today. A caller can pass another day to evaluate every window
                ' as of that day.
                nowDate = Date.Now.Date
            End If
            If dsManagerProcedure IsNot Nothing Then
                If dsManagerProcedure.ManagerProcedure.Count > 0 Then
                    Dim dateBegin As Date = nowDate
                    Dim dateEND As Date = nowDate.AddDays(daysCheck + 1)
                    ' Both registration checks use the Assembly object type. The exclusion in
                    ' PrepareCheckAssembly also depends on the message type, so Simple and PerDay
                    ' reminders are tracked separately.
                    CheckNewAssembly(dsManagerProcedure, userID, dateBegin, dateEND, DBCommon.MessageType.Simple, nowDate, conn)
                    If checkPerDay Then
                        dateEND = nowDate.AddDays(2)
                        CheckNewAssembly(dsManagerProcedure, userID, dateBegin, dateEND, DBCommon.MessageType.PerDay, nowDate, conn)
                    End If

                    ' Сообщения о собраниях за 14 календарных дней
                    dateBegin = nowDate.AddDays(14)
                    ' Each called method excludes assemblies already notified under its own object
                    ' type. An assembly caught by the 30-day window is therefore not notified
                    ' again when the 14-day window reaches it.
                    dateEND = dateBegin.AddDays(daysCheck + 1)
                    CheckNewAssemblyMessageFedresurse(dsManagerProcedure, dsDeptor, userID, dateBegin, dateEND, DBCommon.MessageType.Simple, conn)
                    CheckNewAssemblyMessageToCreditor(dsManagerProcedure, dsDeptor, userID, dateBegin, dateEND, DBCommon.MessageType.Simple, conn)

                    ' Сообщения о собраниях за 30 календарных дней
                    dateBegin = nowDate.AddDays(30)
                    dateEND = dateBegin.AddDays(daysCheck + 1)
                    CheckNewAssemblyMessageFedresurse(dsManagerProcedure, dsDeptor, userID, dateBegin, dateEND, DBCommon.MessageType.Simple, conn)
                    CheckNewAssemblyMessageToCreditor(dsManagerProcedure, dsDeptor, userID, dateBegin, dateEND, DBCommon.MessageType.Simple, conn)

                    ' Протоколы прошедших собраний
                    dateBegin = nowDate.AddDays(IIf(daysCheck > 4, 5, daysCheck) * -1)
                    ' The protocol window looks back min(daysCheck, 5) days and spans two days
                    ' from there. daysCheck = 3 gives [now − 3, now − 1]; daysCheck = 10 gives
                    ' [now − 5, now − 3].
                    dateEND = dateBegin.AddDays(2)
                    CheckNewAssemblyProtocol(dsManagerProcedure, dsDeptor, userID, dateBegin, dateEND, DBCommon.MessageType.Simple, conn)

                    ' Результаты прошедших собраний
                    dateBegin = WorkCalendar.GetFirstWorkDateForPeriod(nowDate, IIf(daysCheck > 4, 5, daysCheck) * -1)
                    ' A default date from GetFirstWorkDateForPeriod means the calendar gave no
                    ' answer, so the start falls back to five calendar days back. dateEND is not
                    ' recomputed, so the results check ends where the protocol window ends.
                    If dateBegin = Nothing Then
                        dateBegin = nowDate.AddDays(-5)
                    End If
                    CheckNewAssemblyResultMessageFedresurse(dsManagerProcedure, dsDeptor, userID, dateBegin, dateEND, conn)
                    ' Runs the RI first-meeting check for every procedure, independent of the
                    ' windows above. That check uses the current clock, not nowDate.
                    CheckFirstMeetingForRi(dsManagerProcedure, dsDeptor, userID, conn)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Pairs each procedure with its debtor by deptor_id, using Nothing when no debtor matches,
        ''' and delegates to the row overload. That overload returns at once for rows that are not
        ''' RI procedures.
        ''' </summary>
        Private Shared Sub CheckFirstMeetingForRi(manProcDS As ManagerProcedureDS, debtorDS As DeptorDS, userId As Guid, conn As IDbConnection)
            For Each manProcRow In manProcDS.ManagerProcedure
                CheckFirstMeetingForRi(manProcRow, debtorDS.Deptor.FirstOrDefault(Function(x) x.deptor_id = manProcRow.deptor_id), userId, conn)
            Next
        End Sub


        'Проверка наступления даты отчёта финансового управляющего
        Public Shared Sub CheckNewReportFinManager(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, userID As Guid, conn As IDbConnection, Optional nowDate As Date = Nothing)
            ' Reminds about the financial manager's quarterly report for opened RD and RI
            ' procedures. The candidate date is the last day of nowDate's quarter, the same for
            ' every procedure. A message is made when that date falls in [nowDate, nowDate +
            ' AMessageDays + 14]. With AMessageDays = 7, the end of the second quarter (month 6,
            ' day 30) qualifies from 21 days before it onward. Duplicates are matched by
            ' manproc_id and that quarter-end date, and each message is inserted by its own Create
            ' call.
            Try
                Dim msgType As DBCommon.MessageType = DBCommon.MessageType.Simple
                If nowDate = Nothing Then
                    nowDate = Date.Now.Date
                End If
                Dim daysCheckOpenedProcedure As Integer = Common.Settings.Instance.AMessageDays
                If dsManagerProcedure IsNot Nothing Then
                    If dsManagerProcedure.ManagerProcedure.Count > 0 Then
                        Dim startCheck As DateTime = nowDate
                        Dim endCheck As DateTime = nowDate.AddDays(daysCheckOpenedProcedure).AddDays(14)

                        Dim filterText As String = "MP.procedure_id="
                        Dim filter As New StringBuilder()
                        filter.Append(filterText)
                        ' The filter is two equality tests joined by OR.
                        ' PrepareCheckOpenedProcedures wraps it in parentheses, so it does not
                        ' combine with the AND manproc_id in (...) condition before it.
                        If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                            filter.AppendFormat("{{{0}}}", DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD))
                        Else
                            filter.AppendFormat("'{0}'", DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD))
                        End If
                        filter.Append(" OR ").Append(filterText)
                        If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                            filter.AppendFormat("{{{0}}}", DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI))
                        Else
                            filter.AppendFormat("'{0}'", DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI))
                        End If
                        Dim dsManagerProcedureOpened = PrepareCheckOpenedProcedures(dsManagerProcedure, conn, filter.ToString())

                        ' Оплучаем актуальные сообщение по отчетам ФУ
                        Dim messageds = GetByType(DBCommon.MessageType.Simple, DBCommon.MessageObjectType.ReportFinManager, userID, conn)

                        For Each mprow In dsManagerProcedureOpened.ManagerProcedure
                            Dim procBegin As Date
                            ' Quarter ends by month: months 1–3 map to month 3 day 31, months 4–6
                            ' to month 6 day 30, months 7–9 to month 9 day 30, and months 10–12 to
                            ' month 12 day 31, all in nowDate's year.
                            If nowDate.Month < 4 Then
                                procBegin = New Date(nowDate.Year, 3, 31)   ' Первый квартал
                            ElseIf nowDate.Month < 7 Then
                                procBegin = New Date(nowDate.Year, 6, 30)   ' Второй квартал
                            ElseIf nowDate.Month < 10 Then
                                procBegin = New Date(nowDate.Year, 9, 30)   ' Третий квартал
                            Else
                                procBegin = New Date(nowDate.Year, 12, 31)  ' Четвертый квартал
                            End If
                            'Проверяем каждую процедуру на предмет прошедшего отчётного периода, и отправки отчёта ФУ от ДВ
                            If (procBegin >= startCheck AndAlso procBegin <= endCheck) Then
                                Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = mprow.deptor_id)
                                ' Procedures whose debtor is not in dsDeptor are skipped without a
                                ' message.
                                If debtorRow IsNot Nothing Then
                                    If messageds.Messages.Count > 0 Then
                                        If messageds.Messages.FirstOrDefault(Function(m) m.object_id = mprow.manproc_id AndAlso
                                                                             Date.Compare(m.object_date, procBegin) = 0) Is Nothing Then
                                            CreateMessageFinReport(mprow, debtorRow, userID, msgType, procBegin, conn)
                                        End If
                                    Else
                                        CreateMessageFinReport(mprow, debtorRow, userID, msgType, procBegin, conn)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по отправке отчёта ФУ кредиторам", ex)
            End Try
        End Sub

        Public Shared Sub CheckNewReportKP(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, conn As IDbConnection, Optional nowDate As Date = Nothing)
            ' Reminds about the quarterly report meeting for opened KP and KPN procedures, with
            ' the window [nowDate, nowDate + AMessageDays + 1]. The procedure's span runs from
            ' proc_start_resolute (or procedure_start) to procedure_continue, else
            ' procedure_finish, else the window end. MessageDateForInterval gives the last
            ' three-month step from the start that is not after the window end. If that step does
            ' not fit, the step three months later is tried once. A date equal to the start never
            ' qualifies, because it must be strictly later than startEvent.
            Try
                Dim msgType As DBCommon.MessageType = DBCommon.MessageType.Simple
                If nowDate = Nothing Then
                    nowDate = Date.Now.Date
                End If
                Dim daysCheckOpenedProcedure As Integer = Common.Settings.Instance.AMessageDays
                If dsManagerProcedure IsNot Nothing Then
                    If dsManagerProcedure.ManagerProcedure.Count > 0 Then
                        Dim startCheck As DateTime = nowDate.Date
                        Dim endCheck As DateTime = nowDate.Date.AddDays(daysCheckOpenedProcedure + 1)
                        Dim procIdKP As String = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP).ToString()
                        Dim procIdKPN As String = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN).ToString()
                        If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                            procIdKP = String.Format("{{{0}}}", procIdKP)
                            procIdKPN = String.Format("{{{0}}}", procIdKPN)
                        Else
                            procIdKP = String.Format("'{0}'", procIdKP)
                            procIdKPN = String.Format("'{0}'", procIdKPN)
                        End If
                        Dim filter As New StringBuilder()
                        filter.Append("MP.procedure_id=").Append(procIdKP)
                        filter.Append(" OR ").Append("MP.procedure_id=").Append(procIdKPN)
                        Dim dsManagerProcedureOpened = PrepareCheckOpenedProcedures(dsManagerProcedure, conn, filter.ToString())

                        'Получаем актуальные сообщения по отчетам КУ
                        Dim messageds = GetByType(DBCommon.MessageType.Simple, DBCommon.MessageObjectType.ReportKP, user_id, conn)

                        For Each mprow In dsManagerProcedureOpened.ManagerProcedure
                            Dim startEvent As Date
                            Dim endEvent As Date = endCheck
                            If mprow.Isproc_start_resoluteNull Then
                                startEvent = mprow.procedure_start
                            Else
                                startEvent = mprow.proc_start_resolute
                            End If
                            If mprow.Isprocedure_continueNull Then
                                If Not mprow.Isprocedure_finishNull Then
                                    endEvent = mprow.procedure_finish
                                End If
                            Else
                                endEvent = mprow.procedure_continue
                            End If
                            'Будет использовано только для проверки по дате,
                            'и запись в базу в случае, если дата попадает в промежуток.
                            Dim assemblyDate = MessageDateForInterval(startEvent, endCheck, 3)
                            ' Example: a start on day 10 of month 1 and a window end on day 20 of
                            ' month 7 of the same year give day 10 of month 7. If today is past
                            ' that day, the check moves to day 10 of month 10, which is after the
                            ' window end, so no message is made.
                            If Not (assemblyDate >= startCheck AndAlso assemblyDate <= endCheck AndAlso assemblyDate > startEvent AndAlso assemblyDate <= endEvent) Then
                                assemblyDate = assemblyDate.AddMonths(3)
                            End If
                            ' Если дата может попасть в промежуток, то всем ПУ выдаётся сообщение на третей месяц.
                            If (assemblyDate >= startCheck AndAlso assemblyDate <= endCheck AndAlso assemblyDate > startEvent AndAlso assemblyDate <= endEvent) Then
                                Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = mprow.deptor_id)
                                If debtorRow IsNot Nothing Then
                                    If messageds.Messages.Count > 0 Then
                                        If messageds.Messages.FirstOrDefault(Function(m) m.object_id = mprow.manproc_id AndAlso
                                                                             Date.Compare(m.object_date, assemblyDate) = 0) Is Nothing Then
                                            CreateMessageReportKP(mprow, debtorRow, user_id, msgType, assemblyDate, conn)
                                        End If
                                    Else
                                        CreateMessageReportKP(mprow, debtorRow, user_id, msgType, assemblyDate, conn)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по предоставлению отчёта КУ собранию кредиторов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Counts whole months from eventStartDate to messageEndDate, rounds the count down to a
        ''' multiple of months, and adds it to the start date. Across years the count is years × 12
        ''' + month difference, or (years − 1) × 12 + 12 − start month + end month when the month
        ''' difference is not positive. One month is taken off when the end's day of month is
        ''' smaller than the start's. Example: start month 10 day 15, end month 2 day 10 of the next
        ''' year: 4 months, 3 after the day rule, 3 Mod 3 = 0, giving month 1 day 15.
        ''' </summary>
        Private Shared Function MessageDateForInterval(eventStartDate As DateTime, messageEndDate As DateTime, months As Integer) As DateTime
            Dim yearsBetweenDate As Integer = messageEndDate.Year - eventStartDate.Year
            Dim monthsBetweenDate As Integer = messageEndDate.Month - eventStartDate.Month
            Dim daysBetweenDate As Integer = messageEndDate.Day - eventStartDate.Day
            Dim countMonths As Integer
            If yearsBetweenDate > 0 Then
                If monthsBetweenDate > 0 Then
                    countMonths = yearsBetweenDate * 12 + monthsBetweenDate
                Else
                    countMonths = (yearsBetweenDate - 1) * 12 + (12 - eventStartDate.Month + messageEndDate.Month)
                End If
            Else
                countMonths = monthsBetweenDate
            End If
            If daysBetweenDate < 0 Then
                countMonths -= 1
            End If
            ' VB's Mod keeps the sign of the dividend, so an end before the start gives a negative
            ' count that rounds toward zero: −4 becomes −4 − (−1) = −3.
            Return eventStartDate.AddMonths(countMonths - countMonths Mod months)
        End Function

        Public Shared Sub CheckNewProcedureImplementationFedresurse(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, conn As IDbConnection, Optional nowDate As Date = Nothing)
            ' Reminds about publishing the start of a procedure, dated from
            ' assigned_manager_resolute or, when that is null, assigned_manager_date. For RD, RI,
            ' VU and VUN the deadline is the working day reached three working days after that
            ' date, with a three-calendar-day fallback, and the window is [nowDate, nowDate + 1].
            ' Other procedures get that date plus 10 calendar days and a window widened by
            ' AMessageDays. Duplicates are matched on manproc_id and the deadline.
            Try
                Dim msgType As DBCommon.MessageType = DBCommon.MessageType.Simple
                If nowDate = Nothing Then
                    nowDate = Date.Now.Date
                End If
                Dim daysCheckOpenedProcedure As Integer = Common.Settings.Instance.AMessageDays
                If dsManagerProcedure IsNot Nothing Then
                    If dsManagerProcedure.ManagerProcedure.Count > 0 Then
                        Dim startCheck As DateTime = nowDate
                        'Получаем актуальные сообщения по введению процедуры на ЕФРСБ
                        Dim messageds = GetByType(msgType, DBCommon.MessageObjectType.ProcedureImplementationFedresurse, user_id, conn)
                        For Each mprow In dsManagerProcedure.ManagerProcedure
                            Dim startEvent As DateTime
                            Dim endCheck As DateTime = nowDate.AddDays(1)
                            If mprow.Isassigned_manager_resoluteNull Then
                                startEvent = mprow.assigned_manager_date
                            Else
                                startEvent = mprow.assigned_manager_resolute
                            End If
                            'Проверяем каждую процедуру на предмет отправки сообщения. Сообщение о введении процедуры должно быть отправлено не позднее 3 рабочих дней с момента вынесения о введении процедуры
                            'Окончание должны высчитывать как  g_MessageDays +1
                            'Результ. дата должна выходить рабочей
                            If (mprow.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD) OrElse
                                mprow.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI) OrElse
                                mprow.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU) OrElse
                                mprow.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN)) Then
                                ' GetLastWorkDateForPeriod returns the default date when it cannot
                                ' answer. IIf evaluates both branches before choosing one, and
                                ' CDate converts the Object it returns back to a date.
                                Dim result = WorkCalendar.GetLastWorkDateForPeriod(startEvent, 3)
                                startEvent = CDate(IIf(result = Nothing, startEvent.AddDays(3), result))
                            Else
                                endCheck = endCheck.AddDays(daysCheckOpenedProcedure)
                                startEvent = startEvent.AddDays(10)  ' Срок направления ФУ 10 календарных дней
                            End If
                            If (startEvent >= startCheck AndAlso startEvent <= endCheck) Then
                                Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = mprow.deptor_id)
                                If debtorRow IsNot Nothing Then
                                    If messageds.Messages.Count > 0 Then
                                        If messageds.Messages.FirstOrDefault(Function(m) m.object_id = mprow.manproc_id AndAlso
                                                                             Date.Compare(m.object_date, startEvent) = 0) Is Nothing Then
                                            CreateMessageProcedure(mprow, debtorRow, user_id, msgType, startEvent, DBCommon.MessageObjectType.ProcedureImplementationFedresurse, conn)
                                        End If
                                    Else
                                        CreateMessageProcedure(mprow, debtorRow, user_id, msgType, startEvent, DBCommon.MessageObjectType.ProcedureImplementationFedresurse, conn)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по введению процедур", ex)
            End Try
        End Sub

        Public Shared Sub CheckNewAssignedManager(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, objectType As DBCommon.MessageObjectType, conn As IDbConnection, Optional nowDate As Date = Nothing)
            ' Reminds about publishing a manager's approval under the object type chosen by the
            ' caller. For AssignedManagerCommersant only KP, KPN, N and NN procedures are checked;
            ' any other type checks all procedures. The deadline is three working days after
            ' assigned_manager_resolute (or assigned_manager_date), with a three-calendar-day
            ' fallback. It must fall in [nowDate, nowDate + 1].
            Try
                Dim msgType As DBCommon.MessageType = DBCommon.MessageType.Simple
                If nowDate = Nothing Then
                    nowDate = Date.Now.Date
                End If
                If dsManagerProcedure IsNot Nothing Then
                    If dsManagerProcedure.ManagerProcedure.Count > 0 Then
                        Dim startCheck As DateTime = nowDate
                        Dim endCheck As DateTime = nowDate.AddDays(1)

                        ' Получаем актуальные сообщения по утверждению АУ для кредиторов
                        Dim messageds = GetByType(DBCommon.MessageType.Simple, objectType, user_id, conn)

                        Dim managerProcedures As IList(Of ManagerProcedureDS.ManagerProcedureRow) = Nothing
                        If objectType = DBCommon.MessageObjectType.AssignedManagerCommersant Then
                            'Проверка наступления даты опубликования КУ в коммерсант
                            Dim guids = {DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN),
                                DBCommon.GetGuid(DBCommon.ManagerProcedureType.N), DBCommon.GetGuid(DBCommon.ManagerProcedureType.NN)}
                            managerProcedures = dsManagerProcedure.ManagerProcedure.Where(Function(mp) guids.Contains(mp.procedure_id)).ToList()
                        Else
                            managerProcedures = dsManagerProcedure.ManagerProcedure.ToList()
                        End If
                        For Each mprow In managerProcedures
                            ' Both dates must be present and must differ. A manager assigned on
                            ' the procedure's start day gets no separate approval reminder.
                            If Not mprow.Isassigned_manager_dateNull AndAlso Not mprow.Isprocedure_startNull Then
                                If Date.Compare(mprow.assigned_manager_date, mprow.procedure_start) <> 0 Then
                                    Dim startEvent As DateTime
                                    If mprow.Isassigned_manager_resoluteNull Then
                                        startEvent = mprow.assigned_manager_date
                                    Else
                                        startEvent = mprow.assigned_manager_resolute
                                    End If
                                    Dim result = WorkCalendar.GetLastWorkDateForPeriod(startEvent, 3)
                                    startEvent = CDate(IIf(result = Nothing, startEvent.AddDays(3), result))
                                    If (startEvent >= startCheck AndAlso startEvent <= endCheck) Then
                                        Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = mprow.deptor_id)
                                        If debtorRow IsNot Nothing Then
                                            If messageds.Messages.Count > 0 Then
                                                If messageds.Messages.FirstOrDefault(Function(m) m.object_id = mprow.manproc_id AndAlso
                                                                                    Date.Compare(m.object_date, startEvent) = 0) Is Nothing Then
                                                    CreateMessageProcedure(mprow, debtorRow, user_id, msgType, startEvent, objectType, conn)
                                                End If
                                            Else
                                                CreateMessageProcedure(mprow, debtorRow, user_id, msgType, startEvent, objectType, conn)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по отправке сообщений об утверждении АУ", ex)
            End Try
        End Sub

        '------------------------------------------------------------------------------------------------------------------------
        'Уведомления о завершении процедуры
        Public Shared Sub CheckNewFinishProcedure(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, daysCheck As Integer, conn As IDbConnection, Optional nowDate As Date = Nothing)
            ' Reminds about publishing the end of a procedure. RD and RI use a deadline three
            ' working days after the end. Their window ends on the next working day after nowDate,
            ' or one calendar day later when the calendar has no answer. Other procedures use the
            ' end plus 10 calendar days, with a window ending at nowDate + 1 + daysCheck.
            ' Duplicates are matched by manproc_id and deadline, and each message is inserted by
            ' its own Create call.
            Try
                Dim msgType As DBCommon.MessageType = DBCommon.MessageType.Simple
                If nowDate = Nothing Then
                    nowDate = Date.Now.Date
                End If
                If dsManagerProcedure IsNot Nothing Then
                    If dsManagerProcedure.ManagerProcedure.Count > 0 Then
                        Dim startCheck As DateTime = nowDate
                        'Получаем актуальные сообщения по завершению процедур
                        Dim messageds = GetByType(msgType, DBCommon.MessageObjectType.FinishProcedureFedresurse, user_id, conn)
                        For Each mprow In dsManagerProcedure.ManagerProcedure
                            Dim endCheck As DateTime = nowDate.AddDays(1)
                            Dim finishEvent As DateTime
                            ' procedure_continue takes precedence over procedure_finish. With both
                            ' null, the procedure is still running and is skipped.
                            If mprow.Isprocedure_continueNull Then
                                If mprow.Isprocedure_finishNull Then Continue For
                                finishEvent = mprow.procedure_finish
                            Else
                                finishEvent = mprow.procedure_continue
                            End If
                            'Проверяем каждую процедуру на предмет отправки сообщения
                            'Сообщение о завершении процедуры должно быть отправлено не позднее 3 рабочих дней с момента завершения процедуры
                            If (mprow.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD) OrElse
                                mprow.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)) Then
                                Dim result = WorkCalendar.GetLastWorkDateForPeriod(finishEvent, 3)
                                finishEvent = CDate(IIf(result = Nothing, finishEvent.AddDays(3), result))
                                result = WorkCalendar.GetLastWorkDateForPeriod(nowDate, 1)
                                endCheck = CDate(IIf(result = Nothing, nowDate.AddDays(1), result))
                            Else
                                endCheck = endCheck.AddDays(daysCheck)
                                finishEvent = finishEvent.AddDays(10)  ' Срок направления ФУ 10 календарных дней
                            End If
                            If (finishEvent >= startCheck AndAlso finishEvent <= endCheck) Then
                                Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = mprow.deptor_id)
                                If debtorRow IsNot Nothing Then
                                    If messageds.Messages.Count > 0 Then
                                        If messageds.Messages.FirstOrDefault(Function(m) m.object_id = mprow.manproc_id AndAlso
                                                                             Date.Compare(m.object_date, finishEvent) = 0) Is Nothing Then
                                            CreateMessageProcedure(mprow, debtorRow, user_id, msgType, finishEvent, DBCommon.MessageObjectType.FinishProcedureFedresurse, conn)
                                        End If
                                    Else
                                        CreateMessageProcedure(mprow, debtorRow, user_id, msgType, finishEvent, DBCommon.MessageObjectType.FinishProcedureFedresurse, conn)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по завершению процедур", ex)
            End Try
        End Sub

        Public Shared Sub CheckNewMessageInvalidDeal(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, conn As IDbConnection, Optional nowDate As Date = Nothing)
            ' Reminds about publishing court claims to invalidate deals, read from each
            ' procedure's measure JSON. A measure counts when its ВидМеры equals one of the two
            ' captions exactly (ordinal and case-sensitive) and it has a ДатаПринятойМеры. The
            ' deadline is the next working day after that date, or the next calendar day. The
            ' window is [nowDate, the next working day after nowDate]. Existing messages are
            ' loaded once, so two qualifying measures of one procedure with the same deadline each
            ' create a row in the same run.
            Try
                Dim msgType As DBCommon.MessageType = DBCommon.MessageType.Simple
                If nowDate = Nothing Then
                    nowDate = Date.Now.Date
                End If
                If dsManagerProcedure IsNot Nothing Then
                    If dsManagerProcedure.ManagerProcedure.Count > 0 Then
                        Dim caption1 As String = "Требования, предъявляемые в АС, о признании недействительности сделок"
                        Dim caption2 As String = "Заявления о признании недействительными сделок"
                        Dim startCheck As DateTime = nowDate.Date
                        Dim endCheck As DateTime = WorkCalendar.GetLastWorkDateForPeriod(nowDate, 1)
                        If endCheck = Nothing Then
                            endCheck = nowDate.AddDays(1)
                        End If
                        'Получаем актуальные сообщения по незаконным сделкам
                        Dim messageds = GetByType(msgType, DBCommon.MessageObjectType.InvalidDeal, user_id, conn)
                        For Each mprow In dsManagerProcedure.ManagerProcedure
                            Dim js = New JavaScriptSerializer()
                            ' A new serializer is made for each procedure. A procedure whose
                            ' measure deserialises to Nothing is skipped.
                            Dim measures = js.Deserialize(Of List(Of MeasureForMessage))(mprow.measure)
                            If (measures IsNot Nothing) Then
                                For Each measure In measures
                                    If measure.ВидМеры.Equals(caption1) OrElse measure.ВидМеры.Equals(caption2) Then
                                        If measure.ДатаПринятойМеры.HasValue Then
                                            Dim msgDate = WorkCalendar.GetLastWorkDateForPeriod(measure.ДатаПринятойМеры.Value, 1)
                                            If msgDate = Nothing Then
                                                msgDate = measure.ДатаПринятойМеры.Value.AddDays(1)
                                            End If
                                            If (msgDate >= startCheck AndAlso msgDate <= endCheck) Then
                                                Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = mprow.deptor_id)
                                                If debtorRow IsNot Nothing Then
                                                    If messageds.Messages.Count > 0 Then
                                                        If messageds.Messages.FirstOrDefault(Function(m) m.object_id = mprow.manproc_id AndAlso
                                                                                        Date.Compare(m.object_date, msgDate) = 0) Is Nothing Then
                                                            CreateMessageProcedure(mprow, debtorRow, user_id, msgType, msgDate, DBCommon.MessageObjectType.InvalidDeal, conn)
                                                        End If
                                                    Else
                                                        CreateMessageProcedure(mprow, debtorRow, user_id, msgType, msgDate, DBCommon.MessageObjectType.InvalidDeal, conn)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по недействительным сделкам", ex)
            End Try
        End Sub

        '-----------------------------------------------------------------------------------------------------------------------------
        '---------------------------------------------
        '---  ПРОВЕРКА СОБРАНИЙ НА ПРИБЛИЖЕНИЕ СРОКОВ ---
        '---------------------------------------------

        ' Проверка наступления даты для собраний
        Private Shared Sub CheckNewAssembly(dsManagerProcedure As ManagerProcedureDS, user_id As Guid, dateBegin As Date, dateEND As Date, msgType As DBCommon.MessageType, nowDate As Date, conn As IDbConnection)
            ' Selects the assemblies in the window that lack an Assembly message of msgType for
            ' this user and passes them to CreateAssemblyMessages. Any failure is wrapped in
            ' BOException.
            Try
                CreateAssemblyMessages(PrepareCheckAssembly(dsManagerProcedure, user_id, dateBegin, dateEND, msgType, DBCommon.MessageObjectType.Assembly, conn),
                                       dsManagerProcedure,
                                       user_id,
                                       msgType,
                                       nowDate,
                                       conn)
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по собраниям", ex)
            End Try

        End Sub

        ' Формируем выборку собраний и сохраняем в ДС собраний
        Private Shared Function PrepareCheckAssembly(managerProcedureDS As ManagerProcedureDS, userID As Guid,
                                                     dateBegin As Date, dateEND As Date, msgType As DBCommon.MessageType, objectType As DBCommon.MessageObjectType,
                                                     conn As IDbConnection) As AssemblyDS
            ' Extends the DAO's selectAllByDateCommand with two ANDs: manproc_id limited to the
            ' given procedures, and assembly_id excluding every assembly that already has a
            ' message of objectType and msgType for the user. The exclusion ignores dates, so once
            ' such a message exists the assembly is never selected again for that object type. The
            ' date parameters are added after the text is built, so @date_begin must come before
            ' @date_end in the DAO's SQL.
            Dim dao As New AssemblyDAO(conn)
            Dim ds As New AssemblyDS()

            dao.oleDBDA.SelectCommand = dao.selectAllByDateCommand
            dao.oleDBDA.SelectCommand.CommandText &= GetManProcRequest(managerProcedureDS, conn)
            dao.oleDBDA.SelectCommand.CommandText &= GetMessageRequest(objectType, userID, "assembly_id", msgType, conn)

            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@date_begin", DBCommon.DBValue(dateBegin))
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@date_end", DBCommon.DBValue(dateEND))

            dao.oleDBDA.Fill(ds)
            Return ds
        End Function

        ''' <summary>
        ''' Builds the same query from an array of procedure rows.
        ''' CheckNewAssemblyResultMessageFedresurse uses it after narrowing the procedures itself.
        ''' </summary>
        Private Shared Function PrepareCheckAssembly(mpRows As ManagerProcedureDS.ManagerProcedureRow(), user_id As Guid,
                                                     dateBegin As Date, dateEND As Date, msgType As DBCommon.MessageType, objectType As DBCommon.MessageObjectType,
                                                     conn As IDbConnection) As AssemblyDS
            Dim dao As New AssemblyDAO(conn)
            Dim ds As New AssemblyDS()

            dao.oleDBDA.SelectCommand = dao.selectAllByDateCommand
            dao.oleDBDA.SelectCommand.CommandText &= GetManProcRequest(mpRows, conn)
            dao.oleDBDA.SelectCommand.CommandText &= GetMessageRequest(objectType, user_id, "assembly_id", msgType, conn)

            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@date_begin", DBCommon.DBValue(dateBegin))
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@date_end", DBCommon.DBValue(dateEND))

            dao.oleDBDA.Fill(ds)
            Return ds
        End Function

        ''' <summary>
        ''' Loads full procedure rows for the ids in the given dataset through the DAO's
        ''' SelectAllCommand, using the MP alias on manproc_id.
        ''' </summary>
        Private Shared Function PrepareCheckProcedures(dsManagerProcedure As ManagerProcedureDS, conn As IDbConnection) As ManagerProcedureDS
            Dim dao As New ManagerProcedureDAO(conn)
            Dim ds As New ManagerProcedureDS()
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.SelectCommand.CommandText &= GetManProcRequest(dsManagerProcedure, conn, "MP")
            dao.oleDBDA.Fill(ds)
            Return ds
        End Function

        ''' <summary>
        ''' Like PrepareCheckProcedures, but starts from selectOpenedCommand and can append an extra
        ''' filter as AND (filter). Two ids on a non-Access database give ... AND MP.manproc_id in
        ''' ('a', 'b') AND (MP.procedure_id='x' OR MP.procedure_id='y').
        ''' </summary>
        Private Shared Function PrepareCheckOpenedProcedures(dsManagerProcedure As ManagerProcedureDS, conn As IDbConnection, Optional filter As String = "") As ManagerProcedureDS
            Dim dao As New ManagerProcedureDAO(conn)
            Dim ds As New ManagerProcedureDS()
            dao.oleDBDA.SelectCommand = dao.selectOpenedCommand
            dao.oleDBDA.SelectCommand.CommandText &= GetManProcRequest(dsManagerProcedure, conn, "MP")
            If Not String.IsNullOrEmpty(filter) Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND (" & filter & ")"
            End If
            dao.oleDBDA.Fill(ds)
            Return ds
        End Function

        ' 4. Отправка сообщения в ЕФРСБ за 14 календарных дней до собрания кредиторов
        ' Подготовка и выборка собраний
        Private Shared Sub CheckNewAssemblyMessageFedresurse(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, dateBegin As Date, dateEND As Date, msgType As DBCommon.MessageType, conn As IDbConnection)
            ' Reminds about publishing the meeting notice 14 days before an assembly. Assemblies
            ' with type 2, and those that already have a msgInFedresursDate, are skipped. Each
            ' remaining assembly gets a message dated with the assembly date, whose text gives the
            ' assembly date minus 14 calendar days as the deadline. The row is prepared before the
            ' procedure and debtor lookups and is dropped when either is missing. Physical debtors
            ' are shown by ShortName, all others by name.
            Try
                Dim dsAssembly As AssemblyDS = PrepareCheckAssembly(dsManagerProcedure, user_id, dateBegin, dateEND, msgType, DBCommon.MessageObjectType.AssemblyEfir, conn)
                ' Готовим сообщения
                If dsAssembly.Assembly.Count > 0 Then
                    Dim dsMessages As New MessagesDS()
                    For Each row In dsAssembly.Assembly
                        If row.type <> 2 AndAlso row.IsmsgInFedresursDateNull Then
                            Dim newRow As MessagesDS.MessagesRow = FillMessageParameters(dsMessages, row.assembly_id, row.assembly_date, user_id, msgType, DBCommon.MessageObjectType.AssemblyEfir)
                            Dim manProcRow As ManagerProcedureDS.ManagerProcedureRow = dsManagerProcedure.ManagerProcedure.FirstOrDefault(Function(mp) mp.manproc_id = row.manproc_id)
                            If manProcRow IsNot Nothing Then
                                Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = manProcRow.deptor_id)
                                If debtorRow IsNot Nothing Then
                                    Dim debtorName As String
                                    If DeptorBO.IsPhysical(debtorRow) Then
                                        debtorName = Common.StringUtils.ShortName(debtorRow.first_name, debtorRow.middle_name, debtorRow.last_name)
                                    Else
                                        debtorName = debtorRow.name
                                    End If

                                    newRow.title = String.Format("Не позднее {0} опубликовать на ЕФРСБ сообщение о собрании кредиторов. Дата собрания: {1} {2} ({3}, {4})",
                                                                 row.assembly_date.AddDays(-14).ToShortDateString(), row.assembly_date.ToShortDateString(), row.assembly_date.ToShortTimeString(),
                                                                 debtorName, manProcRow.p_shortname)
                                    dsMessages.Messages.AddMessagesRow(newRow)
                                End If
                            End If
                        End If
                    Next
                    ' Create is called even when every assembly was skipped; an empty message set
                    ' just commits an empty transaction.
                    Create(dsMessages, conn)
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по собраниям", ex)
            End Try
        End Sub

        ' 5. Направление сообщений о собрании кредиторов заказным письмом за 14 календарных дней до собрания кредиторов
        ' 33. Направление сообщений в адрес арбитражных управляющих за 30 календарных дней до проведения собрания кредиторов (Заочный формат голосования не предусмотрен законом)
        ' Подготовка и выборка собраний
        Private Shared Sub CheckNewAssemblyMessageToCreditor(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, dateBegin As Date, dateEND As Date, msgType As DBCommon.MessageType, conn As IDbConnection)
            ' Reminds about sending creditors the meeting notice by registered letter. Komitet
            ' meetings are skipped, and so are assemblies with more than 500 creditors as counted
            ' by AssemblyBO.GetCountAssemblyCreditors. The deadline is 30 days before the assembly
            ' when is_absentee is set, otherwise 14 days. For debtors that are not physical
            ' persons, the text adds a second deadline: the date GetFirstWorkDateForPeriod returns
            ' for the assembly date and −5.
            Try
                Dim dsAssembly As AssemblyDS = PrepareCheckAssembly(dsManagerProcedure, user_id, dateBegin, dateEND, msgType, DBCommon.MessageObjectType.AssemblyNotification, conn)
                ' Готовим сообщения
                If dsAssembly.Assembly.Count > 0 Then
                    Dim dsMessages As New MessagesDS()
                    For Each row In dsAssembly.Assembly
                        If row.type <> DBCommon.ManagerProcedureMeetingType.Komitet Then
                            'Находим все процедуры, по которым проводятся собрания
                            Dim manProcRow As ManagerProcedureDS.ManagerProcedureRow = dsManagerProcedure.ManagerProcedure.FirstOrDefault(Function(mp) mp.manproc_id = row.manproc_id)
                            If manProcRow IsNot Nothing Then
                                Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = manProcRow.deptor_id)
                                If debtorRow IsNot Nothing Then
                                    'При количестве кредиторов больше 500 уведомление не создаётся
                                    If AssemblyBO.GetCountAssemblyCreditors(row.manproc_id, row.assembly_date, DeptorBO.IsBuilder(debtorRow), conn) > 500 Then
                                        Continue For
                                    End If
                                    Dim newRow As MessagesDS.MessagesRow = FillMessageParameters(dsMessages, row.assembly_id, row.assembly_date, user_id, msgType, DBCommon.MessageObjectType.AssemblyNotification)
                                    Dim conditionDate As String = String.Empty
                                    If row.is_absentee Then
                                        conditionDate = row.assembly_date.AddDays(-30).ToShortDateString()
                                    Else
                                        conditionDate = row.assembly_date.AddDays(-14).ToShortDateString()
                                    End If

                                    If DeptorBO.IsPhysical(debtorRow) Then
                                        Dim debtorName As String = Common.StringUtils.ShortName(debtorRow.first_name, debtorRow.middle_name, debtorRow.last_name)
                                        newRow.title = String.Format("Не позднее {0} направить уведомления о собрании кредиторов заказным письмом с уведомлением о вручении. Дата собрания {1} {2} ({3}, {4})",
                                                               conditionDate, row.assembly_date.ToShortDateString(), row.assembly_date.ToShortTimeString(),
                                                               debtorName, manProcRow.p_shortname)
                                    Else
                                        newRow.title = String.Format("Не позднее {0} направить уведомления о собрании кредиторов заказным письмом с уведомлением о вручении, либо не позднее {1} вручить уведомления иным способом. Дата собрания {2} {3} ({4}, {5})",
                                                               conditionDate, WorkCalendar.GetFirstWorkDateForPeriod(row.assembly_date, -5).ToShortDateString(), row.assembly_date.ToShortDateString(), row.assembly_date.ToShortTimeString(),
                                                               debtorRow.name, manProcRow.p_shortname)
                                    End If
                                    dsMessages.Messages.AddMessagesRow(newRow)
                                End If
                            End If
                        End If
                    Next
                    Create(dsMessages, conn)
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по собраниям", ex)
            End Try

        End Sub

        ' 30. Отправка в суд протокола собрания кредиторов в течение 5 календарных дней
        ' Подготовка и выборка собраний
        Private Shared Sub CheckNewAssemblyProtocol(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, dateBegin As Date, dateEND As Date, msgType As DBCommon.MessageType, conn As IDbConnection)
            ' Reminds about sending the meeting protocol to court within 5 calendar days of the
            ' assembly. Unlike the other assembly checks, type 2 rows are included, and their text
            ' names a creditors' committee session instead of a meeting. The window is the
            ' look-back built by CheckNewAssembly, so it finds assemblies of the last few days.
            Try
                Dim dsAssembly As AssemblyDS = PrepareCheckAssembly(dsManagerProcedure, user_id, dateBegin, dateEND, msgType, DBCommon.MessageObjectType.AssemblyProtocol, conn)
                ' Готовим сообщения
                If dsAssembly.Assembly.Count > 0 Then
                    Dim dsMessages As New MessagesDS()
                    For Each row In dsAssembly.Assembly
                        Dim newRow As MessagesDS.MessagesRow = FillMessageParameters(dsMessages, row.assembly_id, row.assembly_date, user_id, msgType, DBCommon.MessageObjectType.AssemblyProtocol)
                        Dim manProcRow As ManagerProcedureDS.ManagerProcedureRow = dsManagerProcedure.ManagerProcedure.FirstOrDefault(Function(mp) mp.manproc_id = row.manproc_id)
                        If manProcRow IsNot Nothing Then
                            Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = manProcRow.deptor_id)
                            If debtorRow IsNot Nothing Then
                                Dim debtorName As String
                                If DeptorBO.IsPhysical(debtorRow) Then
                                    debtorName = Common.StringUtils.ShortName(debtorRow.first_name, debtorRow.middle_name, debtorRow.last_name)
                                Else
                                    debtorName = debtorRow.name
                                End If
                                Dim txtTitle = "собрания"
                                If row.type = 2 Then
                                    txtTitle = "заседания комитета кредиторов"
                                End If
                                newRow.title = String.Format("Не позднее {0} направить в суд протокол {4}, состоявшегося {1} ({2}, {3})",
                                                             row.assembly_date.AddDays(5).ToShortDateString(), row.assembly_date.ToShortDateString(),
                                                             debtorName, manProcRow.p_shortname, txtTitle)
                                dsMessages.Messages.AddMessagesRow(newRow)
                            End If
                        End If
                    Next
                    Create(dsMessages, conn)
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по собраниям", ex)
            End Try

        End Sub

        ' 36. Отправка на ЕФРСБ сообщения о результатах собрания кредиторов, состоявшегося в текущем месяце, не позднее последней рабочей даты на текущий месяц
        ' Подготовка и выборка собраний
        Private Shared Sub CheckNewAssemblyResultMessageFedresurse(dsManagerProcedure As ManagerProcedureDS, dsDeptor As DeptorDS, user_id As Guid, dateBegin As Date, dateEND As Date,
                                                                   conn As IDbConnection)
            ' Reminds about publishing assembly results. RD and RI procedures are removed first,
            ' and when none remain no query runs. The deadline in the text is
            ' GetLastWorkDateForPeriod(assembly date, 5), with no fallback here. The debtor is
            ' always shown by its name field.
            Try
                ' 21. Документы_дополнительные.Процедуры внешнего управления, процедуры наблюдения не проверяем (не проверяем процедуры RD и RI)
                Dim mpRows As ManagerProcedureDS.ManagerProcedureRow() = dsManagerProcedure.ManagerProcedure.Where(Function(mp) mp.procedure_id <> DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD) AndAlso
                    mp.procedure_id <> DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)).ToArray()
                ' Проверяем наличие процедур, по которым обрабатываается результаты собраний
                If mpRows.Any() Then
                    Dim dsAssembly As AssemblyDS = PrepareCheckAssembly(mpRows, user_id, dateBegin, dateEND, DBCommon.MessageType.Simple, DBCommon.MessageObjectType.AssemblyResultFedresurse, conn)
                    ' Готовим сообщения
                    If dsAssembly.Assembly.Count > 0 Then
                        Dim dsMessages As New MessagesDS()
                        For Each row In dsAssembly.Assembly
                            Dim manProcRow As ManagerProcedureDS.ManagerProcedureRow = dsManagerProcedure.ManagerProcedure.FirstOrDefault(Function(mp) mp.manproc_id = row.manproc_id)
                            If manProcRow IsNot Nothing Then
                                Dim newRow As MessagesDS.MessagesRow = FillMessageParameters(dsMessages, row.assembly_id, row.assembly_date, user_id, DBCommon.MessageType.Simple, DBCommon.MessageObjectType.AssemblyResultFedresurse)
                                Dim debtorRow = dsDeptor.Deptor.FirstOrDefault(Function(d) d.deptor_id = manProcRow.deptor_id)
                                If debtorRow IsNot Nothing Then
                                    Dim txtTitle = "собрания"
                                    If row.type = 2 Then
                                        txtTitle = "заседания комитета кредиторов"
                                    End If
                                    newRow.title = String.Format("Не позднее {0} опубликовать на ЕФРСБ сообщение о результатах {4}, состоявшегося {1} ({2}, {3})",
                                                                 WorkCalendar.GetLastWorkDateForPeriod(row.assembly_date, 5).ToShortDateString(), row.assembly_date.ToShortDateString(),
                                                                 debtorRow.name, manProcRow.p_shortname, txtTitle)
                                    dsMessages.Messages.AddMessagesRow(newRow)
                                End If
                            End If
                        Next
                        Create(dsMessages, conn)
                    End If
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при проверке наличия новых уведомлений по собраниям", ex)
            End Try

        End Sub

        ''' <summary>
        ''' Проверка оптимизации базы
        ''' Выполняем проверку не чаще 1 раза в месяц
        ''' </summary>
        ''' <param name="user_id"></param>
        ''' <param name="conn"></param>
        Public Shared Sub CheckMaintenanceMessages(user_id As Guid, conn As IDbConnection)
            ' Reminds about database optimisation on non-PostgreSQL databases once
            ' Settings.NextMaintenanceRunDate has arrived, unless SystemBO reports an optimisation
            ' less than a month ago. Without a Maintenance message created today, a new one is
            ' inserted with object_id Guid.Empty. Otherwise the first of today's messages is made
            ' unread and undeleted again, so repeated runs on one day do not stack rows.
            If DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then Exit Sub
            'Если сегодня наступила дата сообщения "Оптимизация базы данных не выполнялась уже очень давно"
            If Common.Settings.Instance.NextMaintenanceRunDate.Date <= Date.Now.Date Then
                Dim lastOptimizationDate As DateTime? = SystemBO.GetLastOptimizationDate(conn)
                'Если данные об оптимизации имеются
                If lastOptimizationDate.HasValue Then
                    'И она была проведена когда-то меньше чем месяц
                    If lastOptimizationDate.Value.Date > Date.Now.Date.AddMonths(-1) Then
                        'Значит создавать такое сообщение не нужно
                        Exit Sub
                    End If
                End If
                Dim ds = GetTodayByType(DBCommon.MessageType.Simple, DBCommon.MessageObjectType.Maintenance, user_id, conn)
                'Создаем сообщение если вообще ни разу не было или же за сегодня не было создано
                If Not ds.Messages.Any() Then
                    Dim dsNewMsg As New MessagesDS(), msgText As String = "Оптимизация базы данных не выполнялась уже очень давно. Запустите процесс оптимизации для улучшения работы программы."
                    Dim newMsg As MessagesDS.MessagesRow = FillMessageParameters(dsNewMsg, Guid.Empty, Date.Now, user_id, DBCommon.MessageType.Simple, DBCommon.MessageObjectType.Maintenance, msgText)

                    dsNewMsg.Messages.AddMessagesRow(newMsg)
                    Create(dsNewMsg, conn)
                Else
                    'Если сообщение было создано сегодня, то видимо оптимизацию мы провели только сейчас
                    'А значит - помечам это сообщение как непросмотренное/неудаленное
                    Dim lastOptRow = ds.Messages.First()
                    lastOptRow.is_deleted = False
                    lastOptRow.is_readed = False
                    ' SetModified throws unless the row is Unchanged, so the pending edits are
                    ' accepted first. The row then reaches UpdateForAnyChanges as Modified and is
                    ' written through the UpdateCommand.
                    ds.AcceptChanges()
                    lastOptRow.SetModified
                    UpdateForAnyChanges(ds, conn)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Turns the selected assemblies into registration reminders whose title carries the
        ''' registration start. Type 2 assemblies are skipped. In PerDay mode it first loads today's
        ''' Assembly messages and drops any assembly whose object_id already has a row created on
        ''' nowDate. managerprocrow comes from the same procedures that limited the query, so each
        ''' selected assembly finds its procedure.
        ''' </summary>
        Private Shared Sub CreateAssemblyMessages(dsAssembly As AssemblyDS,
                                                  dsManagerProcedure As ManagerProcedureDS,
                                                  user_id As Guid, msgType As DBCommon.MessageType, nowDate As Date, conn As IDbConnection)
            If dsAssembly.Assembly.Count > 0 Then
                Dim dsMessages As New MessagesDS()
                Dim dsMessagesCheck As MessagesDS = Nothing
                If msgType = DBCommon.MessageType.PerDay Then
                    dsMessagesCheck = GetTodayByType(DBCommon.MessageType.Simple, DBCommon.MessageObjectType.Assembly, user_id, conn)
                End If
                For Each row In dsAssembly.Assembly
                    If row.type <> 2 Then
                        Dim newRow As MessagesDS.MessagesRow = FillMessageParameters(dsMessages, row.assembly_id, row.assembly_date, user_id, msgType, DBCommon.MessageObjectType.Assembly)
                        Dim managerprocrow As ManagerProcedureDS.ManagerProcedureRow = dsManagerProcedure.ManagerProcedure.FirstOrDefault(Function(mp) mp.manproc_id = row.manproc_id)
                        newRow.title = String.Format("Начало регистрации собрания {0} {1} ({2}, {3})",
                                                      row.assembly_reg_begin.ToShortDateString(), row.assembly_reg_begin.ToShortTimeString(), managerprocrow.d_name, managerprocrow.p_shortname)
                        If dsMessagesCheck Is Nothing Then
                            dsMessages.Messages.AddMessagesRow(newRow)
                        Else
                            If dsMessagesCheck.Messages.Cast(Of MessagesDS.MessagesRow).Where(Function(m) m.object_id = newRow.object_id AndAlso m.date_created.Date = nowDate).Select(Of MessagesDS.MessagesRow)(Function(m) m).FirstOrDefault() Is Nothing Then
                                dsMessages.Messages.AddMessagesRow(newRow)
                            End If
                        End If
                    End If
                Next
                Create(dsMessages, conn)
            End If
        End Sub

        '-----------------------------------------------
        '---  СОЗДАНИЕ СООБЩЕНИЙ НА ОСНОВЕ НАЙДЕННЫХ ДАННЫХ ---
        '-----------------------------------------------

        ' 5. Отправка сообщений о введении процедуры не позднее 3 рабочих дней с момента вынесения о введении процедуры. 
        ' 14. Отправка в БКИ сведений об утверждении не позднее рабочего дня следующего за днем утверждения 
        ' 6. Отправка в БКИ сведений о завершении процедуры не позднее 3 рабочих дня со дня завершения процедуры.
        Private Shared Sub CreateMessageProcedure(mpRow As ManagerProcedureDS.ManagerProcedureRow, deptor As DeptorDS.DeptorRow,
                                                  user_id As Guid, msgType As DBCommon.MessageType, objectDate As Date, objectType As DBCommon.MessageObjectType, conn As IDbConnection)
            ' Creates one message for a procedure and inserts it at once in its own transaction;
            ' the callers check for duplicates beforehand. The title depends on objectType, and
            ' GetTextToPadezh puts the procedure name or manager type into the genitive case. An
            ' objectType not listed here leaves the title unset.
            Try
                Dim dsMessages As New MessagesDS()
                Dim row As MessagesDS.MessagesRow = FillMessageParameters(dsMessages, mpRow.manproc_id, objectDate, user_id, msgType, objectType)
                Dim debtorname As String
                If DeptorBO.IsPhysical(deptor) Then
                    debtorname = Common.StringUtils.ShortName(deptor.first_name, deptor.middle_name, deptor.last_name)
                Else
                    debtorname = deptor.name
                End If

                Select Case objectType
                        ' 5. Отправка сообщений о введении процедуры не позднее 3 рабочих дней с момента вынесения о введении процедуры. 
                    Case DBCommon.MessageObjectType.ProcedureImplementationFedresurse
                        row.title = String.Format("Не позднее {0} опубликовать на ЕФРСБ сообщение о введении {1} ({2})",
                                                objectDate.ToShortDateString(),
                                                Common.StringUtils.GetTextToPadezh(mpRow.p_name.ToLower(), Domain.Declension.Padezh.Родительный),
                                                debtorname)
                        ' 14. Отправка в БКИ сведений об утверждении не позднее рабочего дня следующего за днем утверждения
                    Case DBCommon.MessageObjectType.AssignedManagerFedresurse
                        row.title = String.Format("Не позднее {0} опубликовать на ЕФРСБ сообщение об утверждении {1} ({2}, {3})",
                                                objectDate.ToShortDateString(),
                                                Common.StringUtils.GetTextToPadezh(DBCommon.GetManagerTypeText(mpRow.procedure_id).ToLower(), Domain.Declension.Padezh.Родительный),
                                                debtorname, mpRow.p_shortname)
                    Case DBCommon.MessageObjectType.AssignedManagerCommersant
                        row.title = String.Format("Не позднее {0} опубликовать в Коммерсант сведения об утверждении {1} ({2}, {3})",
                                                objectDate.ToShortDateString(),
                                                Common.StringUtils.GetTextToPadezh(DBCommon.GetManagerTypeText(mpRow.procedure_id).ToLower(), Domain.Declension.Padezh.Родительный),
                                                debtorname, mpRow.p_shortname)
                        ' 6. Отправка в БКИ сведений о завершении процедуры не позднее 3 рабочих дня со дня завершения процедуры.
                    Case DBCommon.MessageObjectType.FinishProcedureFedresurse
                        row.title = String.Format("Не позднее {0} опубликовать на ЕФРСБ сообщение о завершении {1} ({2})",
                                                objectDate.ToShortDateString(),
                                                Common.StringUtils.GetTextToPadezh(mpRow.p_name.ToLower(), Domain.Declension.Padezh.Родительный),
                                                debtorname)
                    Case DBCommon.MessageObjectType.InvalidDeal
                        row.title = String.Format("Не позднее {0} опубликовать на ЕФРСБ сообщение о подаче в АС заявления о признании сделки недействительной ({1}, {2})",
                                                objectDate.ToShortDateString(),
                                                debtorname, mpRow.p_shortname)
                End Select

                dsMessages.Messages.AddMessagesRow(row)
                Create(dsMessages, conn)
            Catch ex As Exception
                Throw New BOException("Ошибка при создании уведомления по процедурам", ex)
            End Try
        End Sub

        ' отправки кредиторам отчёта финансового управляющего за предыдущий квартал 
        Private Shared Sub CreateMessageFinReport(mpRow As ManagerProcedureDS.ManagerProcedureRow, deptor As DeptorDS.DeptorRow,
                                                  user_id As Guid, msgType As DBCommon.MessageType, objectDate As Date, conn As IDbConnection)
            ' Builds and inserts the quarterly report reminder dated with the quarter end. The
            ' debtor is always shown through ShortName of the first, middle and last name, without
            ' the IsPhysical test used elsewhere.
            Try
                Dim dsMessages As New MessagesDS()
                Dim row As MessagesDS.MessagesRow = FillMessageParameters(dsMessages, mpRow.manproc_id, objectDate, user_id, msgType, DBCommon.MessageObjectType.ReportFinManager)
                Dim debtorname As String
                debtorname = Common.StringUtils.ShortName(deptor.first_name, deptor.middle_name, deptor.last_name)
                row.title = String.Format("Не позднее {0} направить кредиторам отчёт финансового управляющего ({1}, {2})",
                                                        objectDate.ToShortDateString(), debtorname, mpRow.p_shortname)

                dsMessages.Messages.AddMessagesRow(row)
                Create(dsMessages, conn)
            Catch ex As Exception
                Throw New BOException("Ошибка при создании уведомления по отправке отчёта ФУ кредиторам", ex)
            End Try
        End Sub

        'Создание сообщений "Отправка в БКИ сведений о введении процедуры не позднее 10 календарных дней со дня введения процедуры"
        Public Shared Sub CreateMessageBKI(mpDS As ManagerProcedureDS, user_id As Guid, conn As IDbConnection)
            ' Reminds about sending procedure-start data within 10 calendar days for RD and RI
            ' procedures. The start is proc_start_resolute or procedure_start, and procedures
            ' started more than 10 days before now are ignored. For the rest the deadline is start
            ' + 10 days, kept when it lies between now and today + AMessageDays + 1. The rows use
            ' the ProcedureImplementationFedresurse object type, so an existing message of that
            ' type with the same procedure and date suppresses a new one. All rows are inserted by
            ' one Create at the end.
            Try
                Dim startCheck As DateTime
                Dim msgDS As New MessagesDS
                Dim dateNow As Date = Date.Now
                Dim daysCheckOpenedProcedure As Integer = Common.Settings.Instance.AMessageDays
                'Проверяем для каждой процедуры
                For Each mpRow As ManagerProcedureDS.ManagerProcedureRow In mpDS.ManagerProcedure
                    If mpRow.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD) OrElse
                       mpRow.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI) Then
                        Dim startEvent As DateTime
                        If mpRow.Isproc_start_resoluteNull Then
                            startEvent = mpRow.procedure_start
                        Else
                            startEvent = mpRow.proc_start_resolute
                        End If
                        If startEvent >= dateNow.AddDays(-10) Then 'Если событие ввода процедуры не более 10 дней назад, то равиваем на 10 дней только для сравнения
                            ' Deptor(0) assumes the debtor exists, and its name field goes into
                            ' the text. It is loaded only for procedures inside the 10-day range.
                            Dim manager As DeptorDS.DeptorRow = DeptorBO.GetById(mpRow.deptor_id, conn).Deptor(0)
                            startEvent = startEvent.AddDays(10)
                            startCheck = Date.Now.Date.AddDays(daysCheckOpenedProcedure + 1)
                            Dim inMessageInterval As Boolean = ((startEvent >= dateNow) AndAlso (startEvent <= startCheck))
                            If inMessageInterval Then
                                'получаем сообщения о процедурах, которые проходят проверку на ЕФРСБ
                                Dim msg As MessagesDS = GetByType(DBCommon.MessageType.Simple, DBCommon.MessageObjectType.ProcedureImplementationFedresurse, user_id, conn)
                                'Создаем сообщение
                                Dim row As MessagesDS.MessagesRow = FillMessageParameters(msgDS, mpRow.manproc_id, startEvent, user_id, DBCommon.MessageType.Simple, DBCommon.MessageObjectType.ProcedureImplementationFedresurse)
                                row.title = String.Format("Не позднее {0} направить в БКИ сведения о введении процедуры ({1}, {2})", startEvent.ToShortDateString, manager.name, mpRow.p_shortname)
                                'Проверяем наличие созданных сообщений
                                If msg.Messages.Count > 0 Then
                                    If msg.Messages.FirstOrDefault(Function(m) m.object_id = mpRow.manproc_id AndAlso Date.Compare(m.object_date, startEvent) = 0) Is Nothing Then
                                        msgDS.Messages.AddMessagesRow(row)
                                    End If
                                Else
                                    msgDS.Messages.AddMessagesRow(row)
                                End If
                            End If
                        End If
                    End If
                Next
                Create(msgDS, conn)

            Catch ex As Exception
                Throw New BOException("Ошибка при создании уведомления по отправке в БКИ сведений о введении процедуры", ex)
            End Try
        End Sub

        ' 27. Предоставление отчёта арбитражного управляющего о своей деятельности собранию кредиторов.(раз в 3 мес. с даты завершения процедуры введения внешнего управления)
        Private Shared Sub CreateMessageReportKP(mpRow As ManagerProcedureDS.ManagerProcedureRow, deptor As DeptorDS.DeptorRow,
                                                  user_id As Guid, msgType As DBCommon.MessageType, objectDate As Date, conn As IDbConnection)
            ' Builds and inserts the report-meeting reminder, dated with the three-month step
            ' computed by CheckNewReportKP, and names the debtor by its name field.
            Try
                Dim dsMessages As New MessagesDS()
                Dim row As MessagesDS.MessagesRow = FillMessageParameters(dsMessages, mpRow.manproc_id, objectDate, user_id, msgType, DBCommon.MessageObjectType.ReportKP)
                row.title = String.Format("Не позднее {0} провести собрание кредиторов, на котором представить отчет о своей деятельности ({1}, {2})",
                                            objectDate.ToShortDateString(), deptor.name, mpRow.p_shortname)

                dsMessages.Messages.AddMessagesRow(row)
                Create(dsMessages, conn)
            Catch ex As Exception
                Throw New BOException("Ошибка при создании уведомления по предоставлению отчёта КУ собранию кредиторов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Fills the fields that every generated message shares: object type and id, object date,
        ''' user, unread flag and message type. The row stays detached, with title and reference_id
        ''' unset. The caller must add it with AddMessagesRow, or it is dropped.
        ''' </summary>
        Private Shared Overloads Function FillMessageParameters(dsNewMsg As MessagesDS, object_id As Guid, object_date As Date,
                                                                user_id As Guid, msgType As DBCommon.MessageType, objectType As DBCommon.MessageObjectType) As MessagesDS.MessagesRow
            Dim newRow As MessagesDS.MessagesRow = NewNotificationRow(dsNewMsg)
            newRow.object_type = objectType
            newRow.object_id = object_id
            newRow.object_date = object_date
            newRow.user_id = user_id
            newRow.is_readed = False
            newRow.type = msgType

            Return newRow
        End Function

        ''' <summary>
        ''' Calls the overload above and also sets the title.
        ''' </summary>
        Private Shared Overloads Function FillMessageParameters(messageDS As MessagesDS, objectId As Guid, objectDate As Date, userId As Guid,
                                                                messageType As DBCommon.MessageType, objectType As DBCommon.MessageObjectType, title As String) As MessagesDS.MessagesRow
            Dim msg As MessagesDS.MessagesRow = FillMessageParameters(messageDS, objectId, objectDate, userId, messageType, objectType)
            msg.title = title

            Return msg
        End Function

        ''' <summary>
        ''' Turns action rows into deadline reminders. reference_id joins the manager, procedure and
        ''' debtor GUIDs in N format (32 digits, no hyphens) with semicolons. The title counts whole
        ''' days from today to the deadline: 0 reads Сегодня, 1 reads Завтра, and larger counts show
        ''' the number with the word form from GetWordMorpherByCount. The text is wrapped in
        ''' &lt;B&gt; tags. In PerDay mode an action is skipped when a message from today has the
        ''' same object_id and a title containing the same action text.
        ''' </summary>
        Private Shared Sub CreateActionMessages(dsAction As ViewDocumentsDS, user_id As Guid, msgType As DBCommon.MessageType, conn As IDbConnection)
            Try
                If dsAction.ViewDocuments.Count > 0 Then
                    Dim dsMessages As New MessagesDS()
                    Dim dsMessagesCheck As MessagesDS = Nothing
                    If msgType = DBCommon.MessageType.PerDay Then
                        dsMessagesCheck = GetTodayByType(DBCommon.MessageType.Simple, DBCommon.MessageObjectType.Action, user_id, conn)
                    End If
                    For Each documentrow In dsAction.ViewDocuments
                        Dim row As MessagesDS.MessagesRow = NewNotificationRow(dsMessages)
                        row.object_type = DBCommon.MessageObjectType.Action
                        row.object_id = documentrow.action_id
                        row.object_date = documentrow.a_deadline_date
                        row.reference_id = String.Join(";", {documentrow.manager_id.ToString("N"), documentrow.procedure_id.ToString("N"), documentrow.deptor_id.ToString("N")}).Trim()
                        row.user_id = user_id
                        row.is_readed = False
                        row.type = CType(msgType, Short)
                        Dim iString As String = String.Empty
                        ' Both sides are reduced to dates before subtracting, so a deadline later
                        ' today gives 0 and one tomorrow gives 1 whatever the current time.
                        Dim iDays As Int32 = documentrow.a_deadline_date.Date.Subtract(Date.Now.Date).Days
                        If iDays = 0 Then
                            iString = "<B>Сегодня</B>"
                        ElseIf iDays = 1 Then
                            iString = "<B>Завтра</B>"
                        Else
                            iString = String.Format("Через <B>{0} {1}</B>", iDays, DBCommon.GetWordMorpherByCount(iDays, "день"))
                        End If

                        Dim actionString As String = String.Format("'{0}' ({1}, {2})", documentrow.a_name, documentrow.d_name, documentrow.p_shortname)
                        row.title = String.Format("{0} подходит <B>срок по мероприятию</B> {1}", iString, actionString)

                        ' Проверяем наличие уведомления на текущий день
                        If dsMessagesCheck Is Nothing Then
                            dsMessages.Messages.AddMessagesRow(row)
                        Else
                            If dsMessagesCheck.Messages.Cast(Of MessagesDS.MessagesRow).Where(Function(m) m.object_id = row.object_id AndAlso m.date_created.Date = Date.Now.Date AndAlso
                                                                                                      m.title.Contains(actionString)).Select(Of MessagesDS.MessagesRow)(Function(m) m).FirstOrDefault() Is Nothing Then
                                dsMessages.Messages.AddMessagesRow(row)
                            End If
                        End If
                    Next
                    Create(dsMessages, conn)
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при создании уведомлений по мероприятиям", ex)
            End Try
        End Sub

        ' Построение строк выборки сообщений
        Private Shared Function GetMessageRequest(type As DBCommon.MessageObjectType, user_id As Guid, objectIdField As String, msgType As DBCommon.MessageType, conn As IDbConnection) As String
            ' Returns " AND field NOT IN (...)" listing the object_id of each message of msgType
            ' and type for the user, or an empty string when there are none, so callers can append
            ' it unconditionally. The GUIDs are written into the SQL text: FormatGuid's output as
            ' is for Access, and with its braces replaced by single quotes otherwise. Two messages
            ' on PostgreSQL give AND assembly_id NOT IN ('g1', 'g2').
            Dim sSQL As New StringBuilder()
            Dim dsMessages As MessagesDS = GetByType(msgType, type, user_id, conn)
            If dsMessages.Messages.Count > 0 Then
                sSQL.Append(" AND ").Append(objectIdField).Append(" NOT IN (")
                Dim ordinal As Integer = 0
                For Each row In dsMessages.Messages
                    ordinal += 1
                    If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                        sSQL.Append(Common.Util.FormatGuid(row.object_id))
                    Else
                        sSQL.Append(Common.Util.FormatGuid(row.object_id).Replace("{", "'").Replace("}", "'"))
                    End If
                    If ordinal < dsMessages.Messages.Count Then
                        sSQL.Append(", ")
                    End If
                Next
                sSQL.Append(")")
            End If
            Return sSQL.ToString()
        End Function

        ''' <summary>
        ''' Passes the dataset's procedure rows to the array overload, keeping the alias.
        ''' </summary>
        Private Shared Function GetManProcRequest(dsManagerProcedure As ManagerProcedureDS, conn As IDbConnection, Optional manProcIdAlias As String = "") As String
            Return GetManProcRequest(dsManagerProcedure.ManagerProcedure.ToArray(), conn, manProcIdAlias)
        End Function

        ''' <summary>
        ''' Builds " AND [alias.]manproc_id in (...)" from the row ids, formatting the GUIDs the
        ''' same way as GetMessageRequest. Alias MP and two rows on Access give AND MP.manproc_id in
        ''' ({g1}, {g2}). Unlike GetMessageRequest, it always emits the clause, even for zero rows;
        ''' the callers shown check first that the procedure set is not empty.
        ''' </summary>
        Private Shared Function GetManProcRequest(mpRows As ManagerProcedureDS.ManagerProcedureRow(), conn As IDbConnection, Optional manProcIdAlias As String = "") As String
            Dim sSQL As New StringBuilder()

            sSQL.Append(" AND ")
            If manProcIdAlias <> String.Empty Then
                sSQL.Append(manProcIdAlias).Append(".")
            End If

            sSQL.Append("manproc_id in (")
            Dim ordinal As Integer = 0
            For Each row In mpRows
                ordinal += 1
                If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                    sSQL.Append(Common.Util.FormatGuid(row.manproc_id))
                Else
                    sSQL.Append(Common.Util.FormatGuid(row.manproc_id).Replace("{", "'").Replace("}", "'"))
                End If
                If ordinal < mpRows.Count Then
                    sSQL.Append(", ")
                End If
            Next
            sSQL.Append(")")
            Return sSQL.ToString()
        End Function


    End Class

End Namespace
