' Reads, writes and syncs rows of the analytics query table through AnalyticsQueryDAO and the
' typed AnalyticsQueryDS dataset, and pulls pending requests for an email address from the
' AnalyticsAPI service into that table. The shared Get methods each build a fresh DAO, set one
' select command with its parameters and fill a new dataset; failures are wrapped in BOException.
' The instance methods Update, Delete and Create each run in their own ReadCommitted transaction
' and roll it back before rethrowing. CheckNewRequests and CheckNewRequestsLight find remote
' requests whose code is not yet stored, map them with FillNewRequest, insert them through Create
' and then record the email in CurrentEmailForSearch.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Analytics.API
Imports GALRIRIX.AMA.Analytics.Serialization

Public Class AnalyticsQueryBO
    Private Shared _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(AnalyticsQueryBO))
    ''' <summary>
    ''' Separate log used only by GetById, to record each call at warning level.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = GALRIRIX.AMA.Common.OptimizationLog.Log

#Region "РАБОТА ПО БД"

    ''' <summary>
    ''' Возвращает значения по ID
    ''' </summary>
    Public Shared Function GetById(ByVal query_id As Guid) As AnalyticsQueryDS
        _opLog.WarnFormat("{0} GetById", GetType(AnalyticsQueryBO).Name)

        Try
            Dim qdao As New AnalyticsQueryDAO(DB.g_Connection)
            Dim qds As New AnalyticsQueryDS()
            qdao.oleDBDA.SelectCommand = qdao.SelectCommand
            ' The query id is passed through DBCommon.DBValue before binding, and the filled
            ' dataset is returned even when no row matches.
            qdao.oleDBDA.SelectCommand.AddWithValue("@analytics_query_id", DBCommon.DBValue(query_id))
            qdao.oleDBDA.Fill(qds)
            Return qds
        Catch ex As Exception
            Throw New BOException("Ошибка получения запроса", ex)
        End Try
    End Function

    ''' <summary>
    ''' Возвращает все значения
    ''' </summary>
    Public Shared Function GetAll(Optional ByVal conn As IDbConnection = Nothing) As AnalyticsQueryDS
        ' Callers may pass their own connection; otherwise the shared default connection is used.
        If (conn Is Nothing) Then conn = DB.g_Connection
        Try
            Dim qdao As New AnalyticsQueryDAO(conn)
            Dim qds As New AnalyticsQueryDS()
            qdao.oleDBDA.SelectCommand = qdao.SelectAllCommand
            qdao.oleDBDA.Fill(qds)
            Return qds
        Catch ex As Exception
            Throw New BOException("Ошибка получения запросов", ex)
        End Try
    End Function

    ''' <summary>
    ''' Обновление заданного набора данных
    ''' </summary>
    Public Sub Update(ByVal query As AnalyticsQueryDS, Optional conn As IDbConnection = Nothing)
        If conn Is Nothing Then
            conn = DB.g_Connection
        End If
        Dim qdao As AnalyticsQueryDAO = Nothing

        Try
            qdao = New AnalyticsQueryDAO(conn)
            ' BeginTransaction needs an already open connection; the connection is neither opened
            ' nor closed here, so its owner must manage that.
            qdao.trans = qdao.Conn.BeginTransaction(IsolationLevel.ReadCommitted)
            qdao.oleDBDA.UpdateCommand.Transaction = qdao.trans
            ' Only rows in the Modified state are sent, so added or deleted rows in the same
            ' dataset are not written by this call.
            qdao.oleDBDA.Update(query.GetChanges(DataRowState.Modified))
            qdao.trans.Commit()

        Catch ex As Exception
            ' qdao or its transaction can still be Nothing if the DAO constructor or
            ' BeginTransaction failed, so rollback is attempted only when both exist.
            If Not (qdao Is Nothing) AndAlso Not (qdao.trans Is Nothing) Then qdao.trans.Rollback()
            Throw New BOException("Ошибка обновления запроса", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Удаление запроса
    ''' </summary>
    Public Sub Delete(ByVal query_id As Guid)
        Dim qdao As AnalyticsQueryDAO = Nothing

        Try
            qdao = New AnalyticsQueryDAO(DB.g_Connection)
            qdao.trans = qdao.Conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The delete runs as a direct command rather than through the adapter, so the
            ' transaction is set on DeleteCommand itself.
            qdao.DeleteCommand.Transaction = qdao.trans
            qdao.DeleteCommand.AddWithValue("@query_id", DBCommon.DBValue(query_id))
            qdao.DeleteCommand.ExecuteNonQuery()
            qdao.trans.Commit()

        Catch ex As Exception
            If Not (qdao Is Nothing) AndAlso Not (qdao.trans Is Nothing) Then qdao.trans.Rollback()
            Throw New BOException("Ошибка удаления запроса", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Вставка запроса
    ''' </summary>
    Public Sub Create(ByVal queryDs As AnalyticsQueryDS, Optional conn As IDbConnection = Nothing)
        If conn Is Nothing Then
            conn = DB.g_Connection
        End If
        Dim qdao As AnalyticsQueryDAO = Nothing
        Dim queryDsinsert As AnalyticsQueryDS

        Try
            qdao = New AnalyticsQueryDAO(conn)
            ' Unlike Update, the transaction is attached only to the adapter's InsertCommand,
            ' because only inserts are expected here.
            qdao.trans = qdao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            qdao.oleDBDA.InsertCommand.Transaction = qdao.trans

            queryDsinsert = New AnalyticsQueryDS
            ' Only rows in the Added state of the AnalyticsQuery table are written; rows of other
            ' states are ignored by this insert.
            qdao.oleDBDA.Update(queryDs.AnalyticsQuery.GetChanges(DataRowState.Added))
            qdao.trans.Commit()

        Catch ex As Exception
            If Not (qdao Is Nothing) AndAlso Not (qdao.trans Is Nothing) Then qdao.trans.Rollback()
            Throw New BOException("Ошибка создания запроса", ex)
        End Try
    End Sub
#End Region

#Region "ЛОГИКА"

    ''' <summary>
    ''' Lighter variant of CheckNewRequests: the caller supplies the email, stored rows are loaded
    ''' once, and the full request is fetched from the API only for codes not yet stored.
    ''' </summary>
    Public Shared Sub CheckNewRequestsLight(currentUserId As Guid, email As String)
        'API запрос - проверяет новые заявки для текущей учетки 
        Dim requestsFromSite As StatusRequests = AnalyticsAPI.Instance.GetCodesByEmail(email, RequestAccessType.Awaiting)

        Dim analyticsQueryDsToAdd As New AnalyticsQueryDS()

        'Если нет новых заявок - выходим
        If requestsFromSite Is Nothing OrElse requestsFromSite.requests Is Nothing Then
            _log.Info("CheckNewRequestsLight. Пустой массив запросов")
            Return
        End If

        ' One query loads every stored row, so the loop below checks for duplicates in memory
        ' instead of querying per code.
        Dim analyticsQueriesDs As AnalyticsQueryDS = GetAll()

        For Each newRequest As Request In requestsFromSite.requests
            ' The match is on text: the stored integer code is converted to a string and compared
            ' with the site code, so a site code "0042" would not match a stored 42.
            If Not (From r In analyticsQueriesDs.AnalyticsQuery
                    Where r.code.ToString = newRequest.code
                     ).LongCount > 0 Then
                ' The awaiting list is used only for its codes; the complete request data comes
                ' from this second call per new code.
                Dim requestFromSite As StatusRequests = AnalyticsAPI.Instance.GetRequestByCode(email, newRequest.code)
                If Not requestFromSite Is Nothing AndAlso Not requestFromSite.requests Is Nothing Then
                    ' When the lookup returns several requests, only the first one is stored.
                    If requestFromSite.requests.Count > 0 Then

                        'Если такого запроса нет - обновляем табличку
                        Dim requestToAdd As Request = requestFromSite.requests(0)

                        Dim analyticsQueryRowToAdd As AnalyticsQueryDS.AnalyticsQueryRow =
                                analyticsQueryDsToAdd.AnalyticsQuery.NewAnalyticsQueryRow

                        FillNewRequest(email, analyticsQueryRowToAdd, requestToAdd, currentUserId)
                        analyticsQueryDsToAdd.AnalyticsQuery.AddAnalyticsQueryRow(analyticsQueryRowToAdd)
                    End If
                End If
            End If
        Next

        ' Nothing is written, and the search email is left unchanged, when no new rows were
        ' collected.
        If analyticsQueryDsToAdd.AnalyticsQuery.Rows.Count > 0 Then
            Dim analyticsQueryBo As New AnalyticsQueryBO
            analyticsQueryBo.Create(analyticsQueryDsToAdd)
            UpdateGlobalSearch(analyticsQueryDsToAdd, email)
        End If

    End Sub

    ''' <summary>
    ''' Copies one API request into a new dataset row, stamping the creating user and email and a
    ''' newly generated analytics_query_id on each call.
    ''' </summary>
    Public Shared Sub FillNewRequest(email As String, newRequest As AnalyticsQueryDS.AnalyticsQueryRow, oldRequest As Request, currentUserId As Guid)
        newRequest.access = oldRequest.access
        ' Integer.Parse throws for a non-numeric code, which stops the whole sync loop because the
        ' callers do not catch it.
        newRequest.code = Integer.Parse(oldRequest.code)
        ' CDate converts the text using the current culture, so the same string can give different
        ' dates on machines with different settings.
        newRequest.date_start = CDate(oldRequest.date_start)
        newRequest.inn = oldRequest.inn
        newRequest.name = oldRequest.name
        newRequest.ogrn = oldRequest.ogrn
        newRequest.status = oldRequest.status
        newRequest.type = oldRequest.type
        newRequest.user_id_creator = currentUserId
        newRequest.user_email = email
        newRequest.analytics_query_id = Guid.NewGuid()
    End Sub

    ''' <summary>
    ''' Parses the text as a date, treats it as W. Europe Standard Time, converts it to the
    ''' machine's local zone and returns it in the default string format.
    ''' </summary>
    Private Shared Function GetTimeInYourLocalTime(time As String) As String
        Dim italyTime As Date = Date.Parse(time)
        Dim yourLocalTime As DateTime = TimeZoneInfo.ConvertTime(italyTime, TimeZoneInfo.FindSystemTimeZoneById("W. Europe Standard Time"), TimeZoneInfo.Local)
        Return yourLocalTime.ToString()
    End Function

    ''' <summary>
    ''' Проверяет новые заявки для данного пользователя, добавляет в таблицу analytic_query 
    ''' </summary>
    Public Shared Sub CheckNewRequests(currentUserId As Guid)
        ' The email comes from the API's current account rather than from the caller.
        Dim email As String = AnalyticsAPI.Instance.GetCurrentEmail()

        'API запрос - проверяет новые заявки для текущей учетки 
        Dim requestsFromSite As StatusRequests = AnalyticsAPI.Instance.GetAllRequestByEmail(email, RequestAccessType.Awaiting)

        'Если нет новых заявок - ничего не делаем
        If Not requestsFromSite Is Nothing AndAlso Not requestsFromSite.requests Is Nothing Then
            Dim analyticsQueryDsToAdd As New AnalyticsQueryDS()

            For Each newRequest As Request In requestsFromSite.requests
                ' A new detached row is created for every request, but only rows added to the
                ' table below are saved by Create.
                Dim analyticsQueryRowToAdd As AnalyticsQueryDS.AnalyticsQueryRow =
                                analyticsQueryDsToAdd.AnalyticsQuery.NewAnalyticsQueryRow

                ' Each request costs one database query; GetByCode converts the code with CInt, so
                ' a non-numeric code raises a BOException.
                If GetByCode(newRequest.code).AnalyticsQuery.Count <= 0 Then
                    'Если такого запроса нет - обновляем табличку
                    FillNewRequest(email, analyticsQueryRowToAdd, newRequest, currentUserId)
                    analyticsQueryDsToAdd.AnalyticsQuery.AddAnalyticsQueryRow(analyticsQueryRowToAdd)
                End If
            Next

            Dim analyticsQueryBo As New AnalyticsQueryBO

            ' Rows are inserted through an instance of this class because Create is an instance
            ' method.
            If analyticsQueryDsToAdd.AnalyticsQuery.Rows.Count > 0 Then
                analyticsQueryBo.Create(analyticsQueryDsToAdd)
                UpdateGlobalSearch(analyticsQueryDsToAdd, email)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dataset argument is not read; the call only stores the email in the shared
    ''' CurrentEmailForSearch.
    ''' </summary>
    Public Shared Sub UpdateGlobalSearch(analyticsQueryDsToAdd As AnalyticsQueryDS, email As String)
        CurrentEmailForSearch = email
    End Sub

    ''' <summary>
    ''' Shared by every caller in the process, so the last successful sync decides its value.
    ''' </summary>
    Public Shared Property CurrentEmailForSearch As String

#End Region

#Region "Select Reuests"

    ''' <summary>
    ''' Данные по запросу найденные по коду
    ''' </summary>
    Public Shared Function GetByCode(code As String) As AnalyticsQueryDS
        Try
            Dim qdao As New AnalyticsQueryDAO(DB.g_Connection)
            Dim qds As New AnalyticsQueryDS()
            qdao.oleDBDA.SelectCommand = qdao.SelectCommandByCode
            ' CInt throws on a code that is not a number; the Catch below turns that into a
            ' BOException with the lookup message.
            qdao.oleDBDA.SelectCommand.AddWithValue("@code", DBCommon.DBValue(CInt(code)))
            qdao.oleDBDA.Fill(qds)
            Return qds
        Catch ex As Exception
            Throw New BOException("Ошибка получения результата запросов по коду", ex)
        End Try
    End Function

    ''' <summary>
    ''' Возвращает значения по виду контрагента
    ''' </summary>
    Public Shared Function GetByAccess(ByVal access As Integer) As AnalyticsQueryDS
        Try
            Dim qdao As New AnalyticsQueryDAO(DB.g_Connection)
            Dim qds As New AnalyticsQueryDS()
            qdao.oleDBDA.SelectCommand = qdao.SelectCommandByAccess
            qdao.oleDBDA.SelectCommand.AddWithValue("@access", DBCommon.DBValue(access))
            qdao.oleDBDA.Fill(qds)
            Return qds
        Catch ex As Exception
            Throw New BOException("Ошибка получения результата запроса по виду контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Возвращает значения по виду контрагента и электронной почте
    ''' </summary>
    Public Shared Function GetByAccessAndEmail(ByVal access As Integer, email As String) As AnalyticsQueryDS
        Try
            Dim qdao As New AnalyticsQueryDAO(DB.g_Connection)
            Dim qds As New AnalyticsQueryDS()
            qdao.oleDBDA.SelectCommand = qdao.SelectCommandByAccessAndEmail
            ' Parameters are added email first, then access; OleDb binds parameters by position,
            ' so this order must match the placeholders in SelectCommandByAccessAndEmail.
            qdao.oleDBDA.SelectCommand.AddWithValue("@user_email", DBCommon.DBValue(email))
            qdao.oleDBDA.SelectCommand.AddWithValue("@access", DBCommon.DBValue(access))
            qdao.oleDBDA.Fill(qds)
            Return qds
        Catch ex As Exception
            Throw New BOException("Ошибка получения результата запроса по виду контрагента и электронной почте", ex)
        End Try
    End Function

    ''' <summary>
    ''' Данные по запросу найденные по email 
    ''' </summary>
    Public Shared Function GetByEmail(email As String, Optional ByVal conn As IDbConnection = Nothing) As AnalyticsQueryDS
        Try
            ' The default connection is chosen inside the Try, so any failure from here on is
            ' reported as a BOException.
            If (conn Is Nothing) Then conn = DB.g_Connection
            Dim qdao As New AnalyticsQueryDAO(conn)
            Dim qds As New AnalyticsQueryDS()
            qdao.oleDBDA.SelectCommand = qdao.SelectCommandByEmail
            qdao.oleDBDA.SelectCommand.AddWithValue("@user_email", DBCommon.DBValue(email))
            qdao.oleDBDA.Fill(qds)
            Return qds
        Catch ex As Exception
            Throw New BOException("Ошибка получения результата запроса по адресу электронной почты ", ex)
        End Try
    End Function

    ''' <summary>
    ''' результат запроса по инн и почте
    ''' </summary>
    Public Shared Function GetByINNAndEmail(inn As String, email As String) As AnalyticsQueryDS
        Try
            Dim qdao As New AnalyticsQueryDAO(DB.g_Connection)
            Dim qds As New AnalyticsQueryDS()
            qdao.oleDBDA.SelectCommand = qdao.SelectCommandByINNAndEmail
            ' INN is bound before email; with positional binding this order must match
            ' SelectCommandByINNAndEmail.
            qdao.oleDBDA.SelectCommand.AddWithValue("@inn", DBCommon.DBValue(inn))
            qdao.oleDBDA.SelectCommand.AddWithValue("@user_email", DBCommon.DBValue(email))
            qdao.oleDBDA.Fill(qds)
            Return qds
        Catch ex As Exception
            Throw New BOException("Ошибка получения результата запроса по инн и электронной почте", ex)
        End Try
    End Function

    ''' <summary>
    ''' результат запроса по огрн и почте
    ''' </summary>
    Public Shared Function GetByOGRNAndEmail(ByVal ogrn As String, ByVal email As String) As AnalyticsQueryDS
        Try
            Dim qdao As New AnalyticsQueryDAO(DB.g_Connection)
            Dim qds As New AnalyticsQueryDS()
            qdao.oleDBDA.SelectCommand = qdao.SelectCommandByOGRNAndEmail
            ' OGRN is bound before email, matching the parameter order expected by
            ' SelectCommandByOGRNAndEmail.
            qdao.oleDBDA.SelectCommand.AddWithValue("@ogrn", DBCommon.DBValue(ogrn))
            qdao.oleDBDA.SelectCommand.AddWithValue("@user_email", DBCommon.DBValue(email))
            qdao.oleDBDA.Fill(qds)
            Return qds
        Catch ex As Exception
            Throw New BOException("Ошибка получения результата запроса по огрн и электронной почте", ex)
        End Try
    End Function

#End Region
End Class
