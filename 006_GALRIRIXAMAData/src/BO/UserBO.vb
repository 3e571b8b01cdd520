' Static business-layer operations for user records: creating, updating, deleting and reading rows
' of UserDS through the commands and data adapter of a fresh UserDAO built on each call. Most
' writes run in ADO.NET transactions at ReadCommitted. A public entry point begins a transaction
' on the shared DB.g_Connection (or on a connection chosen by DBCommon.GetConnectionByArgs), calls
' a worker overload that takes that transaction, and then commits or rolls back. Worker overloads
' never commit, so they can share one transaction with UserProcedureBO calls. Errors caught in the
' try blocks are rethrown as BOException, and the message used by GetByLogin also serves as a
' marker that IsValidLoginPassword turns into False.
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
    Public Class UserBO
        ''' <summary>
        ''' Shared message text: GetByLogin wraps its failures with it, and IsValidLoginPassword
        ''' compares a caught exception's Message against this same field, so both places must keep
        ''' using the field rather than a literal.
        ''' </summary>
        Private Shared MsgErrorGetUser As String = "Ошибка при получении пользователя"
        ''' <summary>
        ''' Журнал операций
        ''' </summary>
        Private Shared _opLog As log4net.ILog = GALRIRIX.AMA.Common.OptimizationLog.Log

        ''' <summary>
        ''' Used by the private Create to record the login and access level of each inserted user.
        ''' </summary>
        Protected Shared _log As log4net.ILog = _
            log4net.LogManager.GetLogger("UserBO")

        ''' <summary>
        ''' Owns the transaction: it begins one on the shared connection, commits after the worker
        ''' insert, and rolls back on failure. BeginTransaction sits outside the Try, so a failure
        ''' there is not wrapped in BOException.
        ''' </summary>
        Public Shared Function Create(ByVal ds As UserDS) As Guid
            Dim result As Guid, tr As IDbTransaction
            tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Try
                result = Create(ds, tr)
                tr.Commit()
            Catch ex As Exception
                tr.Rollback()
                Throw New BOException("Ошибка при создании пользователя", ex)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' The row comes back detached, with only a new GUID key set. The caller must fill the
        ''' other columns and add it to ds.User, because Create only inserts rows whose state is
        ''' Added.
        ''' </summary>
        Public Shared Function NewContactRow(ByVal ds As UserDS) As UserDS.UserRow
            Dim row As UserDS.UserRow = ds.User.NewUserRow
            row.user_id = Guid.NewGuid
            Return row
        End Function

        ''' <summary>
        ''' Needs at least one Added row in ds.User; with none, GetChanges returns Nothing and the
        ''' row access fails, which the public callers turn into BOException. The adapter inserts
        ''' every Added row, but only the first one's id is returned and logged.
        ''' </summary>
        Private Shared Function Create(ByVal ds As UserDS, _
                        ByVal tr As IDbTransaction) As Guid
            Dim c As New UserDAO(tr.Connection)
            Dim changes As DataTable = ds.User.GetChanges(DataRowState.Added), _
                row As UserDS.UserRow = changes.Rows(0)
            ' The insert command must carry the caller's transaction to run on a connection that
            ' has an open transaction and to be undone by its rollback.
            c.trans = tr
            c.oleDBDA.InsertCommand.Transaction = c.trans
            ' Update runs on the GetChanges copy, not on ds, so the rows in ds stay in the Added
            ' state and the next statement can still find them.
            c.oleDBDA.Update(changes)
            Dim userId As Guid = CType(ds.User.GetChanges(DataRowState.Added).Rows(0), _
                        UserDS.UserRow).user_id
            _log.InfoFormat("Create user: login= {0} level={1}", row.login, row.accesslevel)

            Return userId
        End Function

        ''' <summary>
        ''' Создаем пользователя вместе с записями в табл. userprocedure
        ''' </summary>
        Public Shared Function CreateWithUserProcedures(ByVal ds As UserDS, ByVal up As UserProcedureDS) As Guid
            ' The user insert and its userprocedure rows share one transaction. The new user id
            ' from Create is passed to UserProcedureBO.Create, and a failure in either step rolls
            ' back both.
            Dim result As Guid, _
                tr As IDbTransaction = _
                    DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Try
                result = Create(ds, tr)
                UserProcedureBO.Create(up, result, tr)
                tr.Commit()
            Catch ex As Exception
                tr.Rollback()
                Throw New BOException("Ошибка при создании пользователя", ex)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Обновление пользователя /user/ в пределах явной транзакции.
        '''          Обновляет только поля, созданные редактированием на
        '''          клиенте: свойство ds.GetChanges(DataRowState.Modified).
        ''' </summary>
        ''' <param name="ds">Обновляемые данные, полученные от клиента</param>
        ''' <remarks>Вызывает исключение в случае ошибки.</remarks>
        ''' <history>
        ''' 01.03.2006 Пересмотр подхода к обновлению: теперь обновляются
        '''            только поля, созданные на клиенте
        ''' 28.01.2006 Введение. Использование SqlDataAdapter для деления
        '''            dataset на таблицы.
        ''' </history>
        Public Shared Sub Update(ByVal ds As UserDS, _
            Optional ByVal conn As IDbConnection = Nothing)
            ' tr starts as Nothing so the Catch can tell whether BeginTransaction itself failed
            ' before it tries a rollback.
            Dim tr As System.Data.IDbTransaction = Nothing
            ' The connection comes from DBCommon.GetConnectionByArgs with no transaction, so the
            ' conn argument decides which connection the transaction is opened on.
            Dim connection As IDbConnection = DBCommon.GetConnectionByArgs(conn, Nothing)
            Try
                tr = connection.BeginTransaction(IsolationLevel.ReadCommitted)
                Update(ds, tr)
                tr.Commit()
            Catch ex As Exception
                If Not tr Is Nothing Then
                    tr.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении пользователя", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Обновление пользователя /user/ в пределах переданной
        '''          транзакции.
        '''          Обновляет только поля, созданные редактированием на
        '''          клиенте: свойство ds.GetChanges(DataRowState.Modified).
        ''' </summary>
        ''' <param name="ds">Обновляемые данные, полученные от клиента</param>
        ''' <param name="tr">Вызывающая транзакция</param>
        ''' <remarks>Вызывает исключение в случае ошибки.
        ''' Транзакция остается активной</remarks>
        Public Shared Sub Update(ByVal ds As UserDS, _
                ByVal tr As IDbTransaction, _
                Optional ByVal conn As IDbConnection = Nothing)
            ' Never commits or rolls back; the caller that owns tr decides the outcome after this
            ' returns or throws.
            Dim connection As IDbConnection = DBCommon.GetConnectionByArgs(conn, tr)
            Try
                Dim u As New UserDAO(connection)
                u.trans = tr
                ' Only UpdateCommand gets the transaction, which fits because only Modified rows
                ' are passed to the adapter.
                u.oleDBDA.UpdateCommand.Transaction = u.trans
                ' GetChanges(Modified) is taken over the whole dataset and returns Nothing when
                ' nothing was edited, which makes the call a no-op. For example, one row with a
                ' changed login produces a single UPDATE.
                Dim changes As DataSet = ds.GetChanges(DataRowState.Modified)
                If changes IsNot Nothing Then u.oleDBDA.Update(changes)
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении пользователя", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Обновляем пользователя вместе с записями в табл. userprocedure
        ''' </summary>
        ''' <param name="origup">До обновления</param>
        ''' <param name="newup">После обновления</param>
        Public Shared Sub UpdateWithUserProcedures(ByVal ds As UserDS, _
                                        ByVal origup As UserProcedureDS, _
                                        ByVal newup As UserProcedureDS)
            ' Both the user update and the userprocedure update run in this one transaction. The
            ' user id is read from ds.User(0), so ds must hold at least one user row.
            Dim tr As IDbTransaction = _
                DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Try
                Update(ds, tr)
                'BEGIN перепривязка контекста
                UserProcedureBO.Update(origup, newup, ds.User(0).user_id, tr)
                'END перепривязка контекста
                tr.Commit()
            Catch ex As Exception
                tr.Rollback()
                Throw New BOException("Ошибка при обновлении пользователя", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Сохранение опций планировщика
        ''' </summary>
        ''' <param name="userId">Идентификатор пользователя</param>
        ''' <param name="schedullerOptions">Опции планировщика</param>
        Public Shared Sub UpdateUserSchedulerOptions(ByVal userId As Guid, ByVal schedullerOptions As String, Optional tr As IDbTransaction = Nothing)
            ' Joins tr only when one is given; otherwise the command runs without an explicit
            ' transaction and nothing here commits or rolls back.
            Dim dao As UserDAO = Nothing

            Try
                dao = New UserDAO(DB.g_Connection)

                dao.updateSchedulerOptions.AddWithValue("@scheduller_options", schedullerOptions)

                dao.updateSchedulerOptions.AddWithValue("@user_id", userId)
                If tr IsNot Nothing Then
                    dao.updateSchedulerOptions.Transaction = tr
                End If
                dao.updateSchedulerOptions.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Произошла ошибка во время обновления опций планировщика для пользователя", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Установка времени завершения синхронизации данных
        ''' </summary>
        Public Shared Sub UpdateDataExchangeFinish(ByVal finishDate As Date, ByVal userId As Guid, Optional conn As IDbConnection = Nothing)
            ' With no connection given, the shared connection is used.
            If conn Is Nothing Then
                conn = DB.g_Connection
            End If

            Dim dao As UserDAO = Nothing

            Try
                dao = New UserDAO(conn)

                ' The parameter is declared with an explicit DbType.DateTime and a source column,
                ' and its value is set afterwards, so its type does not depend on what
                ' AddWithValue would infer.
                dao.updateDataExchangeFinish.AddParameterWithoutValue("@data_exchange_finish", DbType.DateTime, 0, "data_exchange_finish")
                dao.updateDataExchangeFinish.Parameters("@data_exchange_finish").Value = finishDate

                dao.updateDataExchangeFinish.AddWithValue("@user_id", userId)

                ' Always starts its own transaction on the DAO's connection, so this method cannot
                ' join an outer one.
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.updateDataExchangeFinish.Transaction = dao.trans

                dao.updateDataExchangeFinish.ExecuteNonQuery()

                dao.trans.Commit()

            Catch ex As Exception
                ' dao.trans is still Nothing when the failure happened before BeginTransaction,
                ' and then there is nothing to roll back.
                If Not dao.trans Is Nothing Then dao.trans.Rollback()
                Throw New BOException("Произошла ошибка при обновлении времени завершения обмена данных от имени пользователя", ex)
            End Try
        End Sub

        'Закладка Обмен данными, обновление данных 
        Public Shared Sub UpdateUserDataExchangeOptions(ByVal userId As Guid, ByVal dataExchangeSettingsJSON As String)
            ' Wrapper that owns the transaction around the worker overload below; the rollback is
            ' skipped when BeginTransaction itself failed.
            Dim tr As IDbTransaction = Nothing
            Try
                tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                UpdateUserDataExchangeOptions(userId, dataExchangeSettingsJSON, tr)
                tr.Commit()
            Catch ex As System.Exception
                If Not tr Is Nothing Then tr.Rollback()
                Throw New BOException("Произошла ошибка во время обновления настроек обмена данными", ex)
            End Try
        End Sub
        Public Shared Sub UpdateUserDataExchangeOptions(ByVal userId As Guid, ByVal dataExchangeSettingsJSON As String, ByVal tr As IDbTransaction)
            ' The user is first read inside the same transaction. If no row has this id, the
            ' method returns without writing and without raising an error.
            If GetById(userId, tr).User.Count <> 0 Then
                Dim dao As UserDAO = Nothing
                Try
                    dao = New UserDAO(DB.g_Connection)
                    ' The dedicated options command replaces the adapter's UpdateCommand and is
                    ' run directly with ExecuteNonQuery; the adapter's Update is not used here.
                    dao.oleDBDA.UpdateCommand = dao.updateDataExchangeOptions
                    dao.oleDBDA.UpdateCommand.Transaction = tr

                    dao.oleDBDA.UpdateCommand.AddWithValue("@data_exchange_settings", dataExchangeSettingsJSON)
                    dao.oleDBDA.UpdateCommand.AddWithValue("@user_id", DBCommon.DBValue(userId))

                    dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
                Catch ex As System.Exception
                    Throw New BOException("Произошла ошибка во время обновления настроек обмена данными", ex)
                End Try
            End If

        End Sub
        ''' <summary>
        ''' Removes the user row in a self-owned transaction that is committed right after the
        ''' single delete.
        ''' </summary>
        Public Shared Sub Delete(ByVal userID As Guid)
            Dim dao As UserDAO = Nothing

            Try
                dao = New UserDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.DeleteCommand.Transaction = dao.trans

                dao.DeleteCommand.AddWithValue("user_id", userID)
                dao.DeleteCommand.ExecuteNonQuery()

                dao.trans.Commit()
            Catch ex As Exception
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении пользователя", ex)
            End Try

        End Sub

    ''' <summary>
    ''' Получение списка пользователей для заполнения справочника
    ''' </summary>
    ''' <returns>Таблица данных User</returns>
        Public Shared Function GetAll(Optional conn As IDbConnection = Nothing) As UserDS
            ' Fills every user row without calling SetReadableAccessLevels, unlike
            ' GetEnterpriseUsers and GetProUsers.
            If conn Is Nothing Then
                conn = DB.g_Connection
            End If

            Dim result As UserDS
            Try
                Dim u As New UserDAO(conn)

                Dim ds As New UserDS
                u.oleDBDA.SelectCommand = u.SelectAllCommand

                u.oleDBDA.Fill(ds)
                result = ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка пользователей", ex)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' The three short overloads pass Nothing for the connection, the transaction or both, and
        ''' all resolve in the four-argument GetById.
        ''' </summary>
        Public Shared Function GetById(userId As Guid) As UserDS
            Return GetById(userId, Nothing, Nothing)
        End Function

        Public Shared Function GetById(userId As Guid, conn As IDbConnection) As UserDS
            Return GetById(userId, conn, Nothing)
        End Function

        Public Shared Function GetById(userId As Guid, tr As IDbTransaction) As UserDS
            Return GetById(userId, Nothing, tr)
        End Function

        ''' <summary>
        ''' Получает пользователя
        ''' </summary>
        Public Shared Function GetById(ByVal userID As Guid, ByVal conn As IDbConnection, ByVal tr As IDbTransaction) As UserDS
            _opLog.WarnFormat("{0} GetById", GetType(UserBO).Name)
            ' The connection is resolved from conn and tr together, so a caller passing only a
            ' transaction gets a connection that matches it.
            Dim connection As IDbConnection = DBCommon.GetConnectionByArgs(conn, tr)

            Try
                Dim selectUserById As New UserDAO(connection)
                Dim ds As New UserDS
                ' The transaction is set on SelectCommand before that same command object is
                ' handed to the adapter, so the fill runs inside tr.
                If tr IsNot Nothing Then
                    selectUserById.SelectCommand.Transaction = tr
                End If
                selectUserById.oleDBDA.SelectCommand = selectUserById.SelectCommand
                selectUserById.oleDBDA.SelectCommand.AddWithValue("@user_id", userID)
                ' An unknown id gives an empty UserDS, not an error.
                selectUserById.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении пользователя", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получает список пользователей по управляющему пользователя
        ''' </summary>
        ''' <param name="ManagerID">идентификатор управляющего</param>
        ''' <returns>контейнер данных со списком пользователей</returns>
        Public Shared Function GetByManagerId(ByVal ManagerID As Guid) As UserDS
            ' Returns the users whose manager matches ManagerID; the id is passed through
            ' DBCommon.DBValue before binding.
            Try
                Dim u As New UserDAO(DB.g_Connection)
                Dim ds As New UserDS

                u.oleDBDA.SelectCommand = u.selectByManagerIDCommand

                u.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(ManagerID))
                u.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка пользователей по управляющему", ex)
            End Try
        End Function

  ''' <summary>
        ''' Получение списка пользователей, являющихся управляющими компании-корпорации
        ''' </summary>
        ''' <returns>Таблица данных User</returns>
        Public Shared Function GetEnterpriseUsers() As UserDS
            ' Uses the command for users with no manager, then fills the readable access level
            ' column of each row.
            Try
                Dim u As New UserDAO(DB.g_Connection)

                Dim ds As New UserDS
                u.oleDBDA.SelectCommand = u.selectByNullManagerIDCommand

                u.oleDBDA.Fill(ds)
                SetReadableAccessLevels(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка пользователей управляющей компании", ex)
            End Try
        End Function

        Public Shared Sub SetOpenCreateFormClaimCur(ByVal user_id As Guid, ByVal openCreateFormClaimCur As Boolean, Optional ByVal tr As IDbTransaction = Nothing)
            ' Owns a transaction only when tr is Nothing. In that case it commits or rolls back
            ' itself; otherwise it leaves the caller's transaction untouched, whether the call
            ' succeeds or fails.
            Dim u As UserDAO = Nothing
            Try
                u = New UserDAO(DB.g_Connection)
                If tr Is Nothing Then
                    u.trans = u.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    u.trans = tr
                End If
                With u.setOpenCreateFormClaimCurCommand
                    .Transaction = u.trans

                    .AddWithValue("@open_create_form_claim_cur", DBCommon.DBValue(openCreateFormClaimCur))
                    .AddWithValue("@user_id", DBCommon.DBValue(user_id))

                    .ExecuteNonQuery()
                End With

                If tr Is Nothing Then
                    u.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing AndAlso Not u.trans Is Nothing Then
                    u.trans.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении пользователя", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Получение списка пользователей которые имеют право на использование АРМа АМа-Докаменты
        ''' </summary>
        ''' <returns>Таблица данных User</returns>
        Public Shared Function GetProUsers() As UserDS
            ' Counterpart of GetEnterpriseUsers: it selects users that have a manager and fills
            ' the same readable access level column.
            Try
                Dim u As New UserDAO(DB.g_Connection)

                Dim ds As New UserDS
                u.oleDBDA.SelectCommand = u.selectByNotNullManagerIDCommand

                u.oleDBDA.Fill(ds)
                SetReadableAccessLevels(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка пользователей", ex)
            End Try
        End Function

        ''' <summary>
        ''' Подучение пользователя по логину
        ''' </summary>
        ''' <param name="login">Логин пользователя</param>
        Public Shared Function GetByLogin(ByVal login As String) As UserDS
            ' A login that matches nothing gives an empty UserDS. Failures are wrapped with
            ' MsgErrorGetUser, which IsValidLoginPassword relies on.
            Try
                Dim u As New UserDAO(DB.g_Connection)
                Dim ds As New UserDS
                u.oleDBDA.SelectCommand = u.selectByLoginCommand

                u.oleDBDA.SelectCommand.AddWithValue("@login", login)
                u.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException(MsgErrorGetUser, ex)
            End Try
        End Function

        ''' <summary>
        ''' Проверка логина для предприятия на неповторяемость (в разрезе одного предприятия)
        ''' </summary>
        ''' <param name="login">Проверяемый логин</param>
        ''' <param name="userid">Пользователь участвующий в проверке, если не пустой, то на изменение,
        ''' если пустой то на добавление</param>
        ''' <remarks>наследие старой структуры где у каждого предприятия была своя база</remarks>
        Public Shared Function IsEnterpriseLoginExist(ByVal login As String, ByVal userid As Guid) As Boolean
            ' Returns True as soon as any row with this login belongs to a user other than userid.
            ' When editing user X, a match only on X's own row gives False. With an id that
            ' matches no row, as when adding, any existing row with that login gives True.
            Dim user As UserDS = UserBO.GetByLogin(login)
            For Each ur As UserDS.UserRow In user.User
                If ur.user_id <> userid Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Changes the rows in place: each accesslevel is cast to DBCommon.EnterpriseAccessLevels
        ''' and its text from DBCommon.ReadableAccessLevel is stored in readableaccesslevel.
        ''' </summary>
        Public Shared Sub SetReadableAccessLevels(ByVal users As UserDS)
            For Each u As UserDS.UserRow In users.User
                u.readableaccesslevel = DBCommon.ReadableAccessLevel(CType(u.accesslevel, DBCommon.EnterpriseAccessLevels))
            Next
        End Sub

        Public Shared Function IsAuthor(ByVal user_id As Guid, ByVal sql As String) As Boolean
            Dim u As UserDAO = Nothing, _
                au As Object
            Try
                u = New UserDAO(DB.g_Connection)
                u.trans = u.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                With u.conn.CreateCommand()
                    .CommandText = sql
                    .Transaction = u.trans

                    .AddWithValue("@author", user_id)

                    au = .ExecuteScalar()
                End With
                u.trans.Commit()

                ' True only when the scalar is a Short equal to -1. An Integer -1, Nothing or
                ' DBNull all give False.
                Return TypeOf au Is Short AndAlso CShort(au) = -1
            Catch ex As Exception
                If u IsNot Nothing AndAlso u.trans IsNot Nothing Then u.trans.Rollback()
                Throw New BOException("Ошибка при проверке создателя", ex)
            End Try
        End Function

        ''' <summary>
        ''' Moves authorship from one user to another in every table listed in
        ''' AccessInspector.TablesToCheck. All tables are updated in one transaction, so either
        ''' every table changes or none does.
        ''' </summary>
        Public Shared Sub ChangeAuthor(ByVal user_id_old As Guid, ByVal user_id_new As Guid)
            Dim u As UserDAO = Nothing

            Try
                u = New UserDAO(DB.g_Connection)
                u.trans = u.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                ' One command is reused for every table: its two parameters are bound once, and
                ' only CommandText changes per table. For a table named T, the text becomes:
                ' update T set author=@author_new where author=@author_old.
                With u.conn.CreateCommand()
                    .Transaction = u.trans

                    .AddWithValue("@author_new", user_id_new)
                    .AddWithValue("@author_old", user_id_old)

                    Dim Template As String = "update {0} set {1}=@author_new where {1}=@author_old"
                    For Each table As String In AccessInspector.TablesToCheck
                        .CommandText = String.Format(Template, table, "author")
                        .ExecuteNonQuery()
                    Next
                End With
                u.trans.Commit()
            Catch ex As Exception
                If u IsNot Nothing AndAlso u.trans IsNot Nothing Then u.trans.Rollback()
                Throw New BOException("Ошибка при смене создателя", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Only the first row found for the login is checked; an unknown login gives False.
        ''' </summary>
        Public Shared Function IsValidLoginPassword(ByVal login As String, ByVal pass As String) As Boolean
            Try
                Dim users As UserDS = GetByLogin(login)
                If users.User.Count = 0 Then
                    Return False
                End If

                Dim user As UserDS.UserRow = users.User(0)

                ' The given password is compared with the stored password column, read through
                ' DBCommon.StringDBValue as a string.
                Return pass = DBCommon.StringDBValue(user, "password", DBCommon.DBTypeEnum.TypeString)
            Catch ex As BOException
                ' A lookup failure from GetByLogin, recognised by its shared message, counts as an
                ' invalid login. Any other BOException is rethrown.
                If ex.Message = MsgErrorGetUser Then
                    Return False
                Else
                    Throw ex
                End If
            End Try
        End Function

    End Class
End Namespace
