' Business layer for the user action log, built on LogsDAO. Every public method creates a fresh
' DAO on the shared DB.g_Connection and points its adapter at one of the DAO's prepared commands.
' Reads fill a LogsDS, and any failure is rethrown as a BOException with the original as the inner
' exception. For the paged view, GetLogsByPage and GetLogRowsCount share FillLogFilterSql, so the
' page rows and the total count use the same conditions. Update, Delete and Create run in a
' ReadCommitted transaction, and Create can instead join a transaction the caller supplies.
Imports System.Text
Imports GALRIRIX.AMA.Data.DAO
Imports AMA.DBHelpers.DbCommandExtension
Imports System.Data
Imports GALRIRIX.AMA.Common
Imports AMA.DBHelpers
Imports MP = AMA.Domain

Public Class LogsBO

    ''' <summary>
    ''' Shared logger; in this class only GetById writes to it.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = OptimizationLog.Log

#Region "Function GetById"

''' <summary>
''' Процедура загрузки записей действий пользователя БД по заданому logs_id
''' </summary>
''' <param name="logs_id"></param>
''' <returns></returns>
''' <remarks></remarks>
Public Shared Function GetById(ByVal logs_id As Guid) As LogsDS
    ' A Warn-level trace of the call, not an error report.
    _opLog.WarnFormat("{0} GetById", GetType(LogsBO).Name)
    Try
        Dim o As LogsDAO = New LogsDAO(DB.g_Connection)
        Dim ds As New LogsDS
        'Конфигурирование команды Select
        o.oleDBDA.SelectCommand = o.SelectCommand

        ' The id goes through DBCommon.DBValue before it is bound to the select command's
        ' parameter.
        o.oleDBDA.SelectCommand.AddWithValue("@logs_id", DBCommon.DBValue(logs_id)) 'Заполнение параметров команды Select значениями

        ' When no row matches, Fill leaves the dataset empty and no exception is raised.
        o.oleDBDA.Fill(ds)
        Return ds
    Catch ex As Exception
        ' Any failure, including DAO construction, surfaces as a BOException wrapping the original
        ' exception.
        Throw New BOException("Ошибка получения записи действий пользователя", ex)
    End Try
End Function
#End Region

#Region "Function GetAll"

''' <summary>
''' Функция GetAll загрузки записей журнала действий пользователей БД
''' Выбираются все записи.
''' </summary>
Public Shared Function GetAll() As LogsDS
    Try
        Dim o As LogsDAO = New LogsDAO(DB.g_Connection)
        Dim ds As New LogsDS

        'Конфигурирование команды SelectAll
        o.oleDBDA.SelectCommand = o.SelectAllCommand
        o.oleDBDA.Fill(ds)
        Return ds
    Catch ex As Exception
        Throw New BOException("Ошибка получения журнала действий пользователей", ex)
    End Try
End Function

''' <summary>
''' Получение всего журнала действий пользователей с информацией
''' </summary>
Public Shared Function GetAllWithInfo() As LogsDS
    Try
        Dim o As New LogsDAO(DB.g_Connection)
        Dim ds As New LogsDS

        o.oleDBDA.SelectCommand = o.selectAllWithInfoCommand

        o.oleDBDA.Fill(ds)
        Return ds
    Catch ex As Exception
        Throw New BOException("Ошибка при получении журнала действий пользователей", ex)
    End Try
End Function

''' <summary>
''' Функция GetAll загрузки записей журнала действий пользователей БД
''' Выбираются все записи, постранично.
''' </summary>
''' <param name="pageNo">Номер отображаемой страницы, начиная с 1</param>
''' <param name="maxNo">Максимальное количество записей на страницу</param>
''' <param name="logsFilter">Фильтр журнала действий пользователей</param>
Public Shared Function GetLogsByPage(ByVal pageNo As Integer, _
                                     ByVal maxNo As Integer, _
                                     ByVal logsFilter As MP.UserActionLogFilter) As LogsDS
    Try
        Dim o As LogsDAO = New LogsDAO(DB.g_Connection)
        Dim ds As LogsDS = New LogsDS()

        o.oleDBDA.SelectCommand = o.selectAllByFilterCommand
        ' Filter must run before sort: both append to CommandText, and swapping them would place
        ' WHERE after ORDER BY.
        FillLogFilterSql(o.oleDBDA.SelectCommand, logsFilter)
        FillLogSortSql(o.oleDBDA.SelectCommand, logsFilter)

        ' Page 3 with 20 rows per page passes 40 as the starting record and 20 as the count, into
        ' the Logs table; page 1 starts at record 0.
        o.oleDBDA.FillDataTable(ds, (pageNo - 1) * maxNo, maxNo, "Logs")
        Return ds
    Catch ex As Exception
        Throw New BOException("Ошибка при получении журнала действий пользователей для постраничного отображения", ex)
    End Try
End Function

''' <summary>
''' Вернуть запись "Завершение процедуры"
''' </summary>
''' <param name="manProcId">Id процедуры</param>
Public Shared Function GetLogsByManProcId(ByVal manProcId As Guid) As LogsDS
    Try
        Dim o As LogsDAO = New LogsDAO(DB.g_Connection)
        Dim ds As LogsDS = New LogsDS()

        o.oleDBDA.SelectCommand = o.selectEarliest
        ' Bound as a typed Guid parameter, unlike GetById, which uses DBValue.
        o.oleDBDA.SelectCommand.AddParameterWithValue("@manproc_id", manProcId, DbType.Guid)

        o.oleDBDA.Fill(ds)
        Return ds
    Catch ex As Exception
        Throw New BOException("Произошла ошибка при попытке найти самую ранюю запись в ЖДП", ex)
    End Try
End Function

''' <summary>
''' Получение "WHERE" условий для выборки записей из журнала действий пользователей из БД
''' по фильтру.
''' </summary>
''' <param name="cmd">Команда</param>
''' <param name="filter">Фильтр журнала действий пользователей</param>
''' <remarks></remarks>
Private Shared Sub FillLogFilterSql(ByVal cmd As IDbCommand, ByVal filter As MP.UserActionLogFilter)
    ' Joins conditions with AND into a WHERE clause on the aliases L, UL, D and PL, so the base
    ' command must define those aliases. Parameters are added in the same order as their
    ' placeholders appear in the text, which matters to providers that bind by position.
    Dim strWhere As New StringBuilder

    ' With both dates, BETWEEN includes both ends. With only a begin date, the filter is
    ' open-ended. A finish date without a begin date is ignored entirely.
    If filter.DateBegin.HasValue Then
        Dim dateBegin As DateTime = filter.DateBegin.Value
        If filter.DateFinish.HasValue Then
            Dim dateFinish As DateTime = filter.DateFinish.Value
            strWhere.Append("(L.date_change BETWEEN @date_change_begin AND @date_change_finish)")
            cmd.AddParameterWithValue("@date_change_begin", dateBegin, DbType.DateTime)
            cmd.AddParameterWithValue("@date_change_finish", dateFinish, DbType.DateTime)
        Else
            strWhere.Append("L.date_change >= @date_change_begin")
            cmd.AddParameterWithValue("@date_change_begin", dateBegin, DbType.DateTime)
        End If
    End If
    If Not String.IsNullOrEmpty(filter.ActEvent) Then
        If strWhere.Length > 0 Then strWhere.Append(" AND ")
        ' Wraps the text for a substring match: "Del" becomes "%Del%".
        Dim paramString As String = String.Format("%{0}%", filter.ActEvent)
        strWhere.Append("L.act_event LIKE @act_event")
        cmd.AddWithValue("@act_event", paramString)
    End If
    If Not String.IsNullOrEmpty(filter.AuthorUsername) Then
        If strWhere.Length > 0 Then strWhere.Append(" AND ")

        ' Exact login match, unlike the LIKE match on act_event.
        strWhere.Append("UL.login = @username")
        cmd.AddWithValue("@username", filter.AuthorUsername)
    End If
    If Not String.IsNullOrEmpty(filter.ProcedureName) Then
        If strWhere.Length > 0 Then strWhere.Append(" AND ")
        ' String concatenation differs by database: PostgreSQL uses ||, others &. Name "X" and
        ' shortname "Y" compare as "X Y", with one space.
        If DB.GetConnectionType(cmd.Connection) = DB.DBConnectionType.PostgreSQL Then
            strWhere.Append("D.name || ' ' || PL.shortname = @procedurename")
        Else
            strWhere.Append("D.name & "" "" & PL.shortname = @procedurename")
        End If

        cmd.AddWithValue("@procedurename", filter.ProcedureName)
    End If
    If Not String.IsNullOrEmpty(filter.NameSection) Then
        If strWhere.Length > 0 Then strWhere.Append(" AND ")
        strWhere.Append("L.name_section = @name_section")
        cmd.AddWithValue("@name_section", filter.NameSection)
    End If

    ' An empty filter adds nothing, so the command returns every row.
    If strWhere.Length > 0 Then
        cmd.CommandText &= String.Format(" WHERE {0}", strWhere.ToString())
    End If
End Sub

''' <summary>
''' Сортировка для журнала действий пользователей
''' </summary>
''' <param name="cmd">Команда</param>
''' <param name="filter">Фильтр журнала действий пользователей</param>
''' <remarks></remarks>
Private Shared Sub FillLogSortSql(ByVal cmd As IDbCommand, ByVal filter As MP.UserActionLogFilter)
    ' With None, no ORDER BY is added and row order is left to the database.
    If filter.SortBy <> MP.UserActionLogSortBy.None Then

        Dim strSortColumn As String = String.Empty
        ' Each sort option maps to one column; procedure name uses the same per-database
        ' concatenation as the filter.
        Select Case filter.SortBy
            Case MP.UserActionLogSortBy.ActionDate
                strSortColumn = "L.date_change"
            Case MP.UserActionLogSortBy.ProcedureName
                If DB.GetConnectionType(cmd.Connection) = DB.DBConnectionType.PostgreSQL Then
                    strSortColumn = "D.name || ' ' || PL.shortname"
                Else
                    strSortColumn = "D.name & "" "" & PL.shortname"
                End If

            Case MP.UserActionLogSortBy.AuthorUsername
                strSortColumn = "UL.login"
            Case MP.UserActionLogSortBy.ActEvent
                strSortColumn = "L.act_event"
            Case MP.UserActionLogSortBy.Description
                strSortColumn = "L.description"
            Case MP.UserActionLogSortBy.Subsection
                strSortColumn = "L.name_section"
        End Select
        ' IIf returns Object, which is converted to the String here.
        Dim strSortOrder As String = IIf(filter.IsSortAscending, "ASC", "DESC")

        cmd.CommandText &= String.Format(" ORDER BY {0} {1}", strSortColumn, strSortOrder)
    End If
End Sub

''' <summary>
''' Получение количества записей в журнале действий пользователей с примененным фильтром
''' </summary>
''' <param name="logsFilter">Фильтр для журнала действий пользователей</param>
''' <returns>Найденное количество записей</returns>
Public Shared Function GetLogRowsCount(ByVal logsFilter As MP.UserActionLogFilter) As Integer
    Try
        Dim o As LogsDAO = New LogsDAO(DB.g_Connection)
        o.oleDBDA.SelectCommand = o.selectLogRowsCountCommand

        ' Only the filter is applied, with no sort, so the count covers the same rows
        ' GetLogsByPage pages through.
        FillLogFilterSql(o.oleDBDA.SelectCommand, logsFilter)

        ' The scalar result is implicitly converted to Integer.
        Dim logsCount As Integer = o.oleDBDA.SelectCommand.ExecuteScalar()

        Return logsCount
    Catch ex As Exception
        Throw New BOException("Ошибка при получении количества записей в журнале действий пользователей", ex)
    End Try
End Function

#End Region

#Region "Sub Update"

''' <summary>
''' Обновление записи журнала действий пользователей
''' </summary>
Public Sub Update(ByVal logsDS As LogsDS)
    Dim o As LogsDAO = Nothing
    Try
        o = New LogsDAO(DB.g_Connection)
        ' The update command is tied to the transaction before Update runs, because ADO.NET
        ' requires commands on a connection with a pending transaction to carry it.
        o.trans = o.conn.BeginTransaction(IsolationLevel.ReadCommitted)
        o.oleDBDA.UpdateCommand.Transaction = o.trans

        ' Only modified rows are sent. Added and deleted rows are ignored here. When nothing
        ' changed, GetChanges returns Nothing and an empty transaction is committed.
        Dim dsg As LogsDS = logsDS.GetChanges(DataRowState.Modified)
        If Not dsg Is Nothing Then
            o.oleDBDA.Update(dsg)
        End If
        
        o.trans.Commit()
    Catch ex As Exception
        ' Rolls back only if the DAO was created, then rethrows wrapped.
        If Not o Is Nothing Then o.trans.Rollback()
        Throw New BOException("Ошибка обновления журнала действий пользователей", ex)
    End Try
End Sub
#End Region

#Region "Sub Delete"

''' <summary>
''' Удаление записи журнала действий пользователей БД по logs_id
''' </summary>
''' <param name="logs_id">Ключевое поле журнала действий пользователей</param>
''' <remarks></remarks>
Public Sub Delete(ByVal logs_id As Guid)
    Dim o As LogsDAO = Nothing
    Try
        o = New LogsDAO(DB.g_Connection)
        o.trans = o.conn.BeginTransaction(IsolationLevel.ReadCommitted)
        o.DeleteCommand.Transaction = o.trans

        o.DeleteCommand.AddWithValue("@logs_id", DBCommon.DBValue(logs_id))

        ' The affected-row count is discarded, so an id with no matching row is not an error.
        o.DeleteCommand.ExecuteNonQuery()

        o.trans.Commit()
    Catch ex As Exception
        If Not o Is Nothing Then o.trans.Rollback()
        Throw New BOException("Ошибка удаления записи из журнала действий пользователей", ex)
    End Try
End Sub
#End Region

#Region "Sub Create"

''' <summary>
''' Создание записей журнала действий пользователей в БД
''' </summary>
''' <param name="ds">Сущность записи журнала действий пользователей</param>
''' <remarks></remarks>
Public Shared Sub Create(ByVal ds As LogsDS, Optional ByVal tr As IDbTransaction = Nothing)
    Dim o As LogsDAO = Nothing
    Try
        o = New LogsDAO(DB.g_Connection)

        ' With a caller's transaction, the insert joins it and the caller owns the commit.
        ' Otherwise the method opens its own transaction.
        If tr Is Nothing Then
            o.trans = o.conn.BeginTransaction(IsolationLevel.ReadCommitted)
        Else
            o.trans = tr
        End If

        o.oleDBDA.InsertCommand.Transaction = o.trans
        ' Only rows in Added state are inserted; modified rows go through Update.
        Dim dsg As LogsDS = ds.GetChanges(DataRowState.Added)

        If Not dsg Is Nothing Then
            o.oleDBDA.Update(dsg)
        End If

        ' Commits only a transaction this method started.
        If tr Is Nothing Then
            o.trans.Commit()
        End If
    Catch ex As Exception
        ' On failure, rolls back o.trans, which is the caller's transaction when one was passed
        ' in.
        If Not o Is Nothing Then o.trans.Rollback()
        Throw New BOException("Ошибка создания записи в журнал действий пользователей", ex)
    End Try
End Sub
#End Region

End Class
